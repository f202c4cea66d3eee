' Part of the F_PrimaNota form that rebuilds the prima nota (cash ledger) table from document down
' payments and due dates, exports the visible grid to a delimited text file, and drives the search
' boxes for dates, description and customer/supplier. The rebuild deletes every existing movement.
' It then sizes ProgressBarMenu from two row counts. A first pass adds one movement per qualifying
' document, and a second pass hands each due date to AllineaSituazioneScadenzaInPrimaNota. Both
' exports share ProgressBarMenu with the rebuild and leave it full until
' TimerProgressBarEsportazione ticks and resets it. The search boxes show placeholder labels only
' while they are empty and unfocused, and the date boxes exchange values with F_Calendario through
' the global g_DataSelezionata.
Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form

#Region "Menu"
    ''' <summary>
    ''' The steps run in a fixed order: confirm, wipe the table, count rows for the bar, insert
    ''' document down payments, then align due dates. Both loops read
    ''' g_MovimentiInseritiConProceduraAutomatica only after they finish, for the final message.
    ''' </summary>
    Private Sub CreazioneAutomaticaMovimentiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        Dim ComandoSelezione As New OleDb.OleDbCommand
        Dim ComandoSelezione1 As New OleDb.OleDbCommand
        Dim ComandoSelezione2 As New OleDb.OleDbCommand
        Dim RdrLoc As OleDb.OleDbDataReader

        Dim CodicePagamentoAcconto As String

        Dim TotaliDocumenti As Integer

        '-------------------------------------------------------------------------------------------------------
        '                                    TRASFORMA MOVIMENTI  
        '-------------------------------------------------------------------------------------------------------

        If MsgBox("Attenzione, questa operazione cancellerà tutti i movimenti presenti in prima nota e li ricreerà in base ai pagamenti effettuati dal: " & DataInizioPrimaNota.Text & Microsoft.VisualBasic.ControlChars.NewLine & Microsoft.VisualBasic.ControlChars.NewLine & _
                  "PROCEDERE CON L'OPERAZIONE?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then
            ' Answering No, or closing the box, returns before anything is deleted or disabled.
            MsgBox("Operazione annullata!", MsgBoxStyle.Information)
            Return
        End If

        ' Zeroed before any insert, so the closing message counts only movements added during this
        ' run. Nothing in this method raises the counter itself.
        g_MovimentiInseritiConProceduraAutomatica = 0
        ' The controls are locked because both loops call Application.DoEvents, which lets the
        ' form process clicks while the rebuild is half done. They are unlocked only after the
        ' second loop closes its reader.
        GroupBox1.Enabled = False
        Me.Enabled = False
        GroupBox8.Enabled = False
        Chiudi.Enabled = False
        Stampa.Enabled = False
        Me.Enabled = False

        '--------------------------------------------------------------
        '                   PREPARA TABELLA MOVIMENTI
        '--------------------------------------------------------------
        g_Comando = "DELETE from TabellaPrimaNota where Indice > 0"

        ' Every row with Indice > 0 is removed whatever its date, so the rebuild starts from an
        ' empty table and nothing is inserted twice.
        ComandoSelezione.CommandText = g_Comando
        ComandoSelezione.Connection = ConnessioneDB
        ComandoSelezione.ExecuteNonQuery()
        ComandoSelezione.Dispose()

        ' Refreshing here makes the grid show the emptied table while the rebuild runs.
        Call AggiornaGriglia()

        Me.Cursor = Cursors.WaitCursor

        '--------------------------------------------------------------
        '                   CONTA TOTALE DOCUMENTI 
        '--------------------------------------------------------------
        g_Comando = "Select count(*) as SommaDocumenti FROM TabellaDocumenti where ImportoAcconto > 0 "

        ' This count only sizes the progress bar. If the reader returns no row or a null,
        ' TotaliDocumenti keeps its Integer default of 0.
        ComandoSelezione1.CommandText = g_Comando
        ComandoSelezione1.Connection = ConnessioneDB

        RdrLoc = ComandoSelezione1.ExecuteReader

        If RdrLoc.HasRows Then
            RdrLoc.Read()
            If Not IsDBNull(RdrLoc("SommaDocumenti")) Then
                TotaliDocumenti = RdrLoc("SommaDocumenti")
            End If
        End If
        RdrLoc.Close()

        '--------------------------------------------------------------
        '                   CONTA TOTALE SCADENZE
        '--------------------------------------------------------------
        g_Comando = "Select count(*) as SommaScadenze FROM TabellaScadenze where Indice > 0 "

        ComandoSelezione2.CommandText = g_Comando
        ComandoSelezione2.Connection = ConnessioneDB

        Dim RdrLoc2 As OleDb.OleDbDataReader
        RdrLoc2 = ComandoSelezione2.ExecuteReader

        If RdrLoc2.HasRows Then
            RdrLoc2.Read()
            If Not IsDBNull(RdrLoc2("SommaScadenze")) Then
                ' The maximum is the sum of both counts: for example, 12 documents with a down
                ' payment and 30 due dates give a maximum of 42.
                TotaliDocumenti = TotaliDocumenti + RdrLoc2("SommaScadenze")
            End If
        End If
        RdrLoc2.Close()

        ProgressBarMenu.Maximum = TotaliDocumenti
        ' The bar starts at 0, so each full pass adds one step for each row it reads.
        ProgressBarMenu.Value = 0

        ' Only documents with a positive down payment and a payment code are read. These rows are
        ' a subset of those counted above, so the first loop cannot read more rows than the
        ' document count.
        g_Comando = "Select * FROM TabellaDocumenti where not isnull(ImportoAcconto) and ImportoAcconto > 0 and not isnull(CodicePagamentoAcconto)"

        ' When the archive is in the cloud, the query text is rewritten by TraduciQueryPerSQL
        ' before it runs.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        ComandoSelezione.CommandText = g_Comando
        ComandoSelezione.Connection = ConnessioneDB
        RdrLoc = ComandoSelezione.ExecuteReader
        '--------------------------------------------------------------
        '                   PRIMO CICLO DOCUMENTI 
        '--------------------------------------------------------------
        If RdrLoc.HasRows Then
            While RdrLoc.Read()
                ' Reset on every row, so a document without a payment code gets an empty account
                ' and never inherits the previous document's account.
                CodicePagamentoAcconto = ""

                If Not IsDBNull(RdrLoc("CodicePagamentoAcconto")) Then
                    ' The payment code is turned into its "Conto" value for the account argument.
                    ' The raw code is still passed on separately as another argument.
                    CodicePagamentoAcconto = TrovaDatiPagamentoDaCodice(RdrLoc("CodicePagamentoAcconto"), "Conto")
                End If

                ' DocumentoCreaDebitoCredito decides the direction. "Credito" inserts an Entrate
                ' movement whose text is built from the document's own type, number and date.
                ' "Debito" inserts an Uscite movement whose text is built from Riferimento,
                ' NumeroRiferimento and DataRiferimento. Both directions date the movement with
                ' DataDocumento and use ImportoAcconto as the amount. A document that yields
                ' neither value gets no movement.
                If DocumentoCreaDebitoCredito(RdrLoc("CodiceDocumento")) = "Credito" Then
                    InserisciMovimentoInPrimaNota(Val(RdrLoc("Indice")), 0, DateValue(RdrLoc("DataDocumento")), CodicePagamentoAcconto, RdrLoc("TipoDocumento") & " N° " & RdrLoc("NumeroDocumento") & " del " & RdrLoc("DataDocumento") & "  " & RdrLoc("DescrizioneAcconto"), RdrLoc("CodicePagamentoAcconto"), RdrLoc("RagioneSociale"), RdrLoc("ImportoAcconto"), "Entrate", 0, 0)
                End If

                If DocumentoCreaDebitoCredito(RdrLoc("CodiceDocumento")) = "Debito" Then
                    InserisciMovimentoInPrimaNota(Val(RdrLoc("Indice")), 0, DateValue(RdrLoc("DataDocumento")), CodicePagamentoAcconto, RdrLoc("Riferimento") & " N° " & RdrLoc("NumeroRiferimento") & " del " & RdrLoc("DataRiferimento") & "  " & RdrLoc("DescrizioneAcconto"), RdrLoc("CodicePagamentoAcconto"), RdrLoc("RagioneSociale"), RdrLoc("ImportoAcconto"), "Uscite", 0, 0)
                End If
                ' The bar advances once per document read, whether or not a movement was inserted.
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' DoEvents lets the bar repaint during the loop, which is why the form's controls
                ' were disabled beforehand.
                Application.DoEvents()
            End While
        End If
        RdrLoc.Close()

        '--------------------------------------------------------------
        '                   Secondo CICLO SCADENZE 
        '--------------------------------------------------------------
        g_Comando = "Select Indice FROM TabellaScadenze where Indice > 0 "

        ' Every due date is selected by Indice alone, and what each one adds to the prima nota is
        ' decided inside AllineaSituazioneScadenzaInPrimaNota.
        ComandoSelezione.CommandText = g_Comando
        ComandoSelezione.Connection = ConnessioneDB
        RdrLoc = ComandoSelezione.ExecuteReader

        If RdrLoc.HasRows Then
            While RdrLoc.Read()
                Call AllineaSituazioneScadenzaInPrimaNota(RdrLoc("Indice"))
                ' Setting Value past Maximum raises an error. The documents counted in the total
                ' may not match the rows the first loop reads, so this guard keeps the rebuild
                ' going and leaves the bar as it is.
                On Error Resume Next
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                On Error GoTo 0
                Application.DoEvents()
            End While
        End If
        RdrLoc.Close()

        ' The bar is cleared straight away once both passes end, unlike the exports, which leave
        ' it full until the timer fires.
        ProgressBarMenu.Value = 0

        GroupBox1.Enabled = True
        Me.Enabled = True
        GroupBox8.Enabled = True
        Chiudi.Enabled = True
        Stampa.Enabled = True
        Me.Enabled = True
        '-------------------------------------------------------------------------------------------------------
        '                                  FINE TRASFORMA MOVIMENTI  
        '-------------------------------------------------------------------------------------------------------

        If g_MovimentiInseritiConProceduraAutomatica > 0 Then
            ' A non-zero counter reports how many movements were inserted. Zero is reported as no
            ' payments since the start date.
            MsgBox("Sono stati inseriti: " & g_MovimentiInseritiConProceduraAutomatica & " movimenti!", MsgBoxStyle.Information)
        Else
            MsgBox("Non è stato fatto alcun pagamento dal: " & DataInizioPrimaNota.Text, MsgBoxStyle.Information)
        End If
        ' Zeroed again after the message, so later reads of the global do not see this run's
        ' total.
        g_MovimentiInseritiConProceduraAutomatica = 0
        AggiornaGriglia()

        If g_DisabilitaLogOperazioni = False Then
            ' The log entry is written only when operation logging is not disabled, and it records
            ' the start date text shown in the confirmation.
            Call ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione automatica movimenti di prima nota (Dal: " & DataInizioPrimaNota.Text & ")", False)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes one line per grid row, joining the visible cells with a Tab. Image cells are skipped,
    ''' checkbox cells become 1 or 0, and every other value is trimmed and passed through
    ''' PulisciStringaPerEsportazioniInTXT. Unlike the Esporta button, it is blocked in demo mode
    ''' and adds a log entry.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        Dim Errore As Boolean

        On Error GoTo EsportaIn_errore

        Dim Riga As Integer
        Dim Colonna As Integer
        Dim StringaLocale As String
        Dim StringaSeparatore As String
        Dim j As String
        Dim NomeFileDestinazione As String

        StringaLocale = ""
        StringaSeparatore = ""

        ' Copies that are not activated get a warning and the licence dialog instead of the
        ' export.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Return
        End If

        ' An empty grid stops the export before any file dialog or file is opened.
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Return
        End If

        StringaSeparatore = ControlChars.Tab

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""

        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"

        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        ' Cancelling the dialog returns before any file is created, with the bar still at 0.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NomeFileDestinazione = SaveFileDialog1.FileName
        Else
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' File.CreateText overwrites a file that already exists at the chosen path.
        Dim objWriter As IO.StreamWriter = IO.File.CreateText(NomeFileDestinazione)

        For Riga = 0 To Griglia.RowCount - 1
            j = ""
            StringaLocale = ""
            For Colonna = 0 To Griglia.ColumnCount - 1
                ' Only visible columns whose cells are not images are written. For example, the
                ' visible cells "  Rent ", a checked checkbox and "100,00" become "Rent", Tab,
                ' "1", Tab, "100,00" on one line, provided the cleaning routine leaves those
                ' values unchanged.
                If Griglia.Columns(Colonna).Visible = True And Griglia.Rows(Riga).Cells(Colonna).FormattedValueType.Name <> "Image" Then
                    If Griglia.Rows(Riga).Cells(Colonna).FormattedValueType.Name = "Boolean" Then
                        ' A checked cell formats as "True" and writes "1". Any other formatted
                        ' value, including unchecked, writes "0".
                        If Griglia.Rows(Riga).Cells(Colonna).FormattedValue = "True" Then
                            StringaLocale = "1"
                        Else
                            StringaLocale = "0"
                        End If
                    Else
                        StringaLocale = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(Riga).Cells(Colonna).FormattedValue))
                    End If
                    ' The separator goes between values, never before the first one written in a
                    ' line.
                    If j = "" Then
                        j = StringaLocale
                    Else
                        j = j & StringaSeparatore & StringaLocale
                    End If
                End If
            Next
            ' Each grid row produces exactly one line, which is blank if no column qualifies.
            objWriter.WriteLine(j)

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()
        Next
        objWriter.Close()

        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione movimenti di prima nota", False)
        End If

        Me.Cursor = Cursors.Default

        ' Errore is True only after the handler has run, and the handler has already shown the
        ' "with errors" message, so the plain success message is skipped.
        If Errore = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If
        ' The timer resets the bar later, so the full bar stays visible for a moment after the
        ' message closes.
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0
        Exit Sub

