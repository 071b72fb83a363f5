' Lists receipt documents from the CDN.TraNag table and, on a timer, passes them to
' GenerujDokumenty for fiscal printing. Load reads the interval and auto-print settings through
' the registry helpers, then Wczytaj_Dane builds a SQL WHERE clause from the radio buttons, the
' date pickers and the stored parameters and binds the result to the grid. Timer_Wykonaj_Tick
' reloads that list, runs Generuj_Dokumenty unless demo is set, and re-arms itself, while
' Timer_Czas_Do counts down the seconds shown to the user. The _load flag keeps event handlers
' from querying or saving before Load has finished.
Imports System.Data.SqlClient
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Module1
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.JK_Rejestry

Public Class Form_Fiskal

    ''' <summary>
    ''' Seconds left until the next automatic run; it is reset from Timer_Wykonaj.Interval (2000 ms
    ''' gives 2) and lowered by one on each Timer_Czas_Do tick.
    ''' </summary>
    Public __czas As Long
    Public Okno_Paragon_Widac As Boolean = True
    Public Okno_DPD_Widac As Boolean = True
    Public Okno_Potw_Widac As Boolean = True
    ''' <summary>
    ''' When True, Timer_Wykonaj_Tick reloads the list but skips document generation.
    ''' </summary>
    Public demo As Boolean

    Private Sub Form_Fiskal_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label_Paragon.Visible = False
        Label_Paragon.Text = ""
        Label_ParOpis.Visible = False

        DGV_DOK_Paragon.Visible = True
        SS_Dolny.Visible = True
        SS_Gorny.Visible = True

        ' The launch time stored here lets the tick re-check demo status only after the calendar
        ' day changes.
        demo = JK_Czy_Demo(): _Data_ostatniego_uruchomienia_Aplikacji = Now

        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)
        Me.Text = "Fiskalizator Mini" & " [ver." & My.Application.Info.Version.ToString & "]" & IIf(demo, "  wersja demo", "")

        ' Seeds a 2-second default so the read below always finds the key.
        If Not Rejestr_Czy_jest("Interwal", False) Then Rejestr_Zapisz("Interwal", "2", False)

        ' This fires NumericUpDown1_ValueChanged, but _load is still True there, so nothing is
        ' written back to the registry.
        NumericUpDown1.Value = Rejestr_Odczytaj("Interwal", False)

        ' For example, a stored 2 gives an interval of 2000 ms and a countdown of 2.
        Timer_Wykonaj.Interval = NumericUpDown1.Value * 1000
        __czas = Timer_Wykonaj.Interval / 1000

        ' The default of 0 means automatic printing is off.
        If Not Rejestr_Czy_jest("Automatyczne drukowanie", False) Then Rejestr_Zapisz("Automatyczne drukowanie", "0", False)

        ' Only the text "TAK" after trimming and upper-casing, such as "Tak" or " tak ", enables
        ' it; the default "Nie" or any other text leaves it False.
        GenerujDokumenty._Podmien_Operatora = Rejestr_Odczytaj("Podmien operatora na ostatnio modyfikującego - Tak, pozostaw operatora ustawionego w nakładce - Nie", False).ToString.Trim.ToUpper = "TAK"

        ' Changing Checked from False to True raises CheckedChanged, which enables both timers and
        ' writes "1" back; leaving it False raises no event.
        CheckBox_SprawdzajAutomatycznie.Checked = IIf(Rejestr_Odczytaj("Automatyczne drukowanie", False) = 1, True, False)

        DTP_od.Value = Now
        DTP_do.Value = Now

        ' Clearing _load first lets Wczytaj_Dane run; the date pickers set just above could not
        ' trigger a query while it was still True.
        _load = False : Wczytaj_Dane()

        ' Both timers follow the stored setting and run only when it equals 1.
        Timer_Wykonaj.Enabled = IIf(Rejestr_Odczytaj("Automatyczne drukowanie", False) = 1, True, False)
        Timer_Czas_Do.Enabled = IIf(Rejestr_Odczytaj("Automatyczne drukowanie", False) = 1, True, False)
        Label_kolejne.Text = ""
    End Sub

    ''' <summary>
    ''' Registers the extra parameters with their defaults, then opens the connection; if
    ''' Ustal_Connection leaves Me.Tag False, End stops the whole application.
    ''' </summary>
    Sub New()
        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        ' Dodaj wszelkie inicjowania po wywołaniu InitializeComponent().
        ' Tu ustawiam paramatry repozytoryjne
        MyApp_Par_Dodatkowe.AddNew("Dokumenty od dnia (yyyy-mm-dd)", "2014-01-01", "Fiskalizacja")
        ' The value is inserted verbatim into "TrN_Rodzaj in (...)" by Wczytaj_Dane, so it must
        ' stay a comma-separated list.
        MyApp_Par_Dodatkowe.AddNew("TrN_Rodzaj in <xxxxxx, yyyyyy, zzzzzz, ...>", "305000, 305004,305008, 305100", "Fiskalizacja")
        ' Inserted verbatim inside parentheses into the document WHERE clause.
        MyApp_Par_Dodatkowe.AddNew("Dodatkowy filtr SQL dokumentów", "TrN_NumerPelny like 'PA/%'", "Fiskalizacja")
        MyApp_Par_Dodatkowe.AddNew("Podmien operatora na ostatnio modyfikującego - Tak, pozostaw operatora ustawionego w nakładce - Nie", "Nie", "Fiskalizacja", JK_Bibliotekax_4.JK_Struktury.MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Lista_Rozwijalna, New String() {"Tak", "Nie"})

        MyApp_Par_Dodatkowe.AddNew("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", "KB;HA")

        _Wspolpraca_Z_Optima = True

        _Sprawdzac_Wersje = True

        TSMI_AutoStart.Visible = True

        _Bledy_Do_Komunikatu = False
        _Bledy_Do_Logu = True
        _Bledy_Do_Statusu = False
        Call Ustal_Connection(Me, False, "KB;KP", True)

        If Me.Tag = False Then
            End
        End If

    End Sub

    ''' <summary>
    ''' Each optional clause ends with " and ", so the next clause can follow directly; the fixed
    ''' clause built further down has no trailing " and " and closes the chain. For example, with
    ''' RadioButton1 and the default parameters the result is today's date and (TrN_NumerPelny like
    ''' 'PA/%') and TrN_Bufor=0 and ... and TrN_Rodzaj in (305000, 305004,305008, 305100).
    ''' </summary>
    Sub Wczytaj_Dane()

        ' Returns before any query while the form is still loading.
        If _load = True Then Exit Sub

        TSL_Status.Text = "Status - odświeżanie list z danymi..."
        Me.Refresh()
        DGV_DOK_Paragon.Visible = False
        Panel2.Refresh()

        Me.Refresh()

        TSP1.Visible = True
        TSL_Status.Text = "Odświeżanie listy paragonów..."

        Dim filtr_dokumentow = ""

        ' Selects documents not yet fiscal, plus fiscal ones that have error text; RadioButton3
        ' adds no clause and so shows every status.
        If (RadioButton4.Checked = True) Then
            filtr_dokumentow += " (TrN_Fiskalna=0 or ((NOT (CDN.TraNag.TrN_FiskalnaErr IS NULL)) and TrN_Fiskalna=1))"
            ' The text is never empty at this point, so " and " is always appended.
            filtr_dokumentow = filtr_dokumentow + IIf(filtr_dokumentow <> "", " and ", "")
        End If

        If (RadioButton1.Checked = True) Then
            filtr_dokumentow += " TrN_DataDok= convert(date, '" & Format(Now.Date, "yyyy-MM-dd") & "', 120)"
            filtr_dokumentow = filtr_dokumentow + IIf(filtr_dokumentow <> "", " and ", "")
        End If

        If (RadioButton2.Checked = True) Then
            filtr_dokumentow += "( TrN_DataDok>= convert(date, '" & Format(DTP_od.Value, "yyyy-MM-dd") & "', 120) and TrN_DataDok<= convert(date, '" & Format(DTP_do.Value, "yyyy-MM-dd") & "', 120))"
            filtr_dokumentow = filtr_dokumentow + IIf(filtr_dokumentow <> "", " and ", "")
        End If

        filtr_dokumentow = filtr_dokumentow + IIf(Rejestr_Odczytaj("Dodatkowy filtr SQL dokumentów", False).ToString.Trim <> "", "(" + Rejestr_Odczytaj("Dodatkowy filtr SQL dokumentów", False).ToString.Trim + ") and ", "")


        ' Requires TrN_Bufor=0, a null TrN_DekId and a date no earlier than the stored start date,
        ' which is inserted as-is and must be in yyyy-mm-dd form.
        filtr_dokumentow = filtr_dokumentow + " TrN_Bufor=0 and TrN_DekId is NULL and TrN_DataDok>= convert(date, '" & Rejestr_Odczytaj("Dokumenty od dnia (yyyy-mm-dd)", False).ToString.Trim & "', 120) "

        filtr_dokumentow = filtr_dokumentow + IIf(Rejestr_Odczytaj("TrN_Rodzaj in <xxxxxx, yyyyyy, zzzzzz, ...>", False).ToString.Trim <> "", " and TrN_Rodzaj in (" + Rejestr_Odczytaj("TrN_Rodzaj in <xxxxxx, yyyyyy, zzzzzz, ...>", False).ToString.Trim + ")", "")


        Form_Status_Dodaj_Opis_Debug("#SWczytywanie danych (wczytaj_dane) filtr: (" & filtr_dokumentow & ")...", False, "", False)
        ' The computed status column begins with 'F' for fiscal documents and has '#' where error
        ' text exists, followed by the stored status string; the join adds the warehouse symbol.
        Dim Tabela As DataTable = Module_JK_Tabele.Tabela_Select("TrN_NumerPelny, (case when TrN_Fiskalna=1 then 'F' else ' ' end + ' ' + case when (NOT (CDN.TraNag.TrN_FiskalnaErr IS NULL)) then '#' else ' ' end + '   ' + ISNULL(CDN.TraNag.TrN_StatusString, '')) as TrN_StatusString, TrN_DataDok, TrN_MagZrdId, TrN_RazemBrutto , CDN.Magazyny.Mag_Symbol ", "CDN.TraNag INNER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId", filtr_dokumentow, "", False, 0)
        Form_Status_Dodaj_Opis_Debug("#SPo wczytywaniu danych (wczytaj_dane).", False, "", False)

        If Not IsNothing(Tabela) Then
            Form_Status_Dodaj_Opis_Debug("#SIlość pozycji: " & Tabela.Rows.Count, False, "", False)
        End If

        ' With generation off, the grid shows only its designer columns, bound by property name.
        DGV_DOK_Paragon.AutoGenerateColumns = False

        ' The grid is rebound only when no error message is pending; otherwise it keeps its
        ' previous rows.
        If _Bledy_Ostatni_Komunikat = "" Then
            DGV_DOK_Paragon.DataSource = Tabela
        End If

        DGV_DOK_Paragon.Visible = True
        TSP1.Visible = False

        TSL_Status.Text = "Status " & IIf(CheckBox_SprawdzajAutomatycznie.Checked = True, " - czuwanie ", " - czuwanie wstrzymane")

    End Sub

    ''' <summary>
    ''' Also called directly by Button_Drukuj_Teraz. The timer is disabled while the work runs, so a
    ''' slow run cannot overlap the next tick.
    ''' </summary>
    Private Sub Timer_Wykonaj_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Wykonaj.Tick

        ' Clears the error flag before this run's generation.
        GenerujDokumenty.GenerujDokumenty_BLAD = False

        Dim __stary_status_w_pasku_statusu = TSL_Status.Text
        Me.Refresh()

        TSP1.Visible = True
        Timer_Wykonaj.Enabled = False
        Label_kolejne.Visible = False

        ' Demo status is re-checked only when the day differs from the last run.
        If Format(_Data_ostatniego_uruchomienia_Aplikacji, "yyyy-MM-dd") <> Format(Now, "yyyy-MM-dd") Then
            demo = JK_Czy_Demo()
        End If

        _Data_ostatniego_uruchomienia_Aplikacji = Now

        ' In demo mode the Parametry2 entry is rewritten and the status checked again; if it is
        ' still demo, generation below is skipped.
        If demo Then
            Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)
            demo = JK_Czy_Demo()
            If demo Then
                TSP1.Visible = False
                TSL_Status.Text = __stary_status_w_pasku_statusu
            End If
            JK_Kr(JK_Kr(CStr(Rejestr_Odczytaj("Parametry2", False)), False, ""), False, "")
        End If

        Form_Status_Dodaj_Opis_Debug("#SWczytywanie danych...", False, "", False)
        Wczytaj_Dane()
        Form_Status_Dodaj_Opis_Debug("#SDane wczytane.", False, "", False)

        ' Documents are generated only when demo is False.
        If demo = False Then
            GenerujDokumenty.Generuj_Dokumenty("LLL")
        End If

        JK_UploadFile_UzyciaAplikacji_Timer_async()

        ' Re-arms the timer and resets the countdown only when automatic checking is on.
        Timer_Wykonaj.Enabled = CheckBox_SprawdzajAutomatycznie.Checked
        If CheckBox_SprawdzajAutomatycznie.Checked = True Then
            Label_kolejne.Visible = True
            __czas = Timer_Wykonaj.Interval / 1000
        End If
        TSP1.Visible = False
        ' Restores the status text captured at the start of the run.
        TSL_Status.Text = __stary_status_w_pasku_statusu
    End Sub

    ''' <summary>
    ''' Reacts only to the button becoming checked, since unchecking the previous button also raises
    ''' this event and would reload twice.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            Wczytaj_Dane()
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            Wczytaj_Dane()
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            Wczytaj_Dane()
        End If
    End Sub

    ''' <summary>
    ''' The date pickers are enabled only in range mode, the only mode whose filter reads them.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            DTP_od.Enabled = True : DTP_do.Enabled = True
            Wczytaj_Dane()
        Else
            DTP_od.Enabled = False : DTP_do.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' True until Form_Fiskal_Load finishes; it blocks Wczytaj_Dane and
    ''' NumericUpDown1_ValueChanged.
    ''' </summary>
    Public _load As Boolean = True
    ''' <summary>
    ''' Applies the new interval at once and saves it, so the next Load restores it.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If _load = True Then Exit Sub
        Timer_Wykonaj.Interval = NumericUpDown1.Value * 1000
        __czas = Timer_Wykonaj.Interval / 1000
        Rejestr_Zapisz("Interwal", NumericUpDown1.Value.ToString, False)
    End Sub

    ''' <summary>
    ''' Shows the current value, then lowers it; Timer_Wykonaj_Tick and the checkbox handler reset
    ''' it.
    ''' </summary>
    Private Sub Timer_Czas_Do_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Czas_Do.Tick
        Label_kolejne.Text = "Kojejne drukowanie za " & __czas & " sekund."
        __czas = __czas - 1
        Label_kolejne.Refresh()
    End Sub

    ''' <summary>
    ''' Saves "1" or "0", which Load compares to 1 to decide whether the timers start.
    ''' </summary>
    Private Sub CheckBox_SprawdzajAutomatycznie_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_SprawdzajAutomatycznie.CheckedChanged
        Timer_Wykonaj.Enabled = CheckBox_SprawdzajAutomatycznie.Checked
        Timer_Czas_Do.Enabled = CheckBox_SprawdzajAutomatycznie.Checked
        Label_kolejne.Visible = CheckBox_SprawdzajAutomatycznie.Checked
        __czas = Timer_Wykonaj.Interval / 1000
        Label_kolejne.Text = "Kojejne drukowanie za " & __czas & " sekund."
        TSL_Status.Text = "Status " & IIf(CheckBox_SprawdzajAutomatycznie.Checked = True, " - czuwanie ", " - czuwanie wstrzymane")
        Rejestr_Zapisz("Automatyczne drukowanie", IIf(CheckBox_SprawdzajAutomatycznie.Checked = True, "1", "0"), False)
    End Sub

    Private Sub Button_Drukuj_Teraz_Click(sender As Object, e As EventArgs) Handles Button_Drukuj_Teraz.Click
        ' A manual print takes the same path as a timer tick, so afterwards the timer is re-armed
        ' only if the checkbox is checked.
        Call Timer_Wykonaj_Tick(sender, e)
    End Sub

    Private Sub Button_Odswiez_Click(sender As Object, e As EventArgs) Handles Button_Odswiez.Click
        Wczytaj_Dane()
    End Sub

    ''' <summary>
    ''' Dates affect the filter only in range mode, so other modes skip the reload.
    ''' </summary>
    Private Sub DTP_od_ValueChanged(sender As Object, e As EventArgs) Handles DTP_od.ValueChanged
        If RadioButton2.Checked Then
            Wczytaj_Dane()
        End If
    End Sub

    Private Sub DTP_do_ValueChanged(sender As Object, e As EventArgs) Handles DTP_do.ValueChanged
        If RadioButton2.Checked Then
            Wczytaj_Dane()
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Minimizing hides the form; double-clicking NotifyIcon1 shows it again.
    ''' </summary>
    Private Sub Form_Fiskal_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
    End Sub
End Class
