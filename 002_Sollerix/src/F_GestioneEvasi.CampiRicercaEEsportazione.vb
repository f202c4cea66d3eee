' Manages the search fields and the text export of a form that shows shipped articles in the grid
' GrigliaEvasioneArticoli. Each free-text search box has a placeholder label that is visible only
' while the box is empty and unfocused, and clicking the label moves focus into the box. The date
' box is also normalized when the user leaves it. Five drop-down filters are filled with the
' distinct non-empty values of the matching columns of TabellaArticoli over the shared
' ConnessioneDB; they accept no typing and call Aggiorna when a value is picked or cleared with
' Backspace or Delete. Two export handlers write the visible, non-image grid cells to a
' user-chosen text file, one row per line, and drive ProgressBarMenu, which a timer later sets
' back to zero.
Partial Public Class F_GestioneEvasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the placeholder on entry and selects any existing text, so a new date replaces the old
    ''' one instead of being inserted into it.
    ''' </summary>
    Private Sub Al_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then
            Al.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The label state is set from the raw text before conversion. If the conversion below empties
    ''' the box, Al_TextChanged runs and decides the label again.
    ''' </summary>
    Private Sub Al_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
        ' ConvertiInData reshapes what was typed. If IsDateCris rejects the result, the box is
        ' emptied, so the filter never keeps an invalid date.
        Al.Text = ConvertiInData(Al.Text)
        If IsDateCris(Al.Text) = False Then
            Al.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Works as the backstop for text that is set or cleared from code. The label comes back only
    ''' when the box is both empty and unfocused, so clearing the box while typing in it does not
    ''' bring the label back.
    ''' </summary>
    Private Sub Al_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.TextChanged
        If Al.Text = "" And Al.Focused = False Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the placeholder hides it and puts focus in the code box. Every other search box in
    ''' this file repeats the same four-handler pattern of label click, entry, exit and text change.
    ''' </summary>
    Private Sub LabelCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    ''' <summary>
    ''' Same entry rule as the date box: the placeholder is hidden and existing text is selected so
    ''' it can be overwritten.
    ''' </summary>
    Private Sub CodiceAnagrafica_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodice.Visible = False
        If CodiceAnagrafica.Text <> "" Then
            CodiceAnagrafica.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the date box, the code is kept exactly as typed. Leaving the box only updates the
    ''' placeholder.
    ''' </summary>
    Private Sub CodiceAnagrafica_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        If CodiceAnagrafica.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub CodiceAnagrafica_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        If CodiceAnagrafica.Text = "" And CodiceAnagrafica.Focused = False Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pairing for the company name box: the label shows only while RagioneSociale
    ''' is empty and not focused.
    ''' </summary>
    Private Sub LabelRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then
            RagioneSociale.SelectAll()
        End If
    End Sub

    Private Sub RagioneSociale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    Private Sub RagioneSociale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And RagioneSociale.Focused = False Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pairing for the VAT number box. Its text is not checked or reformatted on
    ''' exit.
    ''' </summary>
    Private Sub LabelPartitaIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    Private Sub PartitaIva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.GotFocus
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then
            PartitaIva.SelectAll()
        End If
    End Sub

    Private Sub PartitaIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    Private Sub PartitaIva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.TextChanged
        If PartitaIva.Text = "" And PartitaIva.Focused = False Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the bar back to zero and stops itself inside the tick, so the reset happens once and
    ''' does not repeat on every interval.
    ''' </summary>
    Private Sub TimerProgressBar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBar.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBar.Stop()
        TimerProgressBar.Enabled = False
    End Sub

    ''' <summary>
    ''' Menu export, which runs only when g_Attivato is set. It always uses a tab delimiter, writes
    ''' the visible non-image cells row by row, and adds a log entry unless
    ''' g_DisabilitaLogOperazioni is set.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        ' Every runtime error jumps to gesterrori. Errore is a local Boolean that starts False and
        ' records whether an error has already been reported during this run.
        On Error GoTo gesterrori
        Dim Errore As Boolean
        Dim I As Integer
        Dim II As Integer
        Dim ArticoloEsporta As String
        Dim Percorso As String
        Dim Delimitatore As String
        Dim VarTemporanea As String

        ArticoloEsporta = ""
        Delimitatore = ""

        ' When g_Attivato is False the export stops here. The license window is closed first and
        ' then shown modally, before any file is created.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        ' An empty grid is rejected before the save dialog opens, so ProgressBarMenu.Maximum is
        ' never set to zero here.
        If GrigliaEvasioneArticoli.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Delimitatore = vbTab

        ' The bar counts rows: Maximum equals the row count and each written line adds one. With
        ' 40 rows, the bar is full after the 40th line.
        ProgressBarMenu.Maximum = GrigliaEvasioneArticoli.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' Cancelling the dialog leaves before the cursor or any file is touched, so there is
        ' nothing to restore.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Percorso = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        ' CreateText creates the file, or overwrites it if it already exists, and writes UTF-8
        ' text. The handler below reports error number 57 as a file in use.
        Dim FileNumber = System.IO.File.CreateText(Percorso)
        For I = 0 To GrigliaEvasioneArticoli.RowCount - 1
            ArticoloEsporta = ""
            VarTemporanea = ""
            ' Only visible columns are exported, taken in column index order rather than display
            ' order. Cells whose formatted type is Image are skipped completely and produce no
            ' empty field.
            For II = 0 To GrigliaEvasioneArticoli.ColumnCount - 1
                If GrigliaEvasioneArticoli.Columns.Item(II).Visible = True And GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValueType.Name <> "Image" Then

                    ' Check-box cells are written as 1 when their formatted value compares equal
                    ' to "True", and as 0 otherwise.
                    If GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValueType.Name = "Boolean" Then
                        If GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValue = "True" Then
                            VarTemporanea = "1"
                        Else
                            VarTemporanea = "0"
                        End If
                    Else
                        ' Every other cell is exported by its formatted, displayed text, trimmed
                        ' and then passed through PulisciStringaPerEsportazioniInTXT.
                        VarTemporanea = PulisciStringaPerEsportazioniInTXT(Trim(GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValue))
                    End If

                    ' Fields are joined with the delimiter between them, with no delimiter at the
                    ' start or end of the line.
                    If ArticoloEsporta = "" Then
                        ArticoloEsporta = VarTemporanea
                    Else
                        ArticoloEsporta = ArticoloEsporta & Delimitatore & VarTemporanea
                    End If
                End If
            Next

            ' Each grid row becomes exactly one output line. DoEvents lets the bar repaint and the
            ' form respond, because the loop runs on the UI thread.
            FileNumber.WriteLine(ArticoloEsporta)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()
        Next
        ' The file is closed before the log entry and the final message, so it is complete on disk
        ' when the user is told the export has ended.
        FileNumber.Close()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Esportazione evasione articoli", False)
        End If
        Me.Cursor = Cursors.Default
        ' The success message appears only if no error reached the handler. Otherwise the user has
        ' already seen the warning about errors.
        If Errore = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If
        ' The bar stays full until TimerProgressBarEsportazione ticks and sets it back to zero.
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
gesterrori:
        ' Error 57 is reported as a file in use and ends the export at once. This menu path also
        ' sets the bar back to zero.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            ProgressBarMenu.Value = 0
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            ' Any other error shows the warning only once, marks the run as failed, and resumes at
            ' the statement after the failing one. The remaining cells and rows are still written,
            ' and the final success message is suppressed.
            If Errore = False Then
                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            End If
            Errore = True
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Export from the form's own button. It uses the same cell and row rules as the menu export,
    ''' but has no activation check and writes no log entry. The user chooses the delimiter.
    ''' </summary>
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click
        On Error GoTo gesterrori
        Dim Errore As Boolean
        Dim I As Integer
        Dim II As Integer
        Dim ArticoloEsporta As String
        Dim Percorso As String
        Dim Delimitatore As String
        Dim VarTemporanea As String

        ArticoloEsporta = ""
        Delimitatore = ""

        If GrigliaEvasioneArticoli.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The tab option is checked last, so it wins if both options are set. If neither is
        ' checked, the delimiter stays empty and the fields of a row are written with nothing
        ' between them.
        If DelimitatorePuntoeVirgola.Checked = True Then
            Delimitatore = ";"
        End If
        If DelimitatoreTab.Checked = True Then
            Delimitatore = vbTab
        End If

        ProgressBarMenu.Maximum = GrigliaEvasioneArticoli.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Percorso = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        ' As in the menu export, an existing file at this path is overwritten without a further
        ' prompt.
        Dim FileNumber = System.IO.File.CreateText(Percorso)
        For I = 0 To GrigliaEvasioneArticoli.RowCount - 1
            ArticoloEsporta = ""
            VarTemporanea = ""
            For II = 0 To GrigliaEvasioneArticoli.ColumnCount - 1
                If GrigliaEvasioneArticoli.Columns.Item(II).Visible = True And GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValueType.Name <> "Image" Then

                    ' With the semicolon option, a row whose visible cells are a ticked check box
                    ' and an unticked one is written as "1;0".
                    If GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValueType.Name = "Boolean" Then
                        If GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValue = "True" Then
                            VarTemporanea = "1"
                        Else
                            VarTemporanea = "0"
                        End If
                    Else
                        VarTemporanea = PulisciStringaPerEsportazioniInTXT(Trim(GrigliaEvasioneArticoli.Rows(I).Cells(II).FormattedValue))
                    End If

                    If ArticoloEsporta = "" Then
                        ArticoloEsporta = VarTemporanea
                    Else
                        ArticoloEsporta = ArticoloEsporta & Delimitatore & VarTemporanea
                    End If
                End If
            Next

            ' One line per grid row. The bar advances by one and DoEvents keeps it repainting
            ' while the loop runs.
            FileNumber.WriteLine(ArticoloEsporta)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()
        Next
        FileNumber.Close()
        Me.Cursor = Cursors.Default
        If Errore = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If
        ' The bar is left full until TimerProgressBarEsportazione resets it.
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
gesterrori:
        ' Unlike the menu export, this path leaves ProgressBarMenu at its current value.
        ' TimerProgressBarEsportazione is not started, so the bar is not reset later either.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            ' Other errors warn once, set Errore and resume at the next statement, so the export
            ' goes on and the success message is skipped.
            If Errore = False Then
                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            End If
            Errore = True
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' The text is placed in the shared g_TestoInformazioni before the information form opens
    ''' modally. Errors in either step are ignored.
    ''' </summary>
    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets the bar that an export left full back to zero and stops itself, so it runs once per
    ''' completed export.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    ''' <summary>
    ''' Campo1 is a drop-down filter, but it uses the same placeholder pattern as the text boxes.
    ''' Since typing is blocked, it is empty only before a choice or after Backspace or Delete.
    ''' </summary>
    Private Sub LabelCampo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click
        LabelCampo1.Visible = False
        Campo1.Focus()
    End Sub

    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False
        If Campo1.Text <> "" Then
            Campo1.SelectAll()
        End If
    End Sub

    Private Sub Campo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    Private Sub Campo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged
        If Campo1.Text = "" And Campo1.Focused = False Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pattern for Campo2. The same holds for Campo3 through Campo5 below.
    ''' </summary>
    Private Sub LabelCampo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub

    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False
        If Campo2.Text <> "" Then
            Campo2.SelectAll()
        End If
    End Sub

    Private Sub Campo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.LostFocus
        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    Private Sub Campo2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged
        If Campo2.Text = "" And Campo2.Focused = False Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    Private Sub LabelCampo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub

    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False
        If Campo3.Text <> "" Then
            Campo3.SelectAll()
        End If
    End Sub

    Private Sub Campo3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.LostFocus
        If Campo3.Text = "" Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    Private Sub Campo3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged
        If Campo3.Text = "" And Campo3.Focused = False Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    Private Sub LabelCampo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub

    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False
        If Campo4.Text <> "" Then
            Campo4.SelectAll()
        End If
    End Sub

    Private Sub Campo4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.LostFocus
        If Campo4.Text = "" Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    Private Sub Campo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged
        If Campo4.Text = "" And Campo4.Focused = False Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    Private Sub LabelCampo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo5.Click
        LabelCampo5.Visible = False
        Campo5.Focus()
    End Sub

    Private Sub Campo5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.GotFocus
        LabelCampo5.Visible = False
        If Campo5.Text <> "" Then
            Campo5.SelectAll()
        End If
    End Sub

    Private Sub Campo5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.LostFocus
        If Campo5.Text = "" Then
            LabelCampo5.Visible = True
        Else
            LabelCampo5.Visible = False
        End If
    End Sub

    Private Sub Campo5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.TextChanged
        If Campo5.Text = "" And Campo5.Focused = False Then
            LabelCampo5.Visible = True
        Else
            LabelCampo5.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The article code box Codice is paired with the label LabelCodiceArticolo, so the names of
    ''' the box and its label differ here.
    ''' </summary>
    Private Sub LabelCodiceArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodiceArticolo.Click
        LabelCodiceArticolo.Visible = False
        Codice.Focus()
    End Sub

    Private Sub Codice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Codice.GotFocus
        LabelCodiceArticolo.Visible = False
        If Codice.Text <> "" Then
            Codice.SelectAll()
        End If
    End Sub

    Private Sub Codice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Codice.LostFocus
        If Codice.Text = "" Then
            LabelCodiceArticolo.Visible = True
        Else
            LabelCodiceArticolo.Visible = False
        End If
    End Sub

    Private Sub Codice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Codice.TextChanged
        If Codice.Text = "" And Codice.Focused = False Then
            LabelCodiceArticolo.Visible = True
        Else
            LabelCodiceArticolo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pattern for the article description box.
    ''' </summary>
    Private Sub LabelDescrizione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDescrizione.Click
        LabelDescrizione.Visible = False
        Descrizione.Focus()
    End Sub

    Private Sub Descrizione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Descrizione.GotFocus
        LabelDescrizione.Visible = False
        If Descrizione.Text <> "" Then
            Descrizione.SelectAll()
        End If
    End Sub

    Private Sub Descrizione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Descrizione.LostFocus
        If Descrizione.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    Private Sub Descrizione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Descrizione.TextChanged
        If Descrizione.Text = "" And Descrizione.Focused = False Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the Campo1 drop-down list from the database while keeping the value currently
    ''' shown.
    ''' </summary>
    Sub CaricaCampo1()
        ' On any error, a failing query or connection leaves the list empty or partly filled,
        ' and no message is shown.
        On Error GoTo FineCaricamento
        Dim CmdOleDb As New OleDb.OleDbCommand
        Dim LettoreDB As OleDb.OleDbDataReader
        Dim VariabileTemporanea As String

        ' The current text is saved, then the box and its list are emptied, then the text is
        ' written back. Reloading the list therefore keeps the active filter value.
        VariabileTemporanea = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = VariabileTemporanea

        ' GROUP BY on a single column returns each distinct non-empty value once, sorted. The
        ' query text is also left in the global g_Comando.
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "
        CmdOleDb.CommandText = g_Comando
        ' ConnessioneDB is shared and must already be open. If ExecuteReader fails, control goes
        ' to FineCaricamento with the list left empty.
        CmdOleDb.Connection = ConnessioneDB
        LettoreDB = CmdOleDb.ExecuteReader

        If LettoreDB.HasRows Then
            Do While LettoreDB.Read = True
                Campo1.Items.Add(LettoreDB.Item("Campo1"))
            Loop
        End If