EsportaIn_errore:
        ' Error 57 is handled as a file in use: the cursor is restored and the method ends without
        ' resuming.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Any other error shows its message only the first time. Resume Next then continues at the
        ' statement after the failing one, so the export carries on with the remaining cells and
        ' rows.
        If Errore = False Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If
        Errore = True
        Resume Next
    End Sub
#End Region

#Region "Controlli"
    ''' <summary>
    ''' Exports the grid like the menu command, but with no demo check and no log entry. The
    ''' separator comes from the two delimiter options, and checkbox columns are left out rather
    ''' than written as 1 or 0.
    ''' </summary>
    Private Sub Esporta_Click(sender As System.Object, e As System.EventArgs) Handles Esporta.Click
        Dim Errore As Boolean

        On Error GoTo EsportaIn_errore

        Dim Riga As Integer
        Dim Colonna As Integer
        Dim StringaLocale As String
        Dim StringaSeparatore As String
        Dim j As String
        Dim NomeFileDestinazione As String

        StringaLocale = ""
        StringaSeparatore = ""

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Return
        End If

        ' If neither option is checked, the separator stays an empty string and values in a line
        ' are joined with nothing between them.
        If DelimitatorePuntoeVirgola.Checked = True Then
            StringaSeparatore = ";"
        End If

        ' This test runs after the semicolon test, so Tab wins if both options are checked.
        If DelimitatoreTab.Checked = True Then
            StringaSeparatore = ControlChars.Tab
        End If

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""

        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"

        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NomeFileDestinazione = SaveFileDialog1.FileName
        Else
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        Dim objWriter As IO.StreamWriter = IO.File.CreateText(NomeFileDestinazione)

        For Riga = 0 To Griglia.RowCount - 1
            j = ""
            StringaLocale = ""
            For Colonna = 0 To Griglia.ColumnCount - 1
                ' Hidden, image and Boolean columns are all excluded, so column positions in the
                ' file can differ from those written by the menu export.
                If Griglia.Columns(Colonna).Visible = True And Griglia.Rows(Riga).Cells(Colonna).FormattedValueType.Name <> "Image" And Griglia.Rows(Riga).Cells(Colonna).FormattedValueType.Name <> "Boolean" Then

                    StringaLocale = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(Riga).Cells(Colonna).FormattedValue))
                    If j = "" Then
                        j = StringaLocale
                    Else
                        j = j & StringaSeparatore & StringaLocale
                    End If
                End If
            Next
            objWriter.WriteLine(j)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()
        Next
        objWriter.Close()
        Me.Cursor = Cursors.Default

        If Errore = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0
        Exit Sub

EsportaIn_errore:
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Errore = False Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If
        Errore = True
        Resume Next
    End Sub

    ''' <summary>
    ''' The text is stored in the global g_TestoInformazioni before F_Informazioni opens. Errors
    ''' from the dialog are ignored.
    ''' </summary>
    Private Sub InformazioneEsportazione_Click(sender As System.Object, e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next

        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The timer is stopped and disabled on its first tick, so each export resets the bar exactly
    ''' once.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub
