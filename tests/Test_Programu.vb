Imports System.Configuration
Imports System.IO
Imports Microsoft.Win32
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each test starts from the sample database, no settings, printout or log, and no program running.</summary>
Public MustInherit Class Test_Programu

    Protected Sub New()
        My.Forms.Form_Fiskal = Nothing
        If Form_Status_Formatka IsNot Nothing Then Form_Status_Formatka.Close()
        Registry.CurrentUser.DeleteSubKeyTree(Rejestr_Klucz(), False)
        File.Delete(ConfigurationManager.AppSettings("DrukarkaFiskalna"))
        File.Delete(_Bledy_Plik_Logu)
        SQL(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "optima.sql")))
        _Bledy_Ostatni_Komunikat = ""
    End Sub

    ''' <summary>Starts the program's main window, as My.Application does, or starts it again.</summary>
    Protected Shared Function Start() As Form_Fiskal
        My.Forms.Form_Fiskal = Nothing
        Form_Fiskal.Show()
        Return Form_Fiskal
    End Function

    ''' <summary>Lets the window manager's answers reach the program, as its message loop would.</summary>
    Protected Shared Sub Zdarzenia()
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
    End Sub

    Protected Shared Function SQL(Tekst As String) As Object
        Using Polaczenie As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Optima").ConnectionString), Polecenie As New NpgsqlCommand(Tekst, Polaczenie)
            Polaczenie.Open()
            Return Polecenie.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The receipts that the grid lists, in order of number, each with its status.</summary>
    Protected Shared Function Paragony() As String()
        Return Form_Fiskal.DGV_DOK_Paragon.Rows.Cast(Of DataGridViewRow).Select(Function(Wiersz) (Wiersz.Cells("DGV_PARAGON").Value & " " & Wiersz.Cells("DGV_STATUS").Value).ToString.Trim).OrderBy(Function(Tekst) Tekst).ToArray
    End Function

End Class
