' Routes the start form's menu items, labels and picture boxes to the program's other forms and to
' web pages. Most handlers show a default form instance and set it to Normal so a minimised window
' comes back, then put focus on a starting field. The wait cursor is shown while the form opens,
' and On Error Resume Next lets a failing step be skipped without stopping the handler. The
' listing and web handlers first check shared global state: licence activation, the configured
' activity type, an internet connection and a non-empty listings URL. They stop with a message at
' the first check that fails. Some handlers set a global such as g_ChiamoLicenzaDaPrimoAvvio or
' g_ReportStampa just before opening a form, and leave that value in place for the form.
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Under On Error Resume Next an error skips only the statement that raised it. If showing or
    ''' focusing the form fails, the cursor is still reset and the remaining lines still run.
    ''' </summary>
    Private Sub ElencoSchedeProduzione_Click(sender As Object, e As EventArgs) Handles ElencoSchedeProduzione.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_ElencoSchedeProduzione.Show()
        F_ElencoSchedeProduzione.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        ' Focus is given after the cursor is reset, so the caret lands on the Dal field once the
        ' list is on screen.
        F_ElencoSchedeProduzione.Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Configurazioni_Click(sender As Object, e As EventArgs) Handles Configurazioni.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_Configurazioni.Show()
        F_Configurazioni.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_Configurazioni.RagioneSociale.Focus()
        On Error GoTo 0
    End Sub

    Private Sub NuovoDocumento_Click(sender As Object, e As EventArgs) Handles NuovoDocumento.Click
        ' The item's colour also serves as its enabled state. Only MediumBlue lets the click open
        ' a new document, and any other colour set elsewhere makes the click do nothing.
        If NuovoDocumento.ForeColor = Color.MediumBlue Then
            ApriNuovoDocumentoPredefinito()
        End If
    End Sub

    Private Sub NuovoDocumentoFornitore_Click(sender As Object, e As EventArgs) Handles NuovoDocumentoFornitore.Click
        ' Uses the same MediumBlue gate as NuovoDocumento, but opens the default incoming
        ' document.
        If NuovoDocumentoFornitore.ForeColor = Color.MediumBlue Then
            ApriNuovoDocumentoIngressoPredefinito()
        End If
    End Sub

    Private Sub RinnovaCloudCode_Click(sender As Object, e As EventArgs) Handles RinnovaCloudCode.Click
        On Error Resume Next

        ' With the cloud test database, the purchase page is addressed by g_PartitaIvaCloud;
        ' otherwise it is addressed by part of g_CloudCode.
        If g_DatabaseInCloudTEST Then
            ' ChromeInstallato returns a program path or an empty string. With a path, the page
            ' opens in that program; with an empty string, Process.Start passes the URL to the
            ' system's default handler.
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), "https://www.shop.example/acquisto/index/piva/" & g_PartitaIvaCloud & "/cod/SollerixCloud")
            Else
                Process.Start("https://www.shop.example/acquisto/index/piva/" & g_PartitaIvaCloud & "/cod/SollerixCloud")
            End If
        Else
            If ChromeInstallato() <> "" Then
                ' Mid with start 6 and length Len - 5 keeps everything after the first five
                ' characters. For example, a 12-character code contributes its last 7 characters.
                Process.Start(ChromeInstallato(), "https://www.shop.example/acquisto/index/attivazione/" & Mid(g_CloudCode, 6, Len(g_CloudCode) - 5) & "/cod/SollerixCloud")
            Else
                Process.Start("https://www.shop.example/acquisto/index/attivazione/" & Mid(g_CloudCode, 6, Len(g_CloudCode) - 5) & "/cod/SollerixCloud")
            End If
        End If

        On Error GoTo 0
    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click
        Cursor = Cursors.WaitCursor
        ' The flag is raised before F_Configurazioni is shown and is not reset here, so code that
        ' reads it later still sees it set after this click.
        EseguiAggiornaSituazioneGroupBoxMenuInActivated = True
        F_Configurazioni.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does the same as Label20_Click and PictureBox5_Click, so all three controls open the
    ''' configuration form in the same way.
    ''' </summary>
    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        Cursor = Cursors.WaitCursor
        EseguiAggiornaSituazioneGroupBoxMenuInActivated = True
        F_Configurazioni.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        Cursor = Cursors.WaitCursor
        EseguiAggiornaSituazioneGroupBoxMenuInActivated = True
        F_Configurazioni.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub TimerLampeggioAggiornamento_Tick(sender As Object, e As EventArgs) Handles TimerLampeggioAggiornamento.Tick
        ' Each tick flips the label colour once and adds one to the counter until the counter
        ' reaches the limit. Starting from 0 with a limit of 6, six ticks change the colour and
        ' the seventh tick stops the timer.
        If NumeroLampeggioAggiornamento >= NumeroDiLampeggiAggiornamento Then
            TimerLampeggioAggiornamento.Stop()
            TimerLampeggioAggiornamento.Enabled = False
        Else
            NumeroLampeggioAggiornamento = NumeroLampeggioAggiornamento + 1
            ' Alternates between DodgerBlue and the shade 192,192,0. Any current colour other than
            ' DodgerBlue switches to DodgerBlue first.
            If LabelAggiornamentoNEW.ForeColor = Color.DodgerBlue Then
                LabelAggiornamentoNEW.ForeColor = Color.FromArgb(192, 192, 0)
            Else
                LabelAggiornamentoNEW.ForeColor = Color.DodgerBlue
            End If
        End If
    End Sub

    Private Sub RimuoviPubblicita_Click(sender As Object, e As EventArgs) Handles AttivaLicenza.Click
        On Error Resume Next

        ' Set before the dialog opens, so the licence form is already flagged as opened from this
        ' start form when it loads.
        g_ChiamoLicenzaDaPrimoAvvio = True

        ' Closing the default instance first makes ShowDialog open a newly created instance. The
        ' dialog is modal, so this handler waits until it is dismissed.
        F_Licenza.Close()
        F_Licenza.ShowDialog()

        On Error GoTo 0
    End Sub

    Private Sub LabelVersioneAdware_Click(sender As Object, e As EventArgs) Handles LabelVersioneDemo.Click
        On Error Resume Next

        ' Close followed by Show reopens the demo-limits form from a fresh default instance.
        F_LimitiDemo.Close()
        F_LimitiDemo.Show()

        On Error GoTo 0
    End Sub

    Private Sub NuovoAnnuncioESollerix_Click(sender As Object, e As EventArgs) Handles NuovoAnnuncioESollerix.Click
        On Error Resume Next

        If g_Attivato = False Then
            ' Without activation the user can still go on in limited mode: OK continues and Cancel
            ' leaves. Once activated, no prompt appears.
            If MsgBox("Attenzione! Licenza necessaria per utilizzare questa funzionalità." & vbCrLf & "Non essendo presente una licenza d'uso, verrà aperta in modalità limitata.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        Cursor = Cursors.WaitCursor

        ' With no activity type configured, the configuration form opens on TabPage1 and TabPage5
        ' so the missing setting is in view, and the listing form is not opened.
        If g_TipoAttivita = "" Or g_TipoAttivita = "" Then
            MsgBox("Per poter accedere è necessario configurare la tipologia di attività e di vendita!", MsgBoxStyle.Exclamation)
            Cursor = Cursors.Default
            Cursor = Cursors.WaitCursor
            F_Configurazioni.Show()
            F_Configurazioni.WindowState = FormWindowState.Normal
            Cursor = Cursors.Default
            F_Configurazioni.TabControl1.SelectedTab = F_Configurazioni.TabPage1
            F_Configurazioni.TabControl2.SelectedTab = F_Configurazioni.TabPage5
            Exit Sub
        End If

        ' Each failed check resets the cursor before Exit Sub, so the wait cursor is not left
        ' showing.
        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Per poter accedere è necessario essere connessi ad internet!", MsgBoxStyle.Exclamation)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' An empty g_UrleSollerix means the listings service address is not available, so the
        ' feature is reported as unavailable.
        If g_UrleSollerix = "" Then
            MsgBox("Funzione non disponibile, riprovare più tardi!", MsgBoxStyle.Exclamation)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' All checks have passed at this point, so the article sheet opens with focus on
        ' CodiceArticolo.
        F_E_SchedaArticolo.Show()
        F_E_SchedaArticolo.WindowState = FormWindowState.Normal
        F_E_SchedaArticolo.CodiceArticolo.Focus()
        Cursor = Cursors.Default

        On Error GoTo 0
    End Sub

    Private Sub IMieiAnnunciESollerix_Click(sender As Object, e As EventArgs) Handles IMieiAnnunciESollerix.Click
        On Error Resume Next

        ' The licence path applies only when the program is not activated and the archive is
        ' either not in the cloud or is the cloud test database.
        If g_Attivato = False And ((g_ArchivioinCloud = False) Or (g_DatabaseInCloudTEST = True)) Then
            ' Only when no VAT number from a previous activation is recorded is the user sent to
            ' the licence dialog and the handler ended. Otherwise the checks below continue.
            If g_PIvaUltimaAttivazione = "" Then
                g_ChiamoLicenzaDaPrimoAvvio = True

                F_Licenza.Close()
                F_Licenza.ShowDialog()
                Exit Sub
            End If
        End If

        ' The URL is checked before the wait cursor is set, so this exit needs no cursor reset.
        If g_UrleSollerix = "" Then
            MsgBox("Funzione non disponibile, riprovare più tardi!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Per poter accedere è necessario essere connessi ad internet!", MsgBoxStyle.Exclamation)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' The checks here run in a different order from NuovoAnnuncioESollerix_Click: the internet
        ' connection is tested before the activity type.
        If g_TipoAttivita = "" Or g_TipoAttivita = "" Then
            MsgBox("Per poter accedere è necessario configurare la tipologia di attività e di vendita!", MsgBoxStyle.Exclamation)
            Cursor = Cursors.Default
            Cursor = Cursors.WaitCursor
            F_Configurazioni.Show()
            F_Configurazioni.WindowState = FormWindowState.Normal
            Cursor = Cursors.Default
            F_Configurazioni.TabControl1.SelectedTab = F_Configurazioni.TabPage1
            F_Configurazioni.TabControl2.SelectedTab = F_Configurazioni.TabPage5
            Exit Sub
        End If

        ' Opens the user's listings with focus on the grid.
        F_E_ElencoArticoli.Show()
        F_E_ElencoArticoli.WindowState = FormWindowState.Normal
        F_E_ElencoArticoli.Griglia.Focus()

        Cursor = Cursors.Default

        On Error GoTo 0
    End Sub

    Private Sub AnnunciWebESollerix_Click(sender As Object, e As EventArgs) Handles AnnunciWebESollerix.Click
        On Error Resume Next

        ' Opens the listings site with the same choice between the ChromeInstallato path and the
        ' default handler as RinnovaCloudCode_Click.
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), g_UrleSollerix)
        Else
            Process.Start(g_UrleSollerix)
        End If

        On Error GoTo 0
    End Sub

    Private Sub InformazioniESollerix_Click(sender As Object, e As EventArgs) Handles InformazioniESollerix.Click
        On Error Resume Next

        If ChromeInstallato() <> "" Then
            ' Adds "/index/info" to the listings base URL to reach the information page.
            Process.Start(ChromeInstallato(), g_UrleSollerix & "/index/info")
        Else
            Process.Start(g_UrleSollerix & "/index/info")
        End If

        On Error GoTo 0
    End Sub

    Private Sub AgentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgentiToolStripMenuItem.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_TabellaAgenti.Show()
        F_TabellaAgenti.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_TabellaAgenti.Codice.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Unlike the handlers above, this one and the similar handlers below open their form without
    ''' switching to the wait cursor.
    ''' </summary>
    Private Sub RiBa_Click(sender As Object, e As EventArgs) Handles RiBa.Click
        On Error Resume Next
        F_RiBa.Show()
        F_RiBa.WindowState = FormWindowState.Normal
        F_RiBa.Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub ProvvigioniAgenti_Click(sender As Object, e As EventArgs) Handles ProvvigioniAgenti.Click
        On Error Resume Next
        F_ProvvigioniAgenti.Show()
        F_ProvvigioniAgenti.WindowState = FormWindowState.Normal
        F_ProvvigioniAgenti.Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub RegistroLiquidazioneIva_Click(sender As Object, e As EventArgs) Handles RegistroLiquidazioneIva.Click
        On Error Resume Next
        F_RegistroIva.Show()
        F_RegistroIva.WindowState = FormWindowState.Normal
        F_RegistroIva.Griglia.Focus()
        On Error GoTo 0
    End Sub

    Private Sub RaggruppamentoDocumenti_Click(sender As Object, e As EventArgs) Handles RaggruppamentoDocumenti.Click
        On Error Resume Next
        F_RaggruppamentoDocumenti.Show()
        F_RaggruppamentoDocumenti.WindowState = FormWindowState.Normal
        F_RaggruppamentoDocumenti.CodiceAnagrafica.Focus()
        On Error GoTo 0
    End Sub

    Private Sub ElencoClientiFornitori_Click(sender As Object, e As EventArgs) Handles ElencoClientiFornitori.Click
        On Error Resume Next
        F_ElencoClientiFornitori.Show()
        F_ElencoClientiFornitori.WindowState = FormWindowState.Normal
        F_ElencoClientiFornitori.Tipologia.Focus()
        On Error GoTo 0
    End Sub

    Private Sub StampaMovimentiSeriale_Click(sender As Object, e As EventArgs) Handles StampaMovimentiSeriale.Click
        ' The flag stays raised while the modal InputBox is open and is lowered as soon as it
        ' closes.
        NonEseguireActivatePerAzzeramentoArchivio = True

        ' g_NomeCodiceIdentificativoArticolo supplies the label for the code, so the prompt and
        ' the messages use whatever name is configured for the item code.
        g_SerialeDaCercare = InputBox(g_NomeCodiceIdentificativoArticolo & " da cercare:", "Movimenti " & g_NomeCodiceIdentificativoArticolo)

        NonEseguireActivatePerAzzeramentoArchivio = False

        ' InputBox returns an empty string both on Cancel and on an empty entry, and either one
        ' ends the handler without searching.
        If g_SerialeDaCercare = "" Then
            Exit Sub
        Else
            ' The flag is raised again for the search and its message box. On the success path it
            ' is left True while the print preview opens.
            NonEseguireActivatePerAzzeramentoArchivio = True

            If EsistenzaSerialeInDocumenti(g_SerialeDaCercare) = False Then
                ' Checks the last character of the configured name to choose the agreement of the
                ' message. A name ending in "a" gets "non trovata", and any other ending gets "non
                ' trovato".
                If Mid(g_NomeCodiceIdentificativoArticolo, Len(g_NomeCodiceIdentificativoArticolo), 1) = "a" Then
                    MsgBox(g_NomeCodiceIdentificativoArticolo & " non trovata!", MsgBoxStyle.Exclamation)
                Else
                    MsgBox(g_NomeCodiceIdentificativoArticolo & " non trovato!", MsgBoxStyle.Exclamation)
                End If
                NonEseguireActivatePerAzzeramentoArchivio = False

                Exit Sub
            End If
        End If

        ' g_ReportStampa is set before F_AnteprimaDiStampa is shown, so the preview opens with
        ' this report name already in place; g_SerialeDaCercare still holds the code that was
        ' searched.
        g_ReportStampa = "StampaMovimentiSeriale"

        Cursor = Cursors.WaitCursor

        F_AnteprimaDiStampa.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub MovimentiMagazzino_Click(sender As Object, e As EventArgs) Handles MovimentiMagazzino.Click
        On Error Resume Next
        F_MovimentiMagazzino.Show()
        F_MovimentiMagazzino.WindowState = FormWindowState.Normal
        F_MovimentiMagazzino.CodiceArticolo.Focus()
        On Error GoTo 0
    End Sub

    Private Sub SpostamentoArticoli_Click(sender As Object, e As EventArgs) Handles SpostamentoArticoli.Click
        On Error Resume Next
        F_SpostamentoArticoli.Show()
        F_SpostamentoArticoli.WindowState = FormWindowState.Normal
        F_SpostamentoArticoli.DataRiferimentoSpostamentoArticoli.Focus()
        On Error GoTo 0
    End Sub

    Private Sub RicercaLotti_Click(sender As Object, e As EventArgs) Handles RicercaLotti.Click
        On Error Resume Next
        ' When no document type has lot management enabled, the lots table is not opened. The user
        ' is told why and offered the document types table instead.
        If g_NessunDocumentoConGestioneLotti Then
            MsgBox("Attenzione, nessun documento abilitato per la gestione dei lotti!" & vbCr & "Per poter utilizzare i lotti, abilitarla in almeno una tipologia di documento.", MsgBoxStyle.Exclamation)

            ' Yes opens F_TabellaDocumenti with focus on Codice; No leaves without opening
            ' anything.
            If MsgBox("Aprire la ""Tabella Documenti""?", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then
                Cursor = Cursors.WaitCursor

                F_TabellaDocumenti.Show()
                F_TabellaDocumenti.WindowState = FormWindowState.Normal

                Cursor = Cursors.Default
                F_TabellaDocumenti.Codice.Focus()
            End If
        Else
            Cursor = Cursors.WaitCursor
            F_TabellaLotti.Show()
            F_TabellaLotti.WindowState = FormWindowState.Normal
            Cursor = Cursors.Default
            F_TabellaLotti.NumeroLotto.Focus()
        End If

        On Error GoTo 0
    End Sub

    Private Sub ConsultaCommesse_Click(sender As Object, e As EventArgs) Handles ConsultaCommesse.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_Commessa.Show()
        F_Commessa.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_Commessa.CodiceCommessa.Focus()
        On Error GoTo 0
    End Sub

    Private Sub EvasioneArticoli_Click(sender As Object, e As EventArgs) Handles EvasioneArticoli.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_GestioneEvasi.Show()
        F_GestioneEvasi.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_GestioneEvasi.MeseCorrente.Focus()
        On Error GoTo 0
    End Sub

    Private Sub StampaMultiplaDocumenti_Click(sender As Object, e As EventArgs) Handles StampaMultiplaDocumenti.Click
        ' Closes F_Documenti if it is open before the automatic document printing form is shown.
        If VerificaFormAperto("F_Documenti") Then
            F_Documenti.Close()
        End If

        F_StampaAutomaticaDocumenti.Show()
    End Sub

    Private Sub StampaSituazioneCompletaPagamentiDocumenti_Click(sender As Object, e As EventArgs) Handles StampaSituazioneCompletaPagamentiDocumenti.Click
        On Error Resume Next
        F_SituazioneCompletaPagamentiDocumenti.Show()
        F_SituazioneCompletaPagamentiDocumenti.WindowState = FormWindowState.Normal
        F_SituazioneCompletaPagamentiDocumenti.Tutti.Focus()
        On Error GoTo 0
    End Sub

    Private Sub RitenuteDAcconto_Click(sender As Object, e As EventArgs) Handles RitenuteDAcconto.Click
        On Error Resume Next
        F_Ritenute.Show()
        F_Ritenute.WindowState = FormWindowState.Normal
        F_Ritenute.Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Enasarco_Click(sender As Object, e As EventArgs) Handles Enasarco.Click
        On Error Resume Next
        F_Enasarco.Show()
        F_Enasarco.WindowState = FormWindowState.Normal
        F_Enasarco.Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub PersonalizzaSezioni_Click(sender As Object, e As EventArgs) Handles PersonalizzaSezioni.Click
        ' Shows the sections group box if it is hidden and hides it if it is shown.
        If GroupBoxSezioni.Visible Then
            GroupBoxSezioni.Visible = False
        Else
            GroupBoxSezioni.Visible = True
        End If
    End Sub

    Private Sub TerminaSessioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerminaSessioneToolStripMenuItem.Click
        ' Runs the same code as the TerminaSessione click handler by calling it directly with
        ' these two arguments.
        TerminaSessione_Click("", AcceptButton)
    End Sub

    Private Sub DisconnettiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Disconnetti.Click
        ' Writes the disconnection to the log with the current user, the machine name and the time
        ' before any form closes.
        ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Disconnessione", False)

        ' The database selection form is shown first so that one form is still open after the
        ' others close.
        F_SelezioneDatabase.Show()

        ' The global is raised only while ChiudiTuttiFormAperti runs, so this start form may be
        ' closed along with every form except F_SelezioneDatabase.
        g_PuoiChiudereFormPrimoAvvio = True

        ChiudiTuttiFormAperti("F_SelezioneDatabase")

        ' Lowering the flag right away means closing this form in any other way is again subject
        ' to whatever check reads g_PuoiChiudereFormPrimoAvvio.
        g_PuoiChiudereFormPrimoAvvio = False
    End Sub

    Private Sub Licenza_Click(sender As Object, e As EventArgs) Handles Licenza.Click
        F_ContrattoLicenza.Show()
    End Sub

    Private Sub LimitiVersioneDEMOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimitiVersioneDEMOToolStripMenuItem.Click
        On Error Resume Next

        ' Same as LabelVersioneAdware_Click: closing first makes the demo-limits form reopen from
        ' a fresh instance.
        F_LimitiDemo.Close()
        F_LimitiDemo.Show()

        On Error GoTo 0
    End Sub

End Class
