' Drives the list form for repair and intervention records: it fills the filter combos, keeps a
' hidden index field in step with the grid selection, and rebuilds the grid whenever a filter
' changes. Customer lookup runs through two parallel combos, RagioneSociale for names and
' IndiceAnagrafica for indices, which must stay aligned item by item. Printing writes the visible
' grid into TabellaStampa as fixed-width text lines before the preview form is shown. Export
' writes the same visible cells to a tab-separated text file. Every query runs on the shared
' ConnessioneDB, with its text passed through g_Comando.
Imports System.Data.OleDb

Partial Public Class F_ElencoInterventiRiparazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the Stato list from TabellaDatiCombo and keeps whatever text the user had typed or
    ''' chosen. The reference key depends on CodiceSchedaAssistenza: with "INT" it is
    ''' "F_SchedaAssistenza_Stati_INT", and with "RIP" it is
    ''' "F_SchedaAssistenza_StatiAvanzamento_RIP". Any runtime error is ignored, so a failed query
    ''' leaves the list with just the blank entry.
    ''' </summary>
    Public Sub CaricaStati()
        On Error Resume Next

        Dim ComandoTemporaneo As New OleDbCommand
        Dim RecordsetTemporaneo As OleDbDataReader

        Dim VecchioValore As String

        ' The old text is saved first because clearing Items and Text would otherwise lose the
        ' current filter value, and it is written back at the end.
        VecchioValore = Me.Stato.Text
        Me.Stato.Text = ""
        Me.Stato.Items.Clear()
        ' The leading blank item lets the user pick "no state" as a filter value.
        Me.Stato.Items.Add("")

        If Me.CodiceSchedaAssistenza.Text = "INT" Then
            g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = ? ORDER BY NumeroRiga"
            ComandoTemporaneo.Parameters.AddWithValue("@RiferimentoCombo", "F_SchedaAssistenza_Stati_" & Me.CodiceSchedaAssistenza.Text)
        Else
            g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = ? ORDER BY NumeroRiga"
            ComandoTemporaneo.Parameters.AddWithValue("@RiferimentoCombo", "F_SchedaAssistenza_StatiAvanzamento_" & Me.CodiceSchedaAssistenza.Text)
        End If
        ComandoTemporaneo.CommandText = g_Comando
        ComandoTemporaneo.Connection = ConnessioneDB
        RecordsetTemporaneo = ComandoTemporaneo.ExecuteReader

        If RecordsetTemporaneo.HasRows = True Then
            While RecordsetTemporaneo.Read
                ' Rows with an empty Descrizione are skipped, so blank lines in the table never
                ' become selectable states.
                If RecordsetTemporaneo("Descrizione") <> "" Then
                    Me.Stato.Items.Add(RecordsetTemporaneo("Descrizione"))
                End If
            End While
        End If
        RecordsetTemporaneo.Close()

        If Me.CodiceSchedaAssistenza.Text = "RIP" Then
            ' A count of 1 means only the blank item is present, so no rows were found; the five
            ' fixed states are then used as a fallback for "RIP" only.
            If Me.Stato.Items.Count = 1 Then
                'Stati inseriti a mano
                Me.Stato.Items.Add("Accettato")
                Me.Stato.Items.Add("Preso in carico")
                Me.Stato.Items.Add("In riparazione")
                Me.Stato.Items.Add("Riparato")
                Me.Stato.Items.Add("Riconsegnato")
            End If
        End If

        Me.Stato.Text = VecchioValore

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills Incaricato from the fixed reference 'F_SchedaAssistenza_Incaricati' in table order
    ''' (NumeroRiga), with a blank first item, and puts back the previous text afterwards.
    ''' </summary>
    Public Sub CaricaComboIncaricati()
        ' A failed query or read jumps to ErroreCaricamento, which closes the reader, puts the
        ' choice back and reports the error.
        On Error GoTo ErroreCaricamento

        Dim ComandoTemporaneo As New OleDbCommand
        Dim RecordsetTemporaneo As OleDbDataReader

        Dim VecchioValore As String
        VecchioValore = Me.Incaricato.Text
        Me.Incaricato.Text = ""
        Me.Incaricato.Items.Clear()
        Me.Incaricato.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'F_SchedaAssistenza_Incaricati' ORDER BY NumeroRiga"
        ComandoTemporaneo.CommandText = g_Comando
        ComandoTemporaneo.Connection = ConnessioneDB
        RecordsetTemporaneo = ComandoTemporaneo.ExecuteReader

        If RecordsetTemporaneo.HasRows = True Then
            While RecordsetTemporaneo.Read
                If RecordsetTemporaneo("Descrizione") <> "" Then
                    Me.Incaricato.Items.Add(RecordsetTemporaneo("Descrizione"))
                End If
            End While
        End If
        RecordsetTemporaneo.Close()

        Me.Incaricato.Text = VecchioValore

        On Error GoTo 0
        Exit Sub
ErroreCaricamento:
        If RecordsetTemporaneo IsNot Nothing AndAlso Not RecordsetTemporaneo.IsClosed Then RecordsetTemporaneo.Close()
        Me.Incaricato.Text = VecchioValore
        MessageBox.Show("Impossibile caricare l'elenco degli incaricati: " & Err.Description)
    End Sub

    ''' <summary>
    ''' Sets the report name read by the preview form, fills TabellaStampa through PreparaStampa,
    ''' and only then shows F_AnteprimaDiStampa, so the preview reads the freshly written rows.
    ''' </summary>
    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        g_ReportStampa = "StampaGenericaO"
        Me.Cursor = Cursors.WaitCursor
        PreparaStampa()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rewrites TabellaStampa as plain text lines in this order: a print-date line, a dashed rule,
    ''' one bold header line, one line per grid row, and a closing rule. Column widths come from
    ''' pixel widths divided by PassoFrasiGriglia (7). Column 6 always uses a fixed 430-pixel width,
    ''' so it gets Integer(430/7) = 61 characters whatever its width on screen.
    ''' </summary>
    Public Sub PreparaStampa()
        Dim ComandoTemporaneo As New OleDbCommand
        Dim PassoFrasiGriglia As Long
        PassoFrasiGriglia = 7

        ' Existing rows are deleted first, so each print holds only the current grid.
        g_Comando = "DELETE from TabellaStampa "
        ComandoTemporaneo.CommandText = g_Comando
        ComandoTemporaneo.Connection = ConnessioneDB
        ComandoTemporaneo.ExecuteNonQuery()
        ComandoTemporaneo.Dispose()

        Dim VariabileTemporanea As String
        VariabileTemporanea = "Data di stampa: " & Now().Date
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES (?, '" & ConvertiTrueFalse(False) & "')"
        ComandoTemporaneo.Parameters.Clear()
        ComandoTemporaneo.Parameters.AddWithValue("@Descrizione", VariabileTemporanea)
        ComandoTemporaneo.CommandText = g_Comando
        ComandoTemporaneo.Connection = ConnessioneDB
        ComandoTemporaneo.ExecuteNonQuery()
        ComandoTemporaneo.Dispose()

        VariabileTemporanea = "--------------------------------------------------------------------------------------------------------------------------------------------------------------"
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES (?, " & ConvertiTrueFalse(False) & ")"
        ComandoTemporaneo.Parameters.Clear()
        ComandoTemporaneo.Parameters.AddWithValue("@Descrizione", VariabileTemporanea)
        ComandoTemporaneo.CommandText = g_Comando
        ComandoTemporaneo.Connection = ConnessioneDB
        ComandoTemporaneo.ExecuteNonQuery()
        ComandoTemporaneo.Dispose()

        ' With an empty grid, only the date line and the two rules are written.
        If Me.Griglia.Rows.Count > 0 Then
            Dim Frase As String
            Frase = ""

            For ConteggioColonne = 0 To Me.Griglia.ColumnCount - 1
                If Me.Griglia.Columns.Item(ConteggioColonne).Visible = True Then
                    If ConteggioColonne = 6 Then
                        ' LSet pads or cuts the header text to the computed width. For example, a
                        ' 100-pixel column gives 100/7 = 14.28, which converts to 14 characters,
                        ' and a "|" closes each field.
                        Frase = Frase & LSet(Me.Griglia.Columns.Item(ConteggioColonne).HeaderText, 430 / PassoFrasiGriglia) & "|"
                    Else
                        Frase = Frase & LSet(Me.Griglia.Columns.Item(ConteggioColonne).HeaderText, Int(Me.Griglia.Columns.Item(ConteggioColonne).Width) / PassoFrasiGriglia) & "|"
                    End If

                End If
            Next

            g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
            ' Only the header line is written with the bold flag set to True; every other line
            ' passes False.
            g_Comando = g_Comando & "VALUES (?, " & ConvertiTrueFalse(True) & ")"
            ComandoTemporaneo.Parameters.Clear()
            ' Each line is cut to its first 255 characters, so columns past that point never reach
            ' the report.
            ComandoTemporaneo.Parameters.AddWithValue("@Descrizione", Mid(Frase, 1, 255))
            ComandoTemporaneo.CommandText = g_Comando
            ComandoTemporaneo.Connection = ConnessioneDB
            ComandoTemporaneo.ExecuteNonQuery()
            ComandoTemporaneo.Dispose()

            Dim LarghezzaColonna As Integer

            For ConteggioRighe = 0 To Me.Griglia.RowCount - 1 Step 1
                Frase = ""
                For ConteggioColonne = 0 To Me.Griglia.ColumnCount - 1

                    ' The width is computed for every column, hidden ones included, but only
                    ' visible columns add text below.
                    If ConteggioColonne = 6 Then
                        LarghezzaColonna = 430 / PassoFrasiGriglia
                    Else
                        LarghezzaColonna = Int(Me.Griglia.Columns.Item(ConteggioColonne).Width) / PassoFrasiGriglia
                    End If

                    If Me.Griglia.Columns.Item(ConteggioColonne).Visible = True Then
                        ' Alignment picks the padding. NotSet pads on the right with LSet, and
                        ' MiddleRight pads on the left with RSet. A visible column with any other
                        ' alignment adds no text to the data line.
                        If Me.Griglia.Columns.Item(ConteggioColonne).DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                            VariabileTemporanea = Me.Griglia.Rows(ConteggioRighe).Cells(ConteggioColonne).FormattedValue
                            Frase = Frase & LSet(VariabileTemporanea, LarghezzaColonna) & "|"
                        End If
                        If Me.Griglia.Columns.Item(ConteggioColonne).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                            VariabileTemporanea = Me.Griglia.Rows(ConteggioRighe).Cells(ConteggioColonne).FormattedValue
                            Frase = Frase & RSet(VariabileTemporanea, LarghezzaColonna) & "|"
                        End If
                        If Me.Griglia.Columns.Item(ConteggioColonne).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                            VariabileTemporanea = Me.Griglia.Rows(ConteggioRighe).Cells(ConteggioColonne).FormattedValue
                            ' Centering puts half the free space in front, then pads to the full
                            ' width. With width 14 and "OK" this gives (14-2)/2 = 6 leading
                            ' spaces. With a 3-character value it gives 5.5, which the conversion
                            ' to Integer rounds to 6. Math.Max keeps the count at 0 when the value
                            ' is longer than the column.
                            Frase = Frase & LSet(Space(Math.Max(0, ((LarghezzaColonna - Len(VariabileTemporanea)) / 2))) & VariabileTemporanea, LarghezzaColonna) & "|"
                        End If
                    End If
                Next

                g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
                g_Comando = g_Comando & "VALUES (?, " & ConvertiTrueFalse(False) & ")"
                ComandoTemporaneo.Parameters.Clear()
                ComandoTemporaneo.Parameters.AddWithValue("@Descrizione", Mid(Frase, 1, 255))
                ComandoTemporaneo.CommandText = g_Comando
                ComandoTemporaneo.Connection = ConnessioneDB
                ComandoTemporaneo.ExecuteNonQuery()
                ComandoTemporaneo.Dispose()
            Next
        End If

        VariabileTemporanea = "--------------------------------------------------------------------------------------------------------------------------------------------------------------"
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES (?, " & ConvertiTrueFalse(False) & ")"
        ComandoTemporaneo.Parameters.Clear()
        ComandoTemporaneo.Parameters.AddWithValue("@Descrizione", VariabileTemporanea)
        ComandoTemporaneo.CommandText = g_Comando
        ComandoTemporaneo.Connection = ConnessioneDB
        ComandoTemporaneo.ExecuteNonQuery()
        ComandoTemporaneo.Dispose()
    End Sub

    ''' <summary>
    ''' Empties the hidden Indice field and clears the grid selection, so double-click finds no
    ''' record to open until a row is selected again.
    ''' </summary>
    Public Sub PulisciCampiGriglia()
        On Error Resume Next
        Me.Indice.Text = ""
        Me.Griglia.ClearSelection()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies the first cell of the current row into Indice, and this is the record key that
    ''' double-click opens. It does nothing when no row is selected or when the grid has at most one
    ''' column. Errors are ignored.
    ''' </summary>
    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.Click
        On Error Resume Next

        If Me.Griglia.SelectedRows.Count = 0 _
        Or Me.Griglia.ColumnCount <= 1 Then
            Exit Sub
        End If

        ' CurrentRow is read here, not SelectedRows, so the key follows the cell cursor.
        Me.Indice.Text = Me.Griglia.Rows(Me.Griglia.CurrentRow.Index).Cells(0).FormattedValue
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the scheda for the key in Indice, but only when Val gives a non-zero number. The first
    ''' shown row and the current row index are stored in globals first, so the list can be put back
    ''' at the same place later.
    ''' </summary>
    Private Sub Griglia_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.DoubleClick
        If Val(Indice.Text) <> 0 Then
            Me.Cursor = Cursors.WaitCursor
            g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
            g_RigaSelezionataElencoAssistenze = Griglia.CurrentRow.Index
            g_IndiceSchedaAssistenza = Val(Indice.Text)
            ' Close runs before Show, so the scheda form is opened again with the newly set
            ' g_IndiceSchedaAssistenza.
            F_SchedaAssistenza.Close()
            F_SchedaAssistenza.Show()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Escape (27) clears the selection and the hidden key.
        If KeyAscii = 27 Then PulisciCampiGriglia()
    End Sub

    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown
        ' Suppressing Enter stops the DataGridView from moving the cursor to the next row.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged
        ' When the selection changes, the click logic runs again so Indice follows the selection;
        ' when nothing is selected the fields are cleared.
        If Griglia.SelectedRows.Count > 0 Then Call Griglia_Click("", AcceptButton) Else PulisciCampiGriglia()
    End Sub

    ''' <summary>
    ''' Exports the visible, non-image grid cells to a tab-separated text file, one line per row. It
    ''' is blocked in demo mode (g_Attivato False) and when the grid is empty. Error 57 ends the
    ''' export with a "file in use" message. Any other error shows the "completed with errors"
    ''' message once, sets MostraMessaggio so the final success message is skipped, and continues at
    ''' the next statement.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        Dim MostraMessaggio As Boolean
        On Error GoTo PrendiErrore

        Dim Frase, RigaFrase, PercorsoFileTxt, SeparatoreColonne As String
        Dim ContaColonne, ContaRighe As Integer

        Frase = ""
        SeparatoreColonne = ""

        If Not g_Attivato Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If Me.Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        SeparatoreColonne = vbTab

        ' The progress bar counts rows, and TimerProgressBarEsportazione resets it to zero after
        ' the export ends.
        ProgressBarMenu.Maximum = Me.Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            PercorsoFileTxt = SaveFileDialog1.FileName
        Else
            ' Cancelling the dialog ends the export before any file is created.
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' File.CreateText overwrites an existing file at the chosen path.
        Dim NomeFile As System.IO.StreamWriter = System.IO.File.CreateText(PercorsoFileTxt)

        For ContaRighe = 0 To Me.Griglia.RowCount - 1

            Frase = ""
            RigaFrase = ""

            For ContaColonne = 0 To Me.Griglia.ColumnCount - 1

                If Me.Griglia.Columns.Item(ContaColonne).Visible = True And Not Me.Griglia.Rows(ContaRighe).Cells(ContaColonne).FormattedValueType.Name = "Image" Then

                    ' Boolean cells are written as 1 or 0, based on whether the formatted value
                    ' reads "True".
                    If Me.Griglia.Rows(ContaRighe).Cells(ContaColonne).FormattedValueType.Name = "Boolean" Then
                        If Me.Griglia.Rows(ContaRighe).Cells(ContaColonne).FormattedValue = "True" Then
                            RigaFrase = "1"
                        Else
                            RigaFrase = "0"
                        End If
                    Else
                        ' Other values are trimmed and passed through
                        ' PulisciStringaPerEsportazioniInTXT before being joined.
                        RigaFrase = PulisciStringaPerEsportazioniInTXT(Trim(Me.Griglia.Rows(ContaRighe).Cells(ContaColonne).FormattedValue))
                    End If

                    ' The separator goes only between fields, so a line never starts with a tab.
                    If Frase = "" Then
                        Frase = RigaFrase
                    Else
                        Frase = Frase & SeparatoreColonne & RigaFrase
                    End If

                End If

            Next

            NomeFile.WriteLine(Frase)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint and the window respond during long exports.
            System.Windows.Forms.Application.DoEvents()
        Next

        NomeFile.Close()

        ' The operation is logged unless logging is turned off through g_DisabilitaLogOperazioni.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Esportato elenco inventari", False)
        End If

        Me.Cursor = Cursors.Default

        If MostraMessaggio = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub

PrendiErrore:
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            If MostraMessaggio = False Then
                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            End If
            MostraMessaggio = True
            ' Resume Next goes back to the statement after the one that failed, so one bad cell
            ' does not stop the rest of the file.
            Resume Next
        End If
    End Sub

    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click
    End Sub

    ''' <summary>
    ''' Puts the help text in g_TestoInformazioni, which F_Informazioni reads when shown as a modal
    ''' dialog.
    ''' </summary>
    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next

        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs once after an export: it empties the progress bar and stops the timer so it does not
    ''' fire again.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    ''' <summary>
    ''' On Enter, loads the customer by code, but only when no customer index is loaded yet (Val
    ''' gives 0), then moves focus to RagioneSociale. The last line sets Handled to True only for
    ''' Enter, which overrides the earlier assignment and keeps the Enter character out of the text
    ''' box.
    ''' </summary>
    Private Sub CodiceAnagrafica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            e.Handled = True
            If Val(IndiceAnagrafica.Text) = 0 Then CaricaDatiAnagrafica("Codice")
            RagioneSociale.Focus()
        End If
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub RagioneSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Enter in the name combo refreshes the grid with the current filters.
        If KeyAscii = 13 Then AggiornaGriglia()
    End Sub

    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp
        ' Arrow keys are excluded, so moving through the drop-down list does not reload it; any
        ' other key reloads the suggestions from the text typed so far.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
            CaricaComboRagioneSociale()
        End If
    End Sub

    ''' <summary>
    ''' Relies on IndiceAnagrafica holding, at the same position, the index of each name in
    ''' RagioneSociale, so the selected name's index is copied across and the customer is loaded by
    ''' index. Errors such as SelectedIndex -1 are ignored.
    ''' </summary>
    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        On Error Resume Next

        IndiceAnagrafica.Text = IndiceAnagrafica.Items.Item(RagioneSociale.SelectedIndex)
        CaricaDatiAnagrafica("Indice")

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills both combos from one reader in the same order, which keeps each name at the same
    ''' position as its index. The query takes up to 99 names that sort at or after the typed text.
    ''' Typing "Ros", for example, lists names from the first one at or after "Ros" onward.
    ''' </summary>
    Public Sub CaricaComboRagioneSociale()
        Dim AppoggioRagioneSociale As OleDbCommand = New OleDbCommand
        ' The caret position and selection are saved before the lists are cleared and restored
        ' right after, so typing continues where it was.
        Dim AppoggioSelectionStart As Long = RagioneSociale.SelectionStart
        Dim AppoggioSelectionLength As Long = RagioneSociale.SelectionLength

        IndiceAnagrafica.Items.Clear()
        RagioneSociale.Items.Clear()

        RagioneSociale.SelectionStart = AppoggioSelectionStart
        RagioneSociale.SelectionLength = AppoggioSelectionLength

        g_Comando = " select Top 99 RagioneSociale, indice from tabellaanagrafiche " & _
            "where RagioneSociale >=  ? " & _
            "ORDER by RagioneSociale "
        AppoggioRagioneSociale.Parameters.AddWithValue("@RagioneSociale", RagioneSociale.Text)

        AppoggioRagioneSociale.CommandText = g_Comando
        AppoggioRagioneSociale.Connection = ConnessioneDB
        Dim AppoggioDataReader As OleDbDataReader = AppoggioRagioneSociale.ExecuteReader
        If AppoggioDataReader.HasRows = True Then
            While AppoggioDataReader.Read
                RagioneSociale.Items.Add(AppoggioDataReader.Item("RagioneSociale"))
                IndiceAnagrafica.Items.Add(AppoggioDataReader.Item("Indice"))
            End While
        End If
        AppoggioDataReader.Close()
    End Sub

    ''' <summary>
    ''' Finds one customer by the given key, fills code, name, VAT number and fiscal code from the
    ''' first matching row, then refreshes the grid. The accepted keys are "Indice", "Codice",
    ''' "PartitaIva" and "CodiceFiscale".
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)
        Dim AppoggioRicercaAnagraficaDa As New OleDbCommand
        Dim AppoggioDataReader As OleDbDataReader

        If CaricaDa = "Indice" Then
            g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        End If

        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = ? "
            AppoggioRicercaAnagraficaDa.Parameters.AddWithValue("@Codice", CodiceAnagrafica.Text)
        End If

        If CaricaDa = "PartitaIva" Then
            ' The VAT number matches both as typed and with an "IT" prefix, so typing "12345" also
            ' finds "IT12345".
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ?"
            AppoggioRicercaAnagraficaDa.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
            AppoggioRicercaAnagraficaDa.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If

        If CaricaDa = "CodiceFiscale" Then
            g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = ? "
            AppoggioRicercaAnagraficaDa.Parameters.AddWithValue("@CodiceFiscale", CodiceFiscale.Text)
        End If

        AppoggioRicercaAnagraficaDa.CommandText = g_Comando
        AppoggioRicercaAnagraficaDa.Connection = ConnessioneDB
        AppoggioDataReader = AppoggioRicercaAnagraficaDa.ExecuteReader
        Try

        If AppoggioDataReader.HasRows = True Then
            AppoggioDataReader.Read()
            ' The index field is set from the row for every key except "Indice", since in that
            ' case it already holds the value searched for.
            If CaricaDa = "Codice" Then
                IndiceAnagrafica.Text = AppoggioDataReader("Indice")
            End If
            If CaricaDa = "PartitaIva" Then
                IndiceAnagrafica.Text = AppoggioDataReader("Indice")
            End If
            If CaricaDa = "CodiceFiscale" Then
                IndiceAnagrafica.Text = AppoggioDataReader("Indice")
            End If
            CodiceAnagrafica.Text = AppoggioDataReader("Codice")
            RagioneSociale.Text = AppoggioDataReader("RagioneSociale")
            ' ToString turns a database null in these two fields into an empty string before it is
            ' assigned.
            PartitaIva.Text = AppoggioDataReader("PartitaIva").ToString()
            CodiceFiscale.Text = AppoggioDataReader("CodiceFiscale").ToString()
        End If

        ' AggiornaGriglia runs even when nothing matched, so the grid still refreshes. The Finally
        ' block closes the reader whether or not the refresh throws.
        AggiornaGriglia()
        Finally
        AppoggioDataReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Queries on each key release, but loads the full record only when CercaAnagraficaDa finds a
    ''' matching VAT number.
    ''' </summary>
    Private Sub PartitaIva_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartitaIva.KeyUp
        If PartitaIva.Text <> "" Then
            If CercaAnagraficaDa("PartitaIva") = True Then
                CaricaDatiAnagrafica("PartitaIva")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the VAT lookup, matching on the fiscal code.
    ''' </summary>
    Private Sub CodiceFiscale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceFiscale.KeyUp
        If CodiceFiscale.Text <> "" Then
            If CercaAnagraficaDa("CodiceFiscale") = True Then
                CaricaDatiAnagrafica("CodiceFiscale")
            End If
        End If
    End Sub

    ''' <summary>
    ''' An existence check only: it returns True when the VAT number (with or without the "IT"
    ''' prefix) or the fiscal code matches at least one customer, and False otherwise. No field is
    ''' changed.
    ''' </summary>
    Public Function CercaAnagraficaDa(ByVal CercaDa As String) As Boolean
        Dim AppoggioComandoAnagraficaDa As New OleDbCommand
        Dim AppoggioDataReader As OleDbDataReader

        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ?"
            AppoggioComandoAnagraficaDa.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
            AppoggioComandoAnagraficaDa.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If

        If CercaDa = "CodiceFiscale" Then
            g_Comando = " select Indice from TabellaAnagrafiche where CodiceFiscale = ? "
            AppoggioComandoAnagraficaDa.Parameters.AddWithValue("@CodiceFiscale", CodiceFiscale.Text)
        End If

        AppoggioComandoAnagraficaDa.CommandText = g_Comando
        AppoggioComandoAnagraficaDa.Connection = ConnessioneDB
        AppoggioDataReader = AppoggioComandoAnagraficaDa.ExecuteReader

        If AppoggioDataReader.HasRows = True Then
            CercaAnagraficaDa = True
        Else
            CercaAnagraficaDa = False
        End If

        AppoggioDataReader.Close()
    End Function

    ''' <summary>
    ''' Each filter option reloads the grid on mouse release.
    ''' </summary>
    Private Sub Tutti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tutti.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub SoloFatturati_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloFatturati.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub SoloNonFatturati_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloNonFatturati.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub Stato_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' The label sits over the empty NumeroDocumento box as a placeholder. Clicking it hides it and
    ''' moves focus to the box underneath.
    ''' </summary>
    Private Sub LabelNumeroDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelNumeroDocumento.Click
        LabelNumeroDocumento.Visible = False
        NumeroDocumento.Focus()
    End Sub

    Private Sub NumeroDocumento_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroDocumento.GotFocus
        LabelNumeroDocumento.Visible = False

        If NumeroDocumento.Text <> "" Then
            Me.NumeroDocumento.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The placeholder comes back only when the box is left empty.
    ''' </summary>
    Private Sub NumeroDocumento_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroDocumento.LostFocus
        If NumeroDocumento.Text = "" Then
            LabelNumeroDocumento.Visible = True
        Else
            LabelNumeroDocumento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This repeats the placeholder rule when the text changes by code: it is shown only if the box
    ''' is empty and not focused.
    ''' </summary>
    Private Sub NumeroDocumento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroDocumento.TextChanged
        If NumeroDocumento.Text = "" And NumeroDocumento.Focused = False Then
            LabelNumeroDocumento.Visible = True
        Else
            LabelNumeroDocumento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the current Dal text to F_Calendario through g_DataSelezionata and copies back a
    ''' non-empty result after the modal dialog closes. The grid is then refreshed, and errors are
    ''' ignored.
    ''' </summary>
    Private Sub LabelDalDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDalDocumento.Click
        On Error Resume Next

        g_DataSelezionata = Dal.Text()
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then Dal.Text() = g_DataSelezionata

        AggiornaGriglia()
        Dal.Focus()

        On Error GoTo 0
    End Sub

    Private Sub Dal_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.GotFocus
        LabelDalDocumento.Visible = False
        If Dal.Text <> "" Then Me.Dal.SelectAll()
    End Sub

    ''' <summary>
    ''' The label visibility is decided on the raw text. The text is then normalized with
    ''' ConvertiInData and cleared if IsDateCris rejects it.
    ''' </summary>
    Private Sub Dal_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then
            LabelDalDocumento.Visible = True
        Else
            LabelDalDocumento.Visible = False
        End If

        Dal.Text = ConvertiInData(Dal.Text)

        If IsDateCris(Dal.Text) = False Then Me.Dal.Text = ""

    End Sub

    Private Sub Dal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.TextChanged
        If Dal.Text = "" And Dal.Focused = False Then
            LabelDalDocumento.Visible = True
        Else
            LabelDalDocumento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Works like the Dal picker, but for the Al date field.
    ''' </summary>
    Private Sub LabelAlDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAlDocumento.Click
        On Error Resume Next

        g_DataSelezionata = Al.Text()
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then Al.Text() = g_DataSelezionata

        AggiornaGriglia()
        Al.Focus()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Hides the placeholder on focus and selects any existing text so that typing replaces it.
    ''' </summary>
    Private Sub Al_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.GotFocus
        LabelAlDocumento.Visible = False
        If Al.Text <> "" Then Me.Al.SelectAll()
    End Sub
End Class
