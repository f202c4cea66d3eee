' Exports the database to an XML file and handles the start window's menu items, banner labels and
' timers. The export reads the table list from ConnessioneDB, loads each table not on an exclusion
' list into one DataSet, and writes that DataSet to the file the user picks.
' TimerProgressBarEsportazione then resets the progress bar once the export finishes. The other
' handlers check the licence flag, internet access and the web service's maintenance flag before
' opening forms or web pages. The two handlers that open F_InviaFatturaXML2CSolution tell it which
' caller they are through the shared g_ChiChiamaFormInvio.
Imports Ionic
Imports Newtonsoft.Json
Imports System.Threading
Imports System.Security.Cryptography

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    Private Sub EsportDatiInXMLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EsportDatiInXMLToolStripMenuItem.Click
        Dim AdapterDati As OleDb.OleDbDataAdapter
        Dim DataSetDati As New DataSet
        Dim pathXML As String = ""
        Dim SaveFileDialogDati As SaveFileDialog
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the long export.
        If MsgBox("Attenzione, questa procedura potrebbe richiedere alcuni minuti, procedere?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If
        SaveFileDialogDati = New SaveFileDialog
        SaveFileDialogDati.CreatePrompt = True
        ' The suggested file name and the DataSet name, which becomes the root element of the XML,
        ' depend on the database type. For any other type value both keep their defaults. Only the
        ' cloud code is used without PulisciStringaDaSpazi.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                SaveFileDialogDati.FileName = g_DBNome
                DataSetDati.DataSetName = PulisciStringaDaSpazi(g_DBNome)
            Case "SQLServerLocale"
                SaveFileDialogDati.FileName = g_NomeDatabaseSQLLocale
                DataSetDati.DataSetName = PulisciStringaDaSpazi(g_NomeDatabaseSQLLocale)
            Case "inCloud"
                SaveFileDialogDati.FileName = "Database Sollerix inCloud"
                DataSetDati.DataSetName = g_CloudCode
        End Select
        SaveFileDialogDati.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        SaveFileDialogDati.Filter = "XML (*.xml)|*.xml"
        ' Any result other than OK, including closing the dialog, counts as a cancellation.
        If SaveFileDialogDati.ShowDialog = Windows.Forms.DialogResult.OK Then
            pathXML = SaveFileDialogDati.FileName
        Else
            MsgBox("Esportazione Annullata!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' The restrictions array filters the schema to entries of type TABLE, so views are not
        ' listed. The list comes from ConnessioneDB whatever the database type.
        Dim TabelleDatabase As DataTable = ConnessioneDB.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        ' Maximum is the number of tables returned, not the number exported, because the bar
        ' advances on every row, skipped ones included. With 40 tables of which 35 are exported,
        ' the bar still reaches 40 of 40.
        ProgressBarMenu.Maximum = TabelleDatabase.Rows.Count
        ProgressBarMenu.Value = 0
        For Each row As Object In TabelleDatabase.Rows
            ' Only tables whose name matches none of these names are exported. A table added to
            ' the database is exported unless its name is added to this chain.
            If (row("Table_Name") <> "MSysCompactError") And (row("Table_Name") <> "TabellaConfigurazioni") And (row("Table_Name") <> "TabellaVersione") And (row("Table_Name") <> "AggiungiIndici") And (row("Table_Name") <> "TabellaUtenti") And (row("Table_Name") <> "TabellaBanche") And (row("Table_Name") <> "TabellaIva") And (row("Table_Name") <> "TabellaTipiDiDocumenti") And (row("Table_Name") <> "TabellaParametriDocumenti") And (row("Table_Name") <> "TabellaLogoAzienda") And (row("Table_Name") <> "TabellaLogoAziendale") And (row("Table_Name") <> "TabellaImmagineFinePaginaDocumenti") And (row("Table_Name") <> "TabellaImmagineFinePaginaDocumentiA5") And (row("Table_Name") <> "TabellaImmagini") And (row("Table_Name") <> "TabellaVariabili") And (row("Table_Name") <> "TabellaNomeSoftware") And (row("Table_Name") <> "TabellaLicenza") And (row("Table_Name") <> "TabellaStampa") And (row("Table_Name") <> "TabellaOrdinamentoGriglia") And (row("Table_Name") <> "TabellaPagamenti") And (row("Table_Name") <> "TabellaConfigurazioniImportazioniExcel") And (row("Table_Name") <> "TabellaDicitureDocumenti") And (row("Table_Name") <> "TabellaUM") And (row("Table_Name") <> "TabellaPulsantiBanco") And (row("Table_Name") <> "TabellaAgenti") And (row("Table_Name") <> "TabellaConfigurazioniMF") And (row("Table_Name") <> "TabellaContatoriPubblicita") And (row("Table_Name") <> "TabellaUtentiDispositiviMobili") And (row("Table_Name") <> "TabellaAllegati") And (row("Table_Name") <> "TabellaConfigurazioniStampaEtichette") And (row("Table_Name") <> "TabellaLavagna") And (row("Table_Name") <> "TabellaLog") And (row("Table_Name") <> "TabellaApp") And (row("Table_Name") <> "TabellaDatiCombo") And (row("Table_Name") <> "TabellaFattureElettroniche") Then
                ' The table name is wrapped in square brackets so names with spaces or reserved
                ' words still form a valid query.
                AdapterDati = New OleDb.OleDbDataAdapter("Select * From [" & row("Table_Name") & "]", ConnessioneDB)
                ' Each table goes into the DataSet under its own name, so the XML elements are
                ' named after the tables.
                AdapterDati.Fill(DataSetDati, row("Table_Name"))
                ' Each call writes the whole DataSet to pathXML again, replacing the file. After
                ' the last table the file holds every exported table. If no table passes the
                ' filter, no file is written even though success is reported.
                DataSetDati.WriteXml(pathXML)
            End If
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        Next
        Cursor = Cursors.Default
        ' The bar stays full until the timer's first tick, so the user sees it complete behind the
        ' message box.
        TimerProgressBarEsportazione.Start()
        MsgBox("Esportazione Effettuata!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
    End Sub

    Private Sub TimerProgressBarEsportazione_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        ' Stopping the timer on the first tick makes it one-shot. The export starts it again next
        ' time.
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    Private Sub CalendarioAppuntamenti_Click(sender As System.Object, e As System.EventArgs) Handles CalendarioAppuntamenti.Click
        ' Without a licence the user may still continue in limited mode, or cancel and open
        ' nothing.
        If g_Attivato = False Then
            If MsgBox("Attenzione! Licenza necessaria per utilizzare questa funzionalità." & vbNewLine & "Non essendo presente una licenza d'uso, verrà aperta in modalità limitata.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Both flags are set before Show, so any code in the calendar form that reads them while
        ' being shown sees the new values.
        EseguiControlloPresenzaAppuntamentoOdiernoInActivated = True
        Cursor = Cursors.WaitCursor
        NonEseguireCaricaAppuntamenti = True
        F_CalendarioAppuntamenti.Show()
        F_CalendarioAppuntamenti.Riferimento.Focus()
        Cursor = Cursors.Default
    End Sub

    Private Sub ContatoreFEToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContatoreFEToolStripMenuItem.Click
        ' Without a licence the licence form opens modally instead. Close comes first so that
        ' ShowDialog works on a fresh instance rather than one already open.
        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Attenzione, connessione ad internet non presente, impossibile continuare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If g_WebServiceInManutenzione = True Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' F_InviaFatturaXML2CSolution is shared with IlPortaleDelCommercialista_Click, and this
        ' global tells it which caller opened it. It must be set before Show.
        g_ChiChiamaFormInvio = "Contatore"
        Cursor = Cursors.WaitCursor
        ' Closing the default instance first makes Show create a new one, so the form starts again
        ' in the mode just set.
        F_InviaFatturaXML2CSolution.Close()
        F_InviaFatturaXML2CSolution.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub ReimpostaSezioniPredefinite_Click(sender As System.Object, e As System.EventArgs) Handles ReimpostaSezioniPredefinite.Click
        If MsgBox("Reimpostare la situazione predefinita delle sezioni?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If
        GrigliaSezioni.DataSource = Nothing
        ' The grid is emptied before DimensionaGrigliaSezioni rebuilds it.
        GrigliaSezioni.RowCount = 1
        GrigliaSezioni.ColumnCount = 0
        GrigliaSezioni.Refresh()
        ' Writing an empty string to the saved name of the first section clears the stored layout
        ' that DimensionaGrigliaSezioni would otherwise restore.
        ScriviVarString("F_PrimoAvvio_NomeSezione0", "")
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Reimpostazione predefinita sezioni finestra di avvio", False)
        End If
        DimensionaGrigliaSezioni()
        GroupBoxSezioni.Visible = False
    End Sub

    Private Sub CondizioniAllegate_Click(sender As System.Object, e As System.EventArgs) Handles CondizioniAllegate.Click
        ' With Resume Next, any failure in showing or focusing the form is skipped, and the cursor
        ' is still set back to Default.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_CondizioniAllegate.Show()
        F_CondizioniAllegate.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_CondizioniAllegate.Nome.Focus()
        On Error GoTo 0
    End Sub

    Private Sub TimerFormBenvenuto_Tick(sender As System.Object, e As System.EventArgs) Handles TimerFormBenvenuto.Tick
        ' The timer is stopped before ShowDialog because the modal dialog keeps processing
        ' messages, and a running timer would tick again and open the dialog a second time.
        TimerFormBenvenuto.Stop()
        TimerFormBenvenuto.Enabled = False
        F_Benvenuto.ShowDialog()
    End Sub

    Private Sub LabelTestoBannerGenerico_Click(sender As System.Object, e As System.EventArgs) Handles LabelTestoBannerGenerico.Click
        ' A blank or whitespace-only link does nothing.
        If Trim(g_LinkBannerGenerico) = "" Then
            Exit Sub
        End If
        On Error Resume Next
        ' When ChromeInstallato returns a path, the link opens with that executable. Otherwise
        ' Process.Start passes the address to the system's default handler. Errors from either
        ' call are skipped.
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), g_LinkBannerGenerico)
        Else
            Process.Start(g_LinkBannerGenerico)
        End If
        On Error GoTo 0
    End Sub

    Private Sub ImportazioneFE_Click(sender As System.Object, e As System.EventArgs) Handles ImportazioneFE.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' Disposing the default instance makes ShowDialog build a new form, so the import opens in
        ' a clean state. The cursor is reset first because ShowDialog blocks until the dialog
        ' closes.
        F_ImportazioneDocumentiXML.Dispose()
        Cursor = Cursors.Default
        F_ImportazioneDocumentiXML.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The checks run in this order: internet, maintenance, licence, then purchased invoices. Each
    ''' failed check shows its message and stops.
    ''' </summary>
    Private Sub AttivazioneServizioFE_Click(sender As System.Object, e As System.EventArgs) Handles AttivazioneServizioFE.Click
        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Attenzione, connessione ad internet non presente, impossibile continuare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If g_WebServiceInManutenzione = True Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If g_Attivato = False Then
            MsgBox("Attenzione, Sollerix è in versione dimostrativa, non è possibile richiedere le credenziali!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' If no documents have been purchased, the visible renewal group box selects the
        ' licence-renewal message. Otherwise the user is offered a purchase through
        ' AcquistaPacchettiFE. Either way the service page is not opened.
        If EsistenzaDocumentiAcquistatiFE() = False Then
            If GroupBoxRinnovoCodiceRimozionePubblicita.Visible = True Then
                MsgBox("Attenzione, prima di procedere con la procedura di attivazione del servizio è necessario rinnovare la licenza d'uso di Sollerix.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Else
                MsgBox("Attenzione, prima di procedere con la procedura di attivazione del servizio è necessario acquistare un pacchetto di Fatture Elettroniche!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                If MsgBox("Acquistare un nuovo pacchetto di fatture elettroniche?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    AcquistaPacchettiFE()
                End If
            End If
            Exit Sub
        End If
        On Error Resume Next
        If ChromeInstallato() <> "" Then
            ' The configured VAT number goes through CriptaPartitaIvaFE before it is put into the
            ' request address.
            Process.Start(ChromeInstallato(), "https://www.fatturab2b.it/richiestacredenziali/" & CriptaPartitaIvaFE(g_PartitaIvaInseritaInConfigurazioni) & "/Sollerix")
        Else
            Process.Start("https://www.fatturab2b.it/richiestacredenziali/" & CriptaPartitaIvaFE(g_PartitaIvaInseritaInConfigurazioni) & "/Sollerix")
        End If
        On Error GoTo 0
    End Sub

    Private Sub Manuale_Click(sender As System.Object, e As System.EventArgs) Handles Manuale.Click
        On Error Resume Next
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.gestionale.example/manuale/v9/")
        Else
            Process.Start("https://www.gestionale.example/manuale/v9/")
        End If
        On Error GoTo 0
    End Sub

    Private Sub IlPortaleDelCommercialista_Click(sender As System.Object, e As System.EventArgs) Handles IlPortaleDelCommercialista.Click
        ' This handler checks the internet connection before the maintenance flag, and it needs no
        ' licence.
        If EsistenzaConnessioneInternet() Then
            If g_WebServiceInManutenzione = True Then
                MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            g_ChiChiamaFormInvio = "IlPortaleDelCommercialista"
            Cursor = Cursors.WaitCursor
            F_InviaFatturaXML2CSolution.Close()
            F_InviaFatturaXML2CSolution.Show()
            Cursor = Cursors.Default
        Else
            MsgBox("Attenzione, connessione ad internet non presente, impossibile continuare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
    End Sub

    Private Sub LabelNewsBannerGenerico_Click(sender As System.Object, e As System.EventArgs) Handles LabelNewsBannerGenerico.Click
        ' Unlike the text banner, this link is not trimmed, so a value made only of spaces still
        ' reaches Process.Start, and any error there is skipped.
        If LinkLabelNewsBannerGenerico <> "" Then
            On Error Resume Next
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), LinkLabelNewsBannerGenerico)
            Else
                Process.Start(LinkLabelNewsBannerGenerico)
            End If
            On Error GoTo 0
        End If
    End Sub

End Class