' Reached both after a normal load and after an error. The reader is closed only if ExecuteReader
' returned one, so it does not stay open on the shared connection.
FineCaricamento:
        If LettoreDB IsNot Nothing Then LettoreDB.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same reload as CaricaCampo1, applied to the Campo2 column and box. CaricaCampo3 to
    ''' CaricaCampo5 follow with their own columns.
    ''' </summary>
    Sub CaricaCampo2()
        On Error GoTo FineCaricamento
        Dim CmdOleDb As New OleDb.OleDbCommand
        Dim LettoreDB As OleDb.OleDbDataReader
        Dim VariabileTemporanea As String

        VariabileTemporanea = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = VariabileTemporanea

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "
        CmdOleDb.CommandText = g_Comando
        CmdOleDb.Connection = ConnessioneDB
        LettoreDB = CmdOleDb.ExecuteReader

        If LettoreDB.HasRows Then
            Do While LettoreDB.Read = True
                Campo2.Items.Add(LettoreDB.Item("Campo2"))
            Loop
        End If
FineCaricamento:
        If LettoreDB IsNot Nothing Then LettoreDB.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reloads Campo3 from the distinct non-empty Campo3 values and keeps its current text.
    ''' </summary>
    Sub CaricaCampo3()
        On Error GoTo FineCaricamento
        Dim CmdOleDb As New OleDb.OleDbCommand
        Dim LettoreDB As OleDb.OleDbDataReader
        Dim VariabileTemporanea As String

        VariabileTemporanea = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = VariabileTemporanea

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "
        CmdOleDb.CommandText = g_Comando
        CmdOleDb.Connection = ConnessioneDB
        LettoreDB = CmdOleDb.ExecuteReader

        If LettoreDB.HasRows Then
            Do While LettoreDB.Read = True
                Campo3.Items.Add(LettoreDB.Item("Campo3"))
            Loop
        End If
FineCaricamento:
        If LettoreDB IsNot Nothing Then LettoreDB.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reloads Campo4 the same way.
    ''' </summary>
    Sub CaricaCampo4()
        On Error GoTo FineCaricamento
        Dim CmdOleDb As New OleDb.OleDbCommand
        Dim LettoreDB As OleDb.OleDbDataReader
        Dim VariabileTemporanea As String

        VariabileTemporanea = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = VariabileTemporanea

        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        CmdOleDb.CommandText = g_Comando
        CmdOleDb.Connection = ConnessioneDB
        LettoreDB = CmdOleDb.ExecuteReader

        If LettoreDB.HasRows Then
            Do While LettoreDB.Read = True
                Campo4.Items.Add(LettoreDB.Item("Campo4"))
            Loop
        End If
