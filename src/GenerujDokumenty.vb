' Fiscalizes pending sales documents through the CDN COM objects and shows progress on
' Form_Fiskal. Generuj_Dokumenty is the entry point: it logs in with the JK_Bibliotekax_4 helpers
' and runs Ufiskalnij only if login succeeds. It then logs out in every case and closes the status
' window only when no error was flagged. Ufiskalnij builds its session from JK_OPT_Login, so login
' must have filled that object first. GenerujDokumenty_BLAD is only ever set to True in this
' module.
Imports JK_Bibliotekax_4

Module GenerujDokumenty

    ''' <summary>
    ''' Set to True by any login, lookup or fiscalization failure; Generuj_Dokumenty reads it to
    ''' decide whether the status window stays open.
    ''' </summary>
    Public GenerujDokumenty_BLAD As Boolean = False
    Private CDN_Application As CDNBase.Application = Nothing
    ''' <summary>
    ''' Document collection, recreated on each Ufiskalnij call and used to fetch each document by
    ''' its TrN_TrnID.
    ''' </summary>
    Private Dokumenty As CDNHlmn.DokumentyHaMag

    ''' <summary>
    ''' When True, the last-modifying operator ID is read before fiscalization and written back
    ''' afterwards, so the record keeps its earlier modifier.
    ''' </summary>
    Public _Podmien_Operatora As Boolean

    Private Sub Ufiskalnij()

        Try

            ' Saved so the status bar text can be restored at the end; the outer Catch skips that
            ' restore.
            Dim Tytul As String = Form_Fiskal.TSL_Status.Text

            Form_Fiskal.Refresh()

            Form_Fiskal.TSP1.Visible = True
            Form_Fiskal.TSL_Status.Text = "Fiskalizacja paragonów..."

            ' The grid stays hidden during the loop and is shown again once processing ends.
            Form_Fiskal.DGV_DOK_Paragon.Visible = False

            Form_Fiskal.Label_Paragon.Visible = True
            Form_Fiskal.Label_Paragon.Text = "pobieranie listy paragonów ..."
            Form_Status_Dodaj_Opis_Debug("pobieranie listy paragonów ...")

            Form_Fiskal.Label_ParOpis.Visible = True
            Form_Fiskal.Refresh()

            JK_Bibliotekax_4.JK_Module_Optima.JK_OPT_Sesja = JK_Bibliotekax_4.JK_Module_Optima.JK_OPT_Login.CreateSession

            Dokumenty = JK_Bibliotekax_4.JK_Module_Optima.JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag")

            'Select dokumentow do Ufiskalenia

            Dim Where As String = ""

            Where += " (TrN_Fiskalna=0 or " &
                        "((NOT (CDN.TraNag.TrN_FiskalnaErr IS NULL)) and TrN_Fiskalna=1)) and "

            Where += IIf(Rejestr_Odczytaj("Dodatkowy filtr SQL dokumentów").ToString.Trim <> "", "(" & Rejestr_Odczytaj("Dodatkowy filtr SQL dokumentów").ToString.Trim & ") and ", "")

            Where += " TrN_Bufor=0 and TrN_DekId is NULL and TrN_DataDok>='" & Rejestr_Odczytaj("Dokumenty od dnia (yyyy-mm-dd)").ToString.Trim.Replace("'", "''") & "' "

            Where += IIf(Rejestr_Odczytaj("TrN_Rodzaj in <xxxxxx, yyyyyy, zzzzzz, ...>").ToString.Trim <> "", " and TrN_Rodzaj in (" & Rejestr_Odczytaj("TrN_Rodzaj in <xxxxxx, yyyyyy, zzzzzz, ...>").ToString.Trim & ")", "")

            ' Filter: documents not yet fiscal, or marked fiscal but with a stored
            ' TrN_FiskalnaErr. Both groups must also have TrN_Bufor=0, no TrN_DekId and a date on
            ' or after the registry date. The extra SQL filter and the TrN_Rodzaj list are
            ' appended only when their registry values are non-empty.
            Form_Status_Dodaj_Opis_Debug("#SPrzed pobraniem danych z Optimy (Tabela_Select)...")

            ' The status column joins 'F' for fiscal, '#' for a recorded error, and the stored
            ' status string; the warehouse join supplies Mag_Symbol.
            Dim Tabela = Module_JK_Tabele.Tabela_Select("TrN_TrnID,TrN_NumerPelny, " &
                                                        "(case when TrN_Fiskalna=1 then 'F' else ' ' end + ' ' + case when (NOT (CDN.TraNag.TrN_FiskalnaErr IS NULL)) then '#' else ' ' end + '   ' + ISNULL(CDN.TraNag.TrN_StatusString, '')) as TrN_StatusString, " &
                                                        "TrN_DataDok, " &
                                                        "TrN_MagZrdId, TrN_RazemBrutto , CDN.Magazyny.Mag_Symbol " &
                                                        "", "CDN.TraNag INNER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId",
                                                        Where, "")

            Form_Status_Dodaj_Opis_Debug("#SPo pobraniu danych z Optimy (Tabela_Select)...")

            Dim Licznik As Integer = 0, Rekordy As Integer = Tabela.Rows.Count

            ' Any message left in _Bledy_Ostatni_Komunikat skips every document, but the labels
            ' below are still reset.
            If _Bledy_Ostatni_Komunikat = "" Then

                For Each Wiersz As DataRow In Tabela.Rows

                    Licznik += 1

                    Form_Fiskal.TSL_Status.Text = "Fiskalizacja paragonu (" & Licznik & " z " & Rekordy & "): " & Wiersz.Item("Trn_NumerPelny")
                    Form_Status_Dodaj_Opis_Debug("Fiskalizacja paragonu (" & Licznik & " z " & Rekordy & "): " & Wiersz.Item("Trn_NumerPelny"))

                    Try

                        Form_Status_Dodaj_Opis_Debug("Odszukuję dokument o TrN_TrnID = " & Wiersz.Item("TrN_TrnID"))
                        Dim Dokument As CDNHlmn.IDokumentHaMag = Dokumenty.Item("TrN_TrnID = " & Wiersz.Item("TrN_TrnID"))

                        Form_Fiskal.Label_Paragon.Text = Dokument.NumerPelny
                        Form_Fiskal.Label_Paragon.Refresh()

                        ' -1 means there is no operator to restore; it stays -1 when the option is
                        ' off or the lookup fails.
                        Dim _Operator = -1

                        If GenerujDokumenty._Podmien_Operatora Then

                            Form_Status_Dodaj_Opis_Debug("Odszukuję operatora ostatnio modyfikującego dokument...")
                            Try
                                ' ModOpeId is only on the concrete class, so the interface is
                                ' cast. On failure the document is still fiscalized, just without
                                ' the restore.
                                _Operator = CType(Dokument, CDNHlmn.DokumentHaMagClass).ModOpeId
                            Catch ex As Exception
                                Form_Status_Dodaj_Opis("#CBłąd odszukania operatora ostatnio modyfikującego dokument!")
                                _Operator = -1
                                GenerujDokumenty_BLAD = True
                            End Try

                        End If

                        Form_Status_Dodaj_Opis_Debug("Wysyłam polecenie fiskalizacji do API...")
                        Form_Status_Dodaj_Opis_Debug("#SWywołanie funkcji fiskalizuj...")
                        Dokument.Fiskalizuj()
                        Form_Status_Dodaj_Opis_Debug("#SPo wywołaniu funkcji fiskalizuj...")
                        Form_Status_Dodaj_Opis_Debug("API wykonało fiskalizację.")

                        If _Podmien_Operatora And _Operator <> -1 Then
                            Form_Status_Dodaj_Opis_Debug("Aktualizuję operatora ostatnio modyfikującego ...")
                            ' Runs after Fiskalizuj, so the saved ID overwrites whatever
                            ' TrN_OpeModID holds after fiscalization.
                            Tabela_WykonajPolecenie("update cdn.tranag set TrN_OpeModID = " & _Operator & " where TrN_TrNID = " & Dokument.ID)
                        End If

                    Catch ex As Exception

                        ' Adds the inner exception message when there is one. A failure on one
                        ' document is logged and the loop moves on.
                        If Not IsNothing(ex.InnerException) Then
                            Form_Status_Dodaj_Opis("#CBłąd fiskalizacji dokumentu : " & Wiersz.Item("Trn_NumerPelny") & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.StackTrace & vbNewLine & vbNewLine & ex.InnerException.Message)
                        Else
                            Form_Status_Dodaj_Opis("#CBłąd fiskalizacji dokumentu : " & Wiersz.Item("Trn_NumerPelny") & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.StackTrace)
                        End If

                        Form_Status_Formatka.Select()
                        GenerujDokumenty_BLAD = True

                    End Try

                    ' Lets the form repaint and handle input between documents.
                    System.Windows.Forms.Application.DoEvents()

                Next

            End If

            Form_Fiskal.Label_Paragon.Visible = False
            Form_Fiskal.Label_Paragon.Text = ""

            Form_Fiskal.Label_ParOpis.Visible = False

            Form_Fiskal.DGV_DOK_Paragon.Visible = True

            System.Windows.Forms.Application.DoEvents()

            ' Timer interval in milliseconds converted to seconds, e.g. 30000 gives 30 for the
            ' countdown label.
            Form_Fiskal.__czas = (Form_Fiskal.Timer_Wykonaj.Interval / 1000)
            Form_Fiskal.Label_kolejne.Text = "Kojejne drukowanie za " & Form_Fiskal.__czas & " sekund."

            Form_Fiskal.Refresh()

            ' Reloads the grid so it shows the new fiscal flags.
            Form_Fiskal.Wczytaj_Dane()

            Form_Fiskal.TSP1.Visible = False
            Form_Fiskal.TSL_Status.Text = Tytul

        Catch ex As Exception

            JK_Bibliotekax_4.JK_Module1._Bledy_Obsluga_Komunikatow_Catch("#CBłąd (Ufiskalnij):", ex)

        End Try

    End Sub

    Public Sub Generuj_Dokumenty(Dokument As String)

        Try

            Dim Modul As String = "KB;HA"

            Dim CDN_Application As New CDNBase.ApplicationClass
            ' The last argument is True when Form_Fiskal is hidden or minimized. The same
            ' expression is passed to Wylogowanie.
            If JK_Bibliotekax_4.JK_Module_Optima.JK_CDN_Logowanie_OPT(Modul, Nothing, CDN_Application, JK_Bibliotekax_4.JK_Module_Optima.JK_OPT_Login, False, Nothing, (Form_Fiskal.Visible = False OrElse Form_Fiskal.WindowState = FormWindowState.Minimized)) Then

                Ufiskalnij()

            End If

        Catch ex As Exception

            ' Catches login failures; Ufiskalnij handles its own errors.
            GenerujDokumenty_BLAD = True

            If Not IsNothing(ex.InnerException) Then
                Form_Status_Dodaj_Opis("#CBłąd: " & ex.InnerException.Message)
            Else
                Form_Status_Dodaj_Opis("#CBłąd: " & ex.Message)
            End If

        End Try

        ' Sits outside the Try, so logout runs whether or not login or fiscalization failed.
        JK_Bibliotekax_4.JK_Module_Optima.Wylogowanie(Nothing, (Form_Fiskal.Visible = False OrElse Form_Fiskal.WindowState = FormWindowState.Minimized))

        ' On error the status window is left open so the logged messages remain visible.
        If Not GenerujDokumenty_BLAD Then

            If Not IsNothing(Form_Status_Formatka) Then
                Form_Status_Formatka.Close()
            End If

        End If

    End Sub

End Module
