' Stand-in for the maker's usage-upload server, which JK_UploadFile_UzyciaAplikacji_Timer_async sends
' the program's usage to. That server can't be had here, so nothing is sent.
Namespace JK_Bibliotekax_4

    Public Module Module_JK_Funkcje

        Public Sub JK_UploadFile_UzyciaAplikacji_Timer_async()
        End Sub

    End Module

End Namespace