#End Region

#Region "Totali movimenti"

    ''' <summary>
    ''' The current text seeds g_DataSelezionata before the calendar opens. A non-empty value left
    ''' there afterwards replaces the box text, and the grid is refreshed either way.
    ''' </summary>
    Private Sub LabelDal_Click(sender As System.Object, e As System.EventArgs) Handles LabelDal.Click
        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If

        Call AggiornaGriglia()
        Dal.Focus()
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The placeholder label is hidden while the box has focus, and existing text is selected so
    ''' typing replaces it.
    ''' </summary>
    Private Sub Dal_GotFocus(sender As Object, e As System.EventArgs) Handles Dal.GotFocus
        LabelDal.Visible = False
        If Dal.Text <> "" Then
            Dal.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Placeholder visibility is decided from the text before conversion. The text is then
    ''' normalised by ConvertiInData and cleared if IsDateCris rejects it, so the box keeps only a
    ''' valid date or nothing.
    ''' </summary>
    Private Sub Dal_LostFocus(sender As Object, e As System.EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
        Dal.Text = ConvertiInData(Dal.Text)
        If IsDateCris(Dal.Text) = False Then
            Dal.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The placeholder shows only when the box is empty and unfocused, and GroupBox10 is visible
    ''' only while the text is a valid date.
    ''' </summary>
    Private Sub Dal_TextChanged(sender As Object, e As System.EventArgs) Handles Dal.TextChanged

        If Dal.Text = "" And Dal.Focused = False Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If

        If IsDateCris(Dal.Text) Then
            GroupBox10.Visible = True
        Else
            GroupBox10.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Works like the Dal calendar click, with the same g_DataSelezionata exchange and grid
    ''' refresh, but for Al.
    ''' </summary>
    Private Sub LabelAl_Click(sender As System.Object, e As System.EventArgs) Handles LabelAl.Click
        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If

        Call AggiornaGriglia()
        Al.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Al_GotFocus(sender As System.Object, e As System.EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then
            Al.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Like Dal on focus loss: the text is normalised by ConvertiInData and cleared unless it is a
    ''' valid date.
    ''' </summary>
    Private Sub Al_LostFocus(sender As System.Object, e As System.EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If

        Al.Text = ConvertiInData(Al.Text)

        If IsDateCris(Al.Text) = False Then
            Al.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The totals heading follows Al: a valid date shows "Totali al:" with that date, and anything
    ''' else shows "Totali" and clears the date label.
    ''' </summary>
    Private Sub Al_TextChanged(sender As Object, e As System.EventArgs) Handles Al.TextChanged

        If Al.Text = "" And Al.Focused = False Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If

        If IsDateCris(Al.Text) Then
            LabelDataAl.Text = Al.Text
            LabelTotaliGenerali.Text = "Totali al:"
        Else
            LabelDataAl.Text = ""
            LabelTotaliGenerali.Text = "Totali"
        End If
    End Sub

#Region "Descrizione"

    ''' <summary>
    ''' Clicking the placeholder hides it and moves focus into the search box beneath it.
    ''' </summary>
    Private Sub LabelDescrizione_Click(sender As Object, e As System.EventArgs) Handles LabelDescrizione.Click
        LabelDescrizione.Visible = False
        DescrizioneRic.Focus()
    End Sub

    Private Sub DescrizioneRic_GotFocus(sender As System.Object, e As System.EventArgs) Handles DescrizioneRic.GotFocus

        LabelDescrizione.Visible = False

        If DescrizioneRic.Text <> "" Then
            DescrizioneRic.SelectAll()
        End If
    End Sub

    Private Sub DescrizioneRic_LostFocus(sender As Object, e As System.EventArgs) Handles DescrizioneRic.LostFocus
        If DescrizioneRic.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    Private Sub DescrizioneRic_TextChanged(sender As Object, e As System.EventArgs) Handles DescrizioneRic.TextChanged
        ' The Focused test keeps the placeholder hidden while the user clears the box during
        ' typing. It reappears only once the box is empty and has lost focus.
        If DescrizioneRic.Text = "" And DescrizioneRic.Focused = False Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub
