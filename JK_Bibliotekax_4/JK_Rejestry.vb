Imports Microsoft.Win32

''' <summary>
''' The program's settings, kept under its own key in HKEY_CURRENT_USER. Wspolny picks instead the key
''' that the maker's programs share.
''' </summary>
Public Module JK_Rejestry

    Public Function Rejestr_Klucz(Optional Wspolny As Boolean = False) As String
        Return "Software\JK" & IIf(Wspolny, "", "\" & Application.ProductName)
    End Function

    Public Sub Rejestr_Zapisz(Nazwa As String, Wartosc As String, Optional Wspolny As Boolean = False)
        Using Klucz = Registry.CurrentUser.CreateSubKey(Rejestr_Klucz(Wspolny))
            Klucz.SetValue(Nazwa, Wartosc)
        End Using
    End Sub

    ''' <summary>The value saved under the name, or "" where none is.</summary>
    Public Function Rejestr_Odczytaj(Nazwa As String, Optional Wspolny As Boolean = False) As Object
        Using Klucz = Registry.CurrentUser.CreateSubKey(Rejestr_Klucz(Wspolny))
            Return Klucz.GetValue(Nazwa, "")
        End Using
    End Function

    Public Function Rejestr_Czy_jest(Nazwa As String, Optional Wspolny As Boolean = False) As Boolean
        Using Klucz = Registry.CurrentUser.CreateSubKey(Rejestr_Klucz(Wspolny))
            Return Klucz.GetValue(Nazwa) IsNot Nothing
        End Using
    End Function

End Module
