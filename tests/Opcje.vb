Imports Microsoft.Win32

Public Class Opcje
    Inherits Test_Programu

    <Fact>
    Sub Filtr_zapisany_w_oknie_opcji_zaweza_liste()
        Start()
        Dim Okno = Form_Fiskal._Form_Opcje
        Okno.Wczytaj()
        ' Single throws when zero or several rows carry this name, so the test also fails if the
        ' parameter is missing or listed twice.
        Dim Filtr = Okno.DGV_Parametry.Rows.Cast(Of DataGridViewRow).Single(Function(Wiersz) Wiersz.Cells("Nazwa").Value = "Dodatkowy filtr SQL dokumentów")
        Assert.Equal("Fiskalizacja", Filtr.Cells("Grupa").Value)
        Filtr.Cells("Wartosc").Value = "TrN_MagZrdId = 2"
        Okno.Zapisz()
        ' The refresh reloads the grid under the saved filter. Paragony joins number and status
        ' and trims the result, so an empty status yields just the number.
        Form_Fiskal.Button_Odswiez.PerformClick()
        Assert.Equal({"PA/2/2026"}, Paragony)
    End Sub

    <Fact>
    Sub Lista_rozwijalna_podaje_tylko_Tak_i_Nie()
        Start()
        Form_Fiskal._Form_Opcje.Wczytaj()
        ' The row is matched by prefix, so only the start of the name must stay stable.
        Dim Podmiana = Form_Fiskal._Form_Opcje.DGV_Parametry.Rows.Cast(Of DataGridViewRow).Single(Function(Wiersz) Wiersz.Cells("Nazwa").Value.ToString.StartsWith("Podmien operatora"))
        ' The items are compared in order, so Tak must come first.
        Assert.Equal({"Tak", "Nie"}, CType(Podmiana.Cells("Wartosc"), DataGridViewComboBoxCell).Items.Cast(Of String))
        Assert.Equal("Nie", Podmiana.Cells("Wartosc").Value)
    End Sub

    <Fact>
    Sub AutoStart_dodaje_i_usuwa_wpis_Run()
        Start()
        Assert.True(Form_Fiskal.TSMI_AutoStart.Available)
        Dim Programy = Function()
                           ' CreateSubKey opens the key or creates it, so reading works before any
                           ' entry exists.
                           Using Klucz = Registry.CurrentUser.CreateSubKey(Form_Pusta.Klucz_AutoStart)
                               Return Klucz.GetValueNames().Select(Function(Nazwa) Klucz.GetValue(Nazwa).ToString).ToArray
                           End Using
                       End Function
        Dim Program = """" & Application.ExecutablePath & """"
        ' The first click adds the quoted path; the second removes it.
        Form_Fiskal.TSMI_AutoStart.PerformClick()
        Assert.Contains(Program, Programy())
        Form_Fiskal.TSMI_AutoStart.PerformClick()
        Assert.DoesNotContain(Program, Programy())
    End Sub

End Class