#End Region

#Region "Cliente/Fornitore"

    ''' <summary>
    ''' Customer/supplier search uses the same placeholder pattern as the description box.
    ''' </summary>
    Private Sub LabelSoggetto_Click(sender As Object, e As System.EventArgs) Handles LabelSoggetto.Click
        LabelSoggetto.Visible = False
        SoggettoRic.Focus()
    End Sub

    Private Sub SoggettoRic_GotFocus(sender As Object, e As System.EventArgs) Handles SoggettoRic.GotFocus
        LabelSoggetto.Visible = False

        If SoggettoRic.Text <> "" Then
            SoggettoRic.SelectAll()
        End If
    End Sub

    Private Sub SoggettoRic_LostFocus(sender As Object, e As System.EventArgs) Handles SoggettoRic.LostFocus

        If SoggettoRic.Text = "" Then
            LabelSoggetto.Visible = True
        Else
            LabelSoggetto.Visible = False
        End If
    End Sub

    Private Sub SoggettoRic_TextChanged(sender As Object, e As System.EventArgs) Handles SoggettoRic.TextChanged
        ' As for the description, the label returns only when SoggettoRic is empty and unfocused.
        If SoggettoRic.Text = "" And SoggettoRic.Focused = False Then
            LabelSoggetto.Visible = True
        Else
            LabelSoggetto.Visible = False
        End If
    End Sub
#End Region

#End Region

End Class
