' Event handlers for the maturity-schedule form: filter controls, grid selection, export to
' delimited text, printing and payment shortcuts. Filter changes write dates or codes into hidden
' companion controls and then call AggiornaGriglia to reload Griglia. The grid's selected row
' drives Indice, whose text chooses between insert and edit mode for the InserisciScadenza button.
' The two export handlers walk every grid row and cell, writing one line per row through a
' StreamWriter. The progress bar they fill is cleared later by TimerProgressBarEsportazione.
Imports System.Math
Imports Newtonsoft.Json
Imports System.Web
Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Drawing.Imaging

Partial Public Class F_Scadenzario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the month name plus year into a Dal/Al date range in dd/MM/yyyy text, then reloads the
    ''' grid. For example, "Aprile" with Anno 2023 gives 01/04/2023 to 30/04/2023. February's last
    ''' day comes from GiorniMese rather than a fixed number. Nothing happens while Anno is empty.
    ''' </summary>
    Private Sub Mese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mese.SelectedIndexChanged
        If Anno.Text = "" Then Exit Sub
        Select Case Mese.Text
            Case "Gennaio"
                Dal.Text = "01/01/" & Anno.Text
                Al.Text = "31/01/" & Anno.Text
            Case "Febbraio"
                Dal.Text = "01/02/" & Anno.Text
                Al.Text = GiorniMese(2, Anno.Text) & "/02/" & Anno.Text
            Case "Marzo"
                Dal.Text = "01/03/" & Anno.Text
                Al.Text = "31/03/" & Anno.Text
            Case "Aprile"
                Dal.Text = "01/04/" & Anno.Text
                Al.Text = "30/04/" & Anno.Text
            Case "Maggio"
                Dal.Text = "01/05/" & Anno.Text
                Al.Text = "31/05/" & Anno.Text
            Case "Giugno"
                Dal.Text = "01/06/" & Anno.Text
                Al.Text = "30/06/" & Anno.Text
            Case "Luglio"
                Dal.Text = "01/07/" & Anno.Text
                Al.Text = "31/07/" & Anno.Text
            Case "Agosto"
                Dal.Text = "01/08/" & Anno.Text
                Al.Text = "31/08/" & Anno.Text
            Case "Settembre"
                Dal.Text = "01/09/" & Anno.Text
                Al.Text = "30/09/" & Anno.Text
            Case "Ottobre"
                Dal.Text = "01/10/" & Anno.Text
                Al.Text = "31/10/" & Anno.Text
            Case "Novembre"
                Dal.Text = "01/11/" & Anno.Text
                Al.Text = "30/11/" & Anno.Text
            Case "Dicembre"
                Dal.Text = "01/12/" & Anno.Text
                Al.Text = "31/12/" & Anno.Text
            ' An empty month with a year selects the whole year, 01/01 to 31/12.
            Case ""
                If Anno.Text <> "" Then
                    Dal.Text = "01/01/" & Anno.Text
                    Al.Text = "31/12/" & Anno.Text
                Else
                    Dal.Text = ""
                    Al.Text = ""
                End If
        End Select
        AggiornaGriglia()
    End Sub
    ''' <summary>
    ''' Switches InserisciScadenza between "Nuova" and "Modifica", using the index of the selected
    ''' maturity held in Indice. A nonzero index also selects its grid row and fills the info panel
    ''' from the current row. Setting Indice.Text anywhere, as Griglia_SelectionChanged does, runs
    ''' this handler.
    ''' </summary>
    Private Sub Indice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indice.TextChanged
        If SelezioneEffettuata() Then
            'Sto inserendo una nuova scadenza
            InserisciScadenza.Text = "Nuova"
            InserisciScadenza.Image = ImmagineInserisciScadenza.Image
        Else
            If Val(Indice.Text) = 0 Then
                'E' in inserimento dati nuova scadenza
                InserisciScadenza.Text = "Nuova"
                InserisciScadenza.Image = ImmagineInserisciScadenza.Image
            Else
                'Sto modificando i dati di una scadenza gestita
                InserisciScadenza.Text = "Modifica"
                InserisciScadenza.Image = ImmagineModificaScadenza.Image
                ' The row is found by matching column 0 against the index. If there is no match,
                ' TrovaRowSelezionata returns 0, so the first row gets selected.
                Griglia.Rows(TrovaRowSelezionata(Val(Indice.Text))).Selected = True
            End If
            If Val(Indice.Text) <> 0 Then
                CompilaInfoScadenza(Griglia.CurrentRow.Index)
            Else
                InfoScadenzaSelezionata.Text = ""
                InfoScadenzaNessunaSelezione.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans the grid linearly for the row whose column 0 formatted value equals IndiceTMP and
    ''' returns its position, or 0 when none matches or the grid is empty. On Error Resume Next
    ''' swallows comparison errors from cells that cannot be compared with a number.
    ''' </summary>
    Public Function TrovaRowSelezionata(ByVal IndiceTMP As Integer) As Integer
        'Funzione utilizzare spesso nella F_Scadenzario
        On Error Resume Next
        TrovaRowSelezionata = 0
        For RigaSelezionata = 0 To Griglia.RowCount - 1
            If Griglia.Rows(RigaSelezionata).Cells(0).FormattedValue = IndiceTMP Then
                TrovaRowSelezionata = RigaSelezionata
                Exit For
            End If
        Next
        On Error GoTo 0
    End Function

    Private Sub Anagrafica_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Anagrafica.KeyUp
        ' Backspace or Delete clears the whole customer filter and its hidden index and
        ' code, then reloads the grid.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            IndiceAnagrafica.Text = ""
            CodiceAnagrafica.Text = ""
            Anagrafica.Text = ""
            AggiornaGriglia()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the hidden IndiceAnagrafica and CodiceAnagrafica lists in step with the visible
    ''' customer list by position. This works only if all three lists were filled in the same order.
    ''' Unlike the other filters, this handler does not reload the grid itself.
    ''' </summary>
    Private Sub Anagrafica_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anagrafica.SelectedIndexChanged
        IndiceAnagrafica.Text = IndiceAnagrafica.Items.Item(Anagrafica.SelectedIndex)
        CodiceAnagrafica.Text = CodiceAnagrafica.Items.Item(Anagrafica.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Returns the total already paid against one maturity, summing its rows in
    ''' TabellaPagamentiScadenza over the shared ConnessioneDB, which must already be open. SUM
    ''' yields NULL when there are no payments, and that case, like an empty reader, returns 0. For
    ''' example, payments of 100 and 50.5 give 150.5. The reader is closed before returning so the
    ''' connection can be reused.
    ''' </summary>
    Public Function TotaleImportoPagatoScadenza(ByVal IndiceTMP As Long) As Double
        Dim MioComando As New OleDb.OleDbCommand
        Dim StringaSql As String

        StringaSql = "Select sum(ImportoPagamento) as SommaDiImportoPagamento from TabellaPagamentiScadenza where IndiceAssociatoScadenza = " & IndiceTMP & ""
        MioComando.CommandText = StringaSql
        MioComando.Connection = ConnessioneDB
        With MioComando.ExecuteReader
            If .HasRows Then
                .Read()
                If Not IsDBNull(.Item("SommaDiImportoPagamento")) Then
                    TotaleImportoPagatoScadenza = .Item("SommaDiImportoPagamento")
                Else
                    TotaleImportoPagatoScadenza = 0
                End If
            Else
                TotaleImportoPagatoScadenza = 0
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' The hidden CodicePagamento list mirrors Pagamento by position, so the grid query can read
    ''' the matching code before the reload.
    ''' </summary>
    Private Sub Pagamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pagamento.SelectedIndexChanged
        CodicePagamento.SelectedIndex = Pagamento.SelectedIndex
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Same position-mirroring as Pagamento, for the bank code.
    ''' </summary>
    Private Sub Banca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Banca.SelectedIndexChanged
        CodiceBanca.SelectedIndex = Banca.SelectedIndex
        AggiornaGriglia()
    End Sub


    ''' <summary>
    ''' Ticks the checkbox in column 15 of every row. It then enables the bulk delete and settle
    ''' buttons and disables single insert, since a multiple selection is active.
    ''' </summary>
    Private Sub SelezionaTutte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaTutte.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        For RigaSelezionata = 0 To Griglia.RowCount - 1
            Griglia.Rows(RigaSelezionata).Cells(15).Value = True
        Next
        Me.Cursor = Cursors.Default
        CancellazioneMultipla.Enabled = True
        InserisciScadenza.Enabled = False
        SaldaScadenze.Enabled = True
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reverse of SelezionaTutte_Click: clears column 15 on every row and restores the
    ''' single-maturity button state.
    ''' </summary>
    Private Sub DeselezionaTutte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselezionaTutte.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        For RigaSelezionata = 0 To Griglia.RowCount - 1
            Griglia.Rows(RigaSelezionata).Cells(15).Value = False
        Next
        Me.Cursor = Cursors.Default
        CancellazioneMultipla.Enabled = False
        InserisciScadenza.Enabled = True
        SaldaScadenze.Enabled = False
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' The report name and the current grid query go into globals before the preview form is shown,
    ''' because F_AnteprimaDiStampa reads them from there.
    ''' </summary>
    Private Sub Stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stampa.Click
        g_ReportStampa = "StampaScadenzario"
        g_QuerySelezioneReport = QuerySelezioneGenerale
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Swallows every key so the control cannot be typed into. Neither this nor the KeyPress
    ''' handler has a Handles clause, so they take effect only once attached with AddHandler.
    ''' </summary>
    Private Sub StatoDaImpostare_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        e.Handled = True
    End Sub

    Private Sub StatoDaImpostare_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' When a row is selected, reuses the grid click handler to load it. Otherwise it empties
    ''' Indice, which through Indice_TextChanged puts the form back into insert mode.
    ''' </summary>
    Private Sub Griglia_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged
        If Griglia.SelectedRows.Count > 0 Then
            Griglia_Click("", AcceptButton)
        Else
            Indice.Text = ""
            Griglia.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' Sets the range to the whole current month. Month and day are not zero-padded, so in March of
    ''' 2024 Dal becomes "01/3/2024". ConvertiInData and IsDateCris are not applied here.
    ''' </summary>
    Private Sub MeseCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeseCorrente.Click
        Dal.Text = "01/" & Now.Month & "/" & Now.Year
        Al.Text = GiorniMese(Now.Month, Now.Year) & "/" & Now.Month & "/" & Now.Year
        Mese.Text = ConvertiMeseInStringa(Now.Month)
        Anno.Text = Now.Year
        AggiornaGriglia()
    End Sub
    ''' <summary>
    ''' Menu export that requires an activated licence and always uses tab as the delimiter. For one
    ''' fixed configured value of g_PartitaIvaInseritaInConfigurazioni, it also writes columns 19
    ''' and 20 even when they are hidden. Boolean cells are written as 1 or 0, image cells are
    ''' skipped, and text cells are trimmed and passed through PulisciStringaPerEsportazioniInTXT.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        Dim Indice, Indice1 As Integer
        Dim StringaTMP1 As String
        Dim StringaTMP2 As String
        Dim PercorsoFileDaSalvare As String
        Dim StringaInserimento As String = ""
        Dim AvvisoPerTerziMostrato As Boolean
        StringaTMP2 = ""
        On Error GoTo GestioneErrori
        ' In demo mode, shows the licence form modally and stops. Closing it first makes sure a
        ' fresh dialog is shown.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        StringaTMP2 = vbTab

        ' The progress bar's maximum equals the row count, so each written row advances it by
        ' exactly one.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            PercorsoFileDaSalvare = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim objWriter As New System.IO.StreamWriter(PercorsoFileDaSalvare)
        For Indice = 0 To Griglia.RowCount - 1
            StringaInserimento = ""
            StringaTMP1 = ""
            If g_PartitaIvaInseritaInConfigurazioni = "01234567890" Then
                'Gestione esportazione per terzi
                For Indice1 = 0 To Griglia.ColumnCount - 1
                    ' Includes a column if it is visible or is column 19 or 20, as long as it is
                    ' not an image cell.
                    If (Griglia.Columns(Indice1).Visible = True Or Indice1 = 19 Or Indice1 = 20) And Griglia.Rows(Indice).Cells(Indice1).FormattedValueType.Name <> "Image" Then
                        If Griglia.Rows(Indice).Cells(Indice1).FormattedValueType.Name = "Boolean" Then
                            If Griglia.Rows(Indice).Cells(Indice1).FormattedValue = "True" Then
                                StringaTMP1 = "1"
                            Else
                                StringaTMP1 = "0"
                            End If
                        Else
                            StringaTMP1 = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(Indice).Cells(Indice1).FormattedValue))
                        End If
                        ' The first value opens the line and later values are preceded by the
                        ' delimiter. For example, cells "A", True and "B" become A, tab, 1, tab,
                        ' B.
                        If StringaInserimento = "" Then
                            StringaInserimento = StringaTMP1
                        Else
                            StringaInserimento = StringaInserimento & StringaTMP2 & StringaTMP1
                        End If
                    End If
                Next
            Else
                For Indice1 = 0 To Griglia.ColumnCount - 1
                    If Griglia.Columns(Indice1).Visible = True And Griglia.Rows(Indice).Cells(Indice1).FormattedValueType.Name <> "Image" Then
                        If Griglia.Rows(Indice).Cells(Indice1).FormattedValueType.Name = "Boolean" Then
                            If Griglia.Rows(Indice).Cells(Indice1).FormattedValue = "True" Then
                                StringaTMP1 = "1"
                            Else
                                StringaTMP1 = "0"
                            End If
                        Else
                            StringaTMP1 = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(Indice).Cells(Indice1).FormattedValue))
                        End If
                        If StringaInserimento = "" Then
                            StringaInserimento = StringaTMP1
                        Else
                            StringaInserimento = StringaInserimento & StringaTMP2 & StringaTMP1
                        End If
                    End If
                Next


            End If
            objWriter.WriteLine(StringaInserimento)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint during long exports.
            Application.DoEvents()
        Next
        objWriter.Close()
        Me.Cursor = Cursors.Default
        If AvvisoPerTerziMostrato = False Then MsgBox("Esportazione completata!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        ' Starting the timer leaves the full bar visible until the next tick resets it.
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
GestioneErrori:
        ' Error 57 is reported as a file in use and ends the export. Any other error shows the
        ' "completed with errors" message only once, through the AvvisoPerTerziMostrato flag, and
        ' Resume Next continues with the next statement. The final success message is then
        ' suppressed.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            If AvvisoPerTerziMostrato = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            AvvisoPerTerziMostrato = True
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Export button: writes only visible columns, skipping both image and Boolean cells, with the
    ''' delimiter chosen by the option buttons. If both are checked, tab wins because it is tested
    ''' last. If neither is checked, values are written with no separator.
    ''' </summary>
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click
        Dim Indice, Indice1 As Integer
        Dim StringaTMP1 As String
        Dim StringaTMP2 As String
        Dim PercorsoFileDaSalvare As String
        Dim StringaInserimento As String = ""
        Dim AvvisoPerTerziMostrato As Boolean
        StringaTMP2 = ""
        On Error GoTo GestioneErrori
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If DelimitatorePuntoeVirgola.Checked = True Then
            StringaTMP2 = ";"
        End If
        If DelimitatoreTab.Checked = True Then
            StringaTMP2 = vbTab
        End If
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            PercorsoFileDaSalvare = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim objWriter As New System.IO.StreamWriter(PercorsoFileDaSalvare)
        For Indice = 0 To Griglia.RowCount - 1
            StringaInserimento = ""
            StringaTMP1 = ""
            For Indice1 = 0 To Griglia.ColumnCount - 1
                ' Boolean checkbox columns, such as the column 15 selection tick, are excluded
                ' here, unlike in the menu export.
                If Griglia.Columns(Indice1).Visible = True And Griglia.Rows(Indice).Cells(Indice1).FormattedValueType.Name <> "Image" And Griglia.Rows(Indice).Cells(Indice1).FormattedValueType.Name <> "Boolean" Then
                    StringaTMP1 = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(Indice).Cells(Indice1).FormattedValue))

                    If StringaInserimento = "" Then
                        StringaInserimento = StringaTMP1
                    Else
                        StringaInserimento = StringaInserimento & StringaTMP2 & StringaTMP1

                    End If
                End If
            Next
            objWriter.WriteLine(StringaInserimento)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()
        Next
        objWriter.Close()
        Me.Cursor = Cursors.Default
        If AvvisoPerTerziMostrato = False Then MsgBox("Esportazione completata!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
GestioneErrori:
        ' Same error handling as the menu export: error 57 ends the export, and other errors show
        ' a warning once and resume.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            If AvvisoPerTerziMostrato = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            AvvisoPerTerziMostrato = True
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Passes the help text through g_TestoInformazioni, which F_Informazioni reads when shown
    ''' modally.
    ''' </summary>
    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fires once after an export to empty the progress bar, then stops itself.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirrors the agent into the hidden CodiceAgente list by position. It shows the agent's
    ''' commission percentage in brackets, for example "(5 %)", or clears the label when no code is
    ''' selected.
    ''' </summary>
    Private Sub Agente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Agente.SelectedIndexChanged
        CodiceAgente.SelectedIndex = Agente.SelectedIndex
        If CodiceAgente.Text <> "" Then PercentualeProvvigioneAgente.Text = "(" & TrovaPercentualeAgente(CodiceAgente.Text) & " %)" Else PercentualeProvvigioneAgente.Text = ""
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Opens the multi-payment form non-modally. The AggiornareGriglia flag and the first visible
    ''' row index in g_PrimaRigaVisualizzata are left for the Activated handler, which runs again
    ''' when that form closes.
    ''' </summary>
    Private Sub PagaScadenzeClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagaScadenzeClienteToolStripMenuItem.Click
        On Error Resume Next
        AggiornareGriglia = True
        g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
        F_SaldaPiuScadenze.Show()
        AddHandler F_SaldaPiuScadenze.FormClosed, AddressOf F_Scadenzario_Activated ' Mono raises no Activated when it closes
        F_SaldaPiuScadenze.WindowState = FormWindowState.Normal
        F_SaldaPiuScadenze.ResetCampiAnagrafica.Focus()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Round-trips the date through g_DataSelezionata: the calendar starts from the current Dal
    ''' value, and an empty result leaves Dal unchanged. The grid is reloaded either way.
    ''' </summary>
    Private Sub LabelDal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDal.Click
        On Error Resume Next
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        AggiornaGriglia()
        Dal.Focus()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' LabelDal works as a placeholder over the empty field, so it is hidden while the field has
    ''' focus.
    ''' </summary>
    Private Sub Dal_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.GotFocus
        LabelDal.Visible = False
        If Dal.Text <> "" Then Dal.SelectAll()
    End Sub
    ''' <summary>
    ''' On leaving the field, the text is normalised by ConvertiInData and cleared if IsDateCris
    ''' rejects it. This keeps Dal either empty or a date accepted by IsDateCris.
    ''' </summary>
    Private Sub Dal_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then LabelDal.Visible = True Else LabelDal.Visible = False
        Dal.Text = ConvertiInData(Dal.Text)
        If Not IsDateCris(Dal.Text) Then Dal.Text = ""
    End Sub
    ''' <summary>
    ''' Shows the placeholder only when the field is empty and not focused, so programmatic clears
    ''' also bring it back.
    ''' </summary>
    Private Sub Dal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.TextChanged
        If Dal.Text = "" And Not (Dal.Focused) Then LabelDal.Visible = True Else LabelDal.Visible = False
    End Sub
    ''' <summary>
    ''' Same calendar round-trip as LabelDal_Click, for the end date.
    ''' </summary>
    Private Sub LabelAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAl.Click
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        AggiornaGriglia()
        Al.Focus()
        On Error GoTo 0
    End Sub
    Private Sub Al_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then Al.SelectAll()
    End Sub
    ''' <summary>
    ''' Same normalise-or-clear rule as Dal_LostFocus, for the end date.
    ''' </summary>
    Private Sub Al_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then LabelAl.Visible = True Else LabelAl.Visible = False
        Al.Text = ConvertiInData(Al.Text)
        If Not IsDateCris(Al.Text) Then Al.Text = ""
    End Sub
    Private Sub Al_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.TextChanged
        If Al.Text = "" And Not Al.Focused Then LabelAl.Visible = True Else LabelAl.Visible = False
    End Sub

    ''' <summary>
    ''' Clicking the placeholder label moves focus into the customer box underneath it.
    ''' </summary>
    Private Sub LabelRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        Anagrafica.Focus()
    End Sub
    Private Sub Anagrafica_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anagrafica.GotFocus
        LabelRagioneSociale.Visible = False
        If Anagrafica.Text <> "" Then Anagrafica.SelectAll()
    End Sub
    Private Sub Anagrafica_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anagrafica.LostFocus
        If Anagrafica.Text = "" Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
    End Sub
    ''' <summary>
    ''' Clearing the customer text, by typing or through Anagrafica_KeyUp, also reloads the grid. A
    ''' non-empty text waits for a list selection instead.
    ''' </summary>
    Private Sub Anagrafica_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anagrafica.TextChanged
        If Anagrafica.Text = "" And Not (Anagrafica.Focused) Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
        If Anagrafica.Text = "" Then
            AggiornaGriglia()
        End If
    End Sub


End Class
