Imports System.IO

''' <summary>The library's shared state: where errors go, the registered parameters, the program's flags.</summary>
Public Module JK_Module1

    Public _Bledy_Do_Komunikatu As Boolean = True
    Public _Bledy_Do_Logu As Boolean = False
    Public _Bledy_Do_Statusu As Boolean = False
    ''' <summary>The last error; a good read empties it again.</summary>
    Public _Bledy_Ostatni_Komunikat As String = ""

    Public _Data_ostatniego_uruchomienia_Aplikacji As Date
    ''' <summary>Whether the program asks the maker for a newer version; the maker's server can't be had here.</summary>
    Public _Sprawdzac_Wersje As Boolean

    Public MyApp_Par_Dodatkowe As New JK_Struktury.MyApp_Par_Dodatkowe_Class

    Private __Wspolpraca_Z_Optima As Boolean

    ''' <summary>A program that works with Optima gets the parameter naming the operator it logs in as.</summary>
    Public Property _Wspolpraca_Z_Optima As Boolean
        Get
            Return __Wspolpraca_Z_Optima
        End Get
        Set(value As Boolean)
            __Wspolpraca_Z_Optima = value
            If value Then MyApp_Par_Dodatkowe.AddNew("Operator Optimy", "ADMIN", "Optima")
        End Set
    End Property

    Public ReadOnly Property _Bledy_Plik_Logu As String
        Get
            Return Path.Combine(Application.LocalUserAppDataPath, "Bledy.log")
        End Get
    End Property

    ''' <summary>
    ''' Keeps the error as the last one and sends it where the _Bledy_Do_* flags say; no message box
    ''' when Cicho.
    ''' </summary>
    Public Sub _Bledy_Obsluga_Komunikatow_Catch(Opis As String, ex As Exception, Optional Cicho As Boolean = False)
        _Bledy_Ostatni_Komunikat = Opis & " " & ex.Message
        If _Bledy_Do_Logu Then File.AppendAllText(_Bledy_Plik_Logu, Now.ToString("yyyy-MM-dd HH:mm:ss ") & Bez_Znacznika(_Bledy_Ostatni_Komunikat) & vbNewLine)
        If _Bledy_Do_Statusu Then Form_Status_Dodaj_Opis(_Bledy_Ostatni_Komunikat)
        If _Bledy_Do_Komunikatu AndAlso Not Cicho Then MessageBox.Show(Bez_Znacznika(_Bledy_Ostatni_Komunikat), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Module
