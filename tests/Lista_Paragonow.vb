Imports System.IO

Public Class Lista_Paragonow
    Inherits Test_Programu

    <Fact>
    Sub Start_pokazuje_niezafiskalizowane_paragony_w_wersji_demo()
        Start()
        ' The title ends with the demo mark, since the licence stub's JK_Czy_Demo always gives
        ' True.
        Assert.EndsWith("  wersja demo", Form_Fiskal.Text)
        Assert.Equal({"PA/1/2026", "PA/2/2026", "PA/4/2026 F #"}, Paragony)
        Assert.Equal("2", Rejestr_Odczytaj("Interwal"))
    End Sub

    <Fact>
    Sub Filtry_wybieraja_paragony()
        Start()
        Form_Fiskal.RadioButton3.Checked = True
        Assert.Equal({"PA/1/2026", "PA/2/2026", "PA/3/2026 F", "PA/4/2026 F #"}, Paragony)

        Form_Fiskal.RadioButton1.Checked = True
        Assert.Equal({"PA/2/2026", "PA/4/2026 F #"}, Paragony)
        ' The date pickers are enabled only with RadioButton2, where DTP_od and DTP_do bound the
        ' receipts shown.
        Assert.False(Form_Fiskal.DTP_od.Enabled)

        Form_Fiskal.RadioButton2.Checked = True
        Assert.True(Form_Fiskal.DTP_od.Enabled)
        Form_Fiskal.DTP_od.Value = Today.AddDays(-5)
        Form_Fiskal.DTP_do.Value = Today.AddDays(-1)
        Assert.Equal({"PA/1/2026", "PA/3/2026 F"}, Paragony)

        ' Saving this parameter empty adds PA/6/2026 to the all-receipts list, which shows four
        ' without it.
        Rejestr_Zapisz("TrN_Rodzaj in <xxxxxx, yyyyyy, zzzzzz, ...>", "")
        Form_Fiskal.RadioButton3.Checked = True
        Assert.Equal({"PA/1/2026", "PA/2/2026", "PA/3/2026 F", "PA/4/2026 F #", "PA/6/2026"}, Paragony)
    End Sub

    <Fact>
    Sub Bledny_filtr_idzie_do_logu_a_lista_zostaje()
        Start()
        ' A column that doesn't exist makes the select fail; the test expects its name in the log,
        ' _Bledy_Ostatni_Komunikat kept since only a good read empties it, and the earlier rows
        ' kept.
        Rejestr_Zapisz("Dodatkowy filtr SQL dokumentów", "nie_ma_takiej_kolumny = 1")
        Form_Fiskal.Button_Odswiez.PerformClick()
        Assert.Contains("nie_ma_takiej_kolumny", File.ReadAllText(_Bledy_Plik_Logu))
        Assert.NotEqual("", _Bledy_Ostatni_Komunikat)
        Assert.Equal({"PA/1/2026", "PA/2/2026", "PA/4/2026 F #"}, Paragony)
    End Sub

    <Fact>
    Sub Automatyczne_drukowanie_i_interwal_wracaja_przy_nastepnym_starcie()
        Start()
        Form_Fiskal.CheckBox_SprawdzajAutomatycznie.Checked = True
        ' Both settings are expected back after a second Start; the interval of 15 becomes a timer
        ' interval of 15000 ms.
        Form_Fiskal.NumericUpDown1.Value = 15
        Start()
        Assert.True(Form_Fiskal.CheckBox_SprawdzajAutomatycznie.Checked)
        Assert.True(Form_Fiskal.Timer_Wykonaj.Enabled)
        Assert.Equal(15000, Form_Fiskal.Timer_Wykonaj.Interval)
    End Sub

    <Fact>
    Sub Zminimalizowane_okno_znika()
        Start()
        Form_Fiskal.WindowState = FormWindowState.Minimized
        Zdarzenia()
        Assert.False(Form_Fiskal.Visible)
    End Sub

End Class
