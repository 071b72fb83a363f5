Imports System.Configuration
Imports System.IO

Public Class Fiskalizacja
    Inherits Test_Programu

    ''' <summary>The run as Timer_Wykonaj_Tick starts it past the licence check, which the demo never passes.</summary>
    Private Shared Sub Uruchom()
        GenerujDokumenty.GenerujDokumenty_BLAD = False
        GenerujDokumenty.Generuj_Dokumenty("LLL")
    End Sub

    Private Shared Function Wydruk() As String
        ' The file exists only once Drukuj has printed something, so tests that expect no print
        ' check File.Exists instead.
        Return File.ReadAllText(ConfigurationManager.AppSettings("DrukarkaFiskalna"))
    End Function

    <Fact>
    Sub Oczekujace_paragony_zostaja_zafiskalizowane()
        Start()
        Form_Fiskal.RadioButton3.Checked = True
        Uruchom()
        Assert.Equal({"PA/1/2026 F", "PA/2/2026 F", "PA/3/2026 F", "PA/4/2026 F"}, Paragony)
        ' Four receipts end with F, but the printer file is expected to hold just three lines from
        ' this run.
        Assert.Equal(3, Wydruk.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).Length)
        Assert.Contains("PA/2/2026" & vbTab & "45.50", Wydruk)
        ' Form_Status_Formatka stays Nothing until a first line is added, so a run with no errors
        ' opens no status window.
        Assert.Null(Form_Status_Formatka)
    End Sub

    <Fact>
    Sub Odrzucony_paragon_zostaje_do_nastepnego_przebiegu()
        SQL("update cdn.tranag set trn_razembrutto = 0 where trn_numerpelny = 'PA/2/2026'")
        Start()
        Uruchom()
        Assert.Equal({"PA/2/2026   #"}, Paragony)
        Assert.Contains("Błąd fiskalizacji dokumentu : PA/2/2026", Form_Status_Formatka.RTB_Opis.Text)
        ' After AppendText the selection colour is the one Dodaj set for the last line, red for a
        ' line marked #C.
        Assert.Equal(Color.Red, Form_Status_Formatka.RTB_Opis.SelectionColor)
        Assert.Contains("odrzuciła", SQL("select trn_fiskalnaerr from cdn.tranag where trn_numerpelny = 'PA/2/2026'"))
        Assert.DoesNotContain("PA/2/2026", Wydruk)
    End Sub

    <Theory>
    <InlineData("Tak", 2)>
    <InlineData("Nie", 1)>
    Sub Podmiana_operatora(Podmien As String, Operator_Po As Integer)
        Rejestr_Zapisz("Podmien operatora na ostatnio modyfikującego - Tak, pozostaw operatora ustawionego w nakładce - Nie", Podmien)
        Start()
        Uruchom()
        Assert.Equal(Operator_Po, SQL("select trn_opemodid from cdn.tranag where trn_numerpelny = 'PA/1/2026'"))
    End Sub

    <Fact>
    Sub Nieznany_operator_Optimy_nie_fiskalizuje()
        Start()
        ' Saved after Start, so the login reads NIKT; the CDNBase stub throws for an unknown
        ' operator, and that message is expected in the error log.
        Rejestr_Zapisz("Operator Optimy", "NIKT")
        Uruchom()
        Assert.False(File.Exists(ConfigurationManager.AppSettings("DrukarkaFiskalna")))
        Assert.Contains("NIKT", File.ReadAllText(_Bledy_Plik_Logu))
    End Sub

    <Fact>
    Sub Drukuj_teraz_w_wersji_demo_tylko_odswieza_liste()
        Start()
        SQL("insert into cdn.tranag (trn_numerpelny, trn_rodzaj, trn_datadok, trn_magzrdid, trn_razembrutto, trn_opemodid) values ('PA/7/2026', 305000, current_date, 1, 5, 2)")
        ' In the demo the button only reloads the list: the newly inserted PA/7/2026 appears and
        ' no print file is made.
        Form_Fiskal.Button_Drukuj_Teraz.PerformClick()
        Assert.Equal({"PA/1/2026", "PA/2/2026", "PA/4/2026 F #", "PA/7/2026"}, Paragony)
        Assert.False(File.Exists(ConfigurationManager.AppSettings("DrukarkaFiskalna")))
    End Sub

End Class
