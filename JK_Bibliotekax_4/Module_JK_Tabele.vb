Imports System.Configuration
Imports System.Data.Common

''' <summary>
''' The company database: the connection "Optima" that App.config names, with its provider, and the
''' reads and writes on it.
''' </summary>
Public Module Module_JK_Tabele

    Private Fabryka As DbProviderFactory
    Private Polaczenie As DbConnection

    ''' <summary>
    ''' Opens the database. On success the window's Tag is True; otherwise the reason is shown (unless
    ''' Cicho) and the Tag is False. Moduly and Logowanie concern Optima's own login, which
    ''' JK_CDN_Logowanie_OPT does: the database needs neither.
    ''' </summary>
    Public Sub Ustal_Connection(Okno As Form, Cicho As Boolean, Moduly As String, Logowanie As Boolean)
        Try
            Dim Ustawienie = ConfigurationManager.ConnectionStrings("Optima")
            Fabryka = DbProviderFactories.GetFactory(Ustawienie.ProviderName)
            Polaczenie = Fabryka.CreateConnection()
            Polaczenie.ConnectionString = Ustawienie.ConnectionString
            Polaczenie.Open()
            Okno.Tag = True
        Catch ex As Exception
            If Not Cicho Then MessageBox.Show("Nie można otworzyć bazy danych:" & vbNewLine & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Okno.Tag = False
        End Try
    End Sub

    Private Function Polecenie(Tekst As String) As DbCommand
        Dim Wynik = Fabryka.CreateCommand()
        Wynik.Connection = Polaczenie
        Wynik.CommandText = Tekst
        Return Wynik
    End Function

    ''' <summary>The rows that the select picks; on error Nothing, the error handled as the flags say.</summary>
    Public Function Tabela_Select(Pola As String, Tabele As String, Warunek As String, Sortowanie As String, Optional Distinct As Boolean = False, Optional Limit_Czasu As Integer = 30) As DataTable
        Try
            Using Zapytanie = Polecenie("select " & IIf(Distinct, "distinct ", "") & Pola & " from " & Tabele & IIf(Warunek <> "", " where " & Warunek, "") & IIf(Sortowanie <> "", " order by " & Sortowanie, ""))
                Zapytanie.CommandTimeout = Limit_Czasu
                Dim Tabela As New DataTable
                Using Czytnik = Zapytanie.ExecuteReader()
                    Tabela.Load(Czytnik)
                End Using
                _Bledy_Ostatni_Komunikat = ""
                Return Tabela
            End Using
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd (Tabela_Select):", ex)
            Return Nothing
        End Try
    End Function

    Public Sub Tabela_WykonajPolecenie(Tekst As String)
        Try
            Using Zapytanie = Polecenie(Tekst)
                Zapytanie.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd (Tabela_WykonajPolecenie):", ex)
        End Try
    End Sub

End Module