FineCaricamento:
        If LettoreDB IsNot Nothing Then LettoreDB.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reloads Campo5 the same way.
    ''' </summary>
    Sub CaricaCampo5()
        On Error GoTo FineCaricamento
        Dim CmdOleDb As New OleDb.OleDbCommand
        Dim LettoreDB As OleDb.OleDbDataReader
        Dim VariabileTemporanea As String

        VariabileTemporanea = Campo5.Text
        Campo5.Text = ""
        Campo5.Items.Clear()
        Campo5.Text = VariabileTemporanea

        g_Comando = "Select Campo5 FROM TabellaArticoli WHERE Campo5 <> '' group by Campo5 order by Campo5 "
        CmdOleDb.CommandText = g_Comando
        CmdOleDb.Connection = ConnessioneDB
        LettoreDB = CmdOleDb.ExecuteReader

        If LettoreDB.HasRows Then
            Do While LettoreDB.Read = True
                Campo5.Items.Add(LettoreDB.Item("Campo5"))
            Loop
        End If
FineCaricamento:
        If LettoreDB IsNot Nothing Then LettoreDB.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Picking a value in any of the five drop-downs runs Aggiorna immediately, so these filters
    ''' need no separate search step.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        Aggiorna()
    End Sub

    Private Sub Campo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        Aggiorna()
    End Sub

    Private Sub Campo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        Aggiorna()
    End Sub

    Private Sub Campo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        Aggiorna()
    End Sub

    Private Sub Campo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo5.SelectedIndexChanged
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Blocks typing. Backspace or Delete clears the filter and runs Aggiorna again, and every
    ''' other key is marked handled.
    ''' </summary>
    Private Sub Campo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' KeyPress is suppressed as well, so characters are never inserted into the text. Values can
    ''' only come from the list.
    ''' </summary>
    Private Sub Campo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same key rule for Campo2: only Backspace or Delete has an effect, and it clears the filter
    ''' before Aggiorna runs.
    ''' </summary>
    Private Sub Campo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2.KeyPress
        e.Handled = True
    End Sub

    Private Sub Campo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3.KeyPress
        e.Handled = True
    End Sub

    Private Sub Campo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4.KeyPress
        e.Handled = True
    End Sub

    Private Sub Campo5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo5.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo5.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo5.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The text search boxes have no handler in this file that refreshes on each keystroke, so
    ''' Aggiorna runs for them only here or after a reset.
    ''' </summary>
    Private Sub Cerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cerca.Click
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Both article filters are cleared before one single Aggiorna call. Their TextChanged handlers
    ''' bring the placeholders back if the boxes are not focused.
    ''' </summary>
    Private Sub ResetArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetArticolo.Click
        Codice.Text = ""
        Descrizione.Text = ""
        Aggiorna()
    End Sub

    Private Sub Stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stampa.Click

        ' There is no error handling in this method, so the connection must be closed on entry:
        ' OleDbConnection.Open throws if the connection is already open.
        ConnessioneDBLSollerix.Open()

        ' The report name is kept in a shared global and is set before PreparaStampa runs.
        g_ReportStampa = "StampaEvasioneArticoli"

        ' The wait cursor is not restored anywhere in this method.
        Me.Cursor = Cursors.WaitCursor

        PreparaStampa()

        ' TimerStampa is started only after PreparaStampa has returned.
        TimerStampa.Start()
    End Sub

End Class
