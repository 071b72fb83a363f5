''' <summary>The login to Optima through its API, and the session that the program works in.</summary>
Public Module JK_Module_Optima

    Public JK_OPT_Login As CDNBase.Login
    Public JK_OPT_Sesja As CDNBase.Sesja

    ''' <summary>
    ''' Logs in to Optima with the modules given, as the Operator given or else the one that the
    ''' parameter "Operator Optimy" names. True on success; on failure the reason is handled as the
    ''' _Bledy_Do_* flags say, with no message box when Cicho, and False.
    ''' </summary>
    Public Function JK_CDN_Logowanie_OPT(Moduly As String, Okno As Form, Aplikacja As CDNBase.Application, ByRef Login As CDNBase.Login, Potwierdzenie As Boolean, Kod_Operatora As String, Cicho As Boolean) As Boolean
        Try
            Login = Aplikacja.Login(If(Kod_Operatora, Rejestr_Odczytaj("Operator Optimy").ToString), Moduly)
            If Potwierdzenie Then MessageBox.Show(Okno, "Zalogowano do Optimy.", Application.ProductName)
            Return True
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd logowania do Optimy:", ex, Cicho)
            Return False
        End Try
    End Function

    ''' <summary>Ends the session and the login; it has nothing to report, so Okno and Cicho go unused.</summary>
    Public Sub Wylogowanie(Okno As Form, Cicho As Boolean)
        JK_OPT_Sesja = Nothing
        If JK_OPT_Login IsNot Nothing Then JK_OPT_Login.Logout()
        JK_OPT_Login = Nothing
    End Sub

End Module
