' Shows the lines of one document in a detail grid with the agent's commission columns, exports
' the visible rows of the main grid Griglia to a delimited text file, marks displayed commissions
' as paid, and runs the filter boxes. A change to IndiceDocumento triggers the detail grid: its
' handler picks one of two builders, and both query TabellaRighe through the shared ConnessioneDB
' and rebuild GrigliaDettaglio from nothing. The two export handlers walk Griglia row by row and
' cell by cell. They share SaveFileDialog1, ProgressBarMenu and a timer that resets the bar
' afterwards. Each filter box is paired with a label that acts as a placeholder, shown only while
' the box is empty and unfocused, and the date labels also open a calendar and refresh Griglia
' through AggiornaGriglia.
Imports System.Data.OleDb
Imports System.IO
Imports System.Math
Imports System.IO.File
Partial Public Class F_ProvvigioniAgenti
    Inherits System.Windows.Forms.Form

    Private Sub IndiceDocumento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndiceDocumento.TextChanged

        ' Val turns the text into a number and returns 0 for empty text, so clearing
        ' IndiceDocumento looks up document 0. The result of DocumentiPrezziIvaInclusa for that
        ' number picks the builder. Both builders run the same query, so only the price and total
        ' headers differ.
        If Not DocumentiPrezziIvaInclusa(Val(IndiceDocumento.Text)) Then
            AggiornaGrigliaDettaglio()
        Else
            AggiornaGrigliaDettaglioIvaInclusa()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds GrigliaDettaglio for the document in IndiceDocumento. It empties the grid, reads
    ''' the document's lines with nonzero quantity, defines eight bound columns and binds the
    ''' result. The grid is hidden during the rebuild and shown again even when the query fails.
    ''' AggiornaGrigliaDettaglioIvaInclusa repeats this with two different headers, so a change to
    ''' the query or the columns must be made in both.
    ''' </summary>
    Public Sub AggiornaGrigliaDettaglio()

        GrigliaDettaglio.Visible = False
        ' The data source is removed before RowCount and ColumnCount are touched, because a
        ' DataGridView refuses to change those counts while it is bound.
        GrigliaDettaglio.DataSource = Nothing
        GrigliaDettaglio.RowCount = 1
        ' Setting ColumnCount to 0 drops the columns from the previous call. Without it, each
        ' change of document would add another eight columns through the Insert calls below.
        GrigliaDettaglio.ColumnCount = 0
        GrigliaDettaglio.Refresh()
        ' With automatic generation off, binding the DataView adds no columns of its own. Only the
        ' eight columns defined below appear, each filled from the field named in its
        ' DataPropertyName.
        GrigliaDettaglio.AutoGenerateColumns = False

        ' Lines with zero quantity are left out. The newest documents come first, and within a
        ' document the lines follow Indice.
        Dim SQL As String = "Select * From TabellaRighe WHERE IndiceDocumento = " & Val(IndiceDocumento.Text) & " and Qta <> 0 "

        SQL &= " order by DataDocumento DESC, NumeroDocumento DESC, Indice "

        Try

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter(SQL, ConnessioneDB)
            ' Fill opens ConnessioneDB if it is closed and closes it again afterwards. It loads
            ' the rows into a table named TabellaRighe, which the binding below reads by that
            ' name.
            da.Fill(ds, "TabellaRighe")

            Dim col1 As New DataGridViewTextBoxColumn
            col1.DataPropertyName = "Codice"
            col1.HeaderText = "Codice"
            col1.Name = "Codice"
            col1.Width = 140

            Dim col2 As New DataGridViewTextBoxColumn
            col2.DataPropertyName = "Descrizione"
            col2.HeaderText = "Descrizione"
            col2.Name = "Descrizione"
            col2.Width = 390
            col2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            Dim col5 As New DataGridViewTextBoxColumn
            col5.DataPropertyName = "Qta"
            col5.HeaderText = "Q.tà"
            col5.Name = "Qta"
            col5.DefaultCellStyle.Format = g_FormatoQta
            col5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col5.Width = 60

            Dim col3 As New DataGridViewTextBoxColumn
            col3.DataPropertyName = "PrezzoUnitario"
            col3.HeaderText = "Prezzo €"
            col3.Name = "PrezzoUnitario"
            col3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col3.DefaultCellStyle.Format = g_FormatoValuta
            col3.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col3.Width = 120

            Dim col7 As New DataGridViewTextBoxColumn
            col7.DataPropertyName = "ScontoTEXT"
            col7.HeaderText = "Sconti"
            col7.Name = "ScontoTEXT"
            col7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            col7.Width = 80

            Dim col4 As New DataGridViewTextBoxColumn
            col4.DataPropertyName = "Totale"
            col4.HeaderText = "Totale €"
            col4.Name = "Totale"
            col4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col4.DefaultCellStyle.Format = g_FormatoValuta
            col4.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col4.DefaultCellStyle.BackColor = Color.WhiteSmoke
            col4.Width = 120

            Dim col8 As New DataGridViewTextBoxColumn
            col8.DataPropertyName = "PercentualeProvvigioneAgente"
            col8.HeaderText = "% P."
            col8.Name = "PercentualeProvvigioneAgente"
            col8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            col8.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col8.DefaultCellStyle.BackColor = Color.WhiteSmoke
            col8.Width = 40

            Dim col6 As New DataGridViewTextBoxColumn
            col6.DataPropertyName = "ProvvigioneAgente"
            col6.HeaderText = "Provvigione €"
            col6.Name = "ProvvigioneAgente"
            col6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col6.DefaultCellStyle.Format = g_FormatoValuta
            col6.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col6.DefaultCellStyle.BackColor = Color.WhiteSmoke
            col6.Width = 100

            ' The variable numbers do not follow display order, but these positions do: left to
            ' right, the grid shows Codice, Descrizione, Qta, PrezzoUnitario, ScontoTEXT, Totale,
            ' PercentualeProvvigioneAgente, ProvvigioneAgente.
            GrigliaDettaglio.Columns.Insert(0, col1)
            GrigliaDettaglio.Columns.Insert(1, col2)
            GrigliaDettaglio.Columns.Insert(2, col5)
            GrigliaDettaglio.Columns.Insert(3, col3)
            GrigliaDettaglio.Columns.Insert(4, col7)
            GrigliaDettaglio.Columns.Insert(5, col4)
            GrigliaDettaglio.Columns.Insert(6, col8)
            GrigliaDettaglio.Columns.Insert(7, col6)
            ' Binding comes after every column exists. The DefaultView has no sort set here, so
            ' the rows keep the order the query returned.
            GrigliaDettaglio.DataSource = ds.Tables("TabellaRighe").DefaultView

        Catch ex As Exception

            ' Any failure, from the query or from setting up the columns, ends here with only its
            ' message shown. Nothing is logged or raised again.
            MessageBox.Show(ex.Message)

        Finally

        End Try
        ' Sorting is turned off so the grid keeps the order from the ORDER BY clause. This runs
        ' after the Try, so it covers only the columns that were actually inserted.
        For k As Integer = 0 To GrigliaDettaglio.ColumnCount - 1
            GrigliaDettaglio.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GrigliaDettaglio.Visible = True
        ' ClearSelection removes the highlight the grid puts on its first cell after binding, so
        ' no line looks selected.
        GrigliaDettaglio.ClearSelection()

    End Sub

    ''' <summary>
    ''' Same query, columns and bindings as AggiornaGrigliaDettaglio. Only the PrezzoUnitario and
    ''' Totale headers change, and they carry the i.i. tag; the values come from the same fields
    ''' with no conversion.
    ''' </summary>
    Public Sub AggiornaGrigliaDettaglioIvaInclusa()

        GrigliaDettaglio.Visible = False
        GrigliaDettaglio.DataSource = Nothing
        GrigliaDettaglio.RowCount = 1
        GrigliaDettaglio.ColumnCount = 0
        GrigliaDettaglio.Refresh()
        GrigliaDettaglio.AutoGenerateColumns = False

        Dim SQL As String = "Select * From TabellaRighe WHERE IndiceDocumento = " & Val(IndiceDocumento.Text) & " and Qta <> 0 "

        SQL &= " order by DataDocumento DESC, NumeroDocumento DESC, Indice "

        Try

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter(SQL, ConnessioneDB)
            da.Fill(ds, "TabellaRighe")

            Dim col1 As New DataGridViewTextBoxColumn
            col1.DataPropertyName = "Codice"
            col1.HeaderText = "Codice"
            col1.Name = "Codice"
            col1.Width = 140

            Dim col2 As New DataGridViewTextBoxColumn
            col2.DataPropertyName = "Descrizione"
            col2.HeaderText = "Descrizione"
            col2.Name = "Descrizione"
            col2.Width = 390
            col2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            Dim col5 As New DataGridViewTextBoxColumn
            col5.DataPropertyName = "Qta"
            col5.HeaderText = "Q.tà"
            col5.Name = "Qta"
            col5.DefaultCellStyle.Format = g_FormatoQta
            col5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col5.Width = 60

            Dim col3 As New DataGridViewTextBoxColumn
            col3.DataPropertyName = "PrezzoUnitario"
            col3.HeaderText = "Prezzo i.i. €"
            col3.Name = "PrezzoUnitario"
            col3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col3.DefaultCellStyle.Format = g_FormatoValuta
            col3.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col3.Width = 120

            Dim col7 As New DataGridViewTextBoxColumn
            col7.DataPropertyName = "ScontoTEXT"
            col7.HeaderText = "Sconti"
            col7.Name = "ScontoTEXT"
            col7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            col7.Width = 80

            Dim col4 As New DataGridViewTextBoxColumn
            col4.DataPropertyName = "Totale"
            col4.HeaderText = "Totale i.i. €"
            col4.Name = "Totale"
            col4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col4.DefaultCellStyle.Format = g_FormatoValuta
            col4.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col4.DefaultCellStyle.BackColor = Color.WhiteSmoke
            col4.Width = 120

            Dim col8 As New DataGridViewTextBoxColumn
            col8.DataPropertyName = "PercentualeProvvigioneAgente"
            col8.HeaderText = "% P."
            col8.Name = "PercentualeProvvigioneAgente"
            col8.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            col8.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col8.DefaultCellStyle.BackColor = Color.WhiteSmoke
            col8.Width = 40

            Dim col6 As New DataGridViewTextBoxColumn
            col6.DataPropertyName = "ProvvigioneAgente"
            col6.HeaderText = "Provvigione €"
            col6.Name = "ProvvigioneAgente"
            col6.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            col6.DefaultCellStyle.Format = g_FormatoValuta
            col6.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
            col6.DefaultCellStyle.BackColor = Color.WhiteSmoke
            col6.Width = 100

            GrigliaDettaglio.Columns.Insert(0, col1)
            GrigliaDettaglio.Columns.Insert(1, col2)
            GrigliaDettaglio.Columns.Insert(2, col5)
            GrigliaDettaglio.Columns.Insert(3, col3)
            GrigliaDettaglio.Columns.Insert(4, col7)
            GrigliaDettaglio.Columns.Insert(5, col4)
            GrigliaDettaglio.Columns.Insert(6, col8)
            GrigliaDettaglio.Columns.Insert(7, col6)
            GrigliaDettaglio.DataSource = ds.Tables("TabellaRighe").DefaultView

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        Finally

        End Try
        ' As in the other builder, sorting is disabled so the rows keep the query order.
        For k As Integer = 0 To GrigliaDettaglio.ColumnCount - 1
            GrigliaDettaglio.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GrigliaDettaglio.Visible = True
        GrigliaDettaglio.ClearSelection()

    End Sub

    ''' <summary>
    ''' Any click clears the selection, so the detail grid never keeps a highlighted row.
    ''' </summary>
    Private Sub GrigliaDettaglio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaDettaglio.Click
        GrigliaDettaglio.ClearSelection()
    End Sub

    ''' <summary>
    ''' Exports the rows of Griglia to a tab-separated text file the user chooses, one line per row.
    ''' It runs only when g_Attivato is set; otherwise it opens the license form. It logs the export
    ''' unless g_DisabilitaLogOperazioni is set. Errors jump to the Errore label below.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click

        ' A Boolean set to Nothing is False. It turns True only in the error handler, and then the
        ' final success message is not shown.
        Dim NonSalvare As Boolean = Nothing
        On Error GoTo Errore
        Dim Progressivo As String
        Dim NomeFile As String
        Dim Separatore As String
        Dim Riga As String = ""

        Separatore = ""

        If Not g_Attivato Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            ' Closing F_Licenza first lets ShowDialog open it as a modal dialog, since ShowDialog
            ' refuses a form that is already visible.
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Separatore = Chr(9)

        ' The maximum equals the row count and the loop adds one per written row, so a full export
        ' leaves the bar exactly at its maximum until the timer resets it.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' Cancelling the dialog leaves before any file is created or the cursor is changed.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NomeFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' CreateText creates the file or overwrites an existing one. From here on objWriter is not
        ' Nothing, and the error handler uses that to tell whether a file was opened.
        Dim objWriter As StreamWriter = CreateText(NomeFile)

        For A As Integer = 0 To Griglia.RowCount - 1

            Riga = ""
            Progressivo = ""

            For B As Integer = 0 To Griglia.ColumnCount - 1

                ' Only visible columns are exported, and cells whose formatted type is Image are
                ' skipped. For example, ten columns with two hidden and one image column give
                ' seven fields per line.
                If Griglia.Columns.Item(B).Visible = True And Griglia.Rows.Item(A).Cells(B).FormattedValueType.Name <> "Image" Then

                    ' Check-box cells are written as 1 or 0 rather than as text. Their
                    ' FormattedValue is compared with the string True.
                    If Griglia.Rows.Item(A).Cells(B).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows.Item(A).Cells(B).FormattedValue = "True" Then
                            Progressivo = "1"
                        Else
                            Progressivo = "0"
                        End If
                    Else
                        ' The written text is the formatted value, so the grid's number and
                        ' currency formats end up in the file. It is trimmed and passed through
                        ' PulisciStringaPerEsportazioniInTXT first.
                        Progressivo = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows.Item(A).Cells(B).FormattedValue))
                    End If

                    ' The separator goes only between fields. Fields A, B and C become A, tab, B,
                    ' tab, C, with nothing before the first field or after the last.
                    If Riga = "" Then
                        Riga = Progressivo
                    Else
                        Riga = Riga & Separatore & Progressivo
                    End If

                End If

            Next

            ' Each row is written whole as one line, with all of its fields.
            objWriter.WriteLine(Riga)
            ProgressBarMenu.Value += 1
            ' DoEvents lets the form repaint the progress bar during a long export. It also
            ' processes any other pending input while the loop runs.
            Windows.Forms.Application.DoEvents()

        Next
        ' Closing the writer flushes its buffered text to the file and releases the file.
        objWriter.Close()

        If Not g_DisabilitaLogOperazioni Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione provvigioni agente", False)
        End If

        Me.Cursor = Cursors.Default
        If Not NonSalvare Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        ' On its first tick the timer resets the bar to zero and stops itself, so the full bar
        ' stays visible for one interval.
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub

Errore:
        ' Error 57 stops the export with a "file in use" message. Any error raised while no file
        ' has been created also stops the export. Any other error shows the
        ' warning only once, sets NonSalvare and resumes at the next statement, so the export goes
        ' on and the final "completed" message is suppressed.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            If objWriter Is Nothing Then
                Me.Cursor = Cursors.Default
                MsgBox("Esportazione non riuscita!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If Not NonSalvare Then
                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            End If
            NonSalvare = True
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Runs the same export as EsportaToolStripMenuItem_Click, with three differences: it has no
    ''' activation check and writes no log entry, it takes the separator from the delimiter options,
    ''' and it writes check-box cells as words.
    ''' </summary>
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click

        Dim NonSalvare As Boolean = Nothing
        On Error GoTo Errore
        Dim Progressivo As String
        Dim NomeFile As String
        Dim Separatore As String
        Dim Riga As String = ""

        Separatore = ""

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Chr(59) is the semicolon and Chr(9) the tab. The tab check runs second, so tab wins if
        ' both options are checked. If neither is checked, the separator stays empty and the
        ' fields run together.
        If DelimitatorePuntoeVirgola.Checked = True Then
            Separatore = Chr(59)
        End If

        If DelimitatoreTab.Checked = True Then
            Separatore = Chr(9)
        End If

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NomeFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        Dim objWriter As StreamWriter = CreateText(NomeFile)

        For A As Integer = 0 To Griglia.RowCount - 1

            Riga = ""
            Progressivo = ""

            For B As Integer = 0 To Griglia.ColumnCount - 1

                If Griglia.Columns.Item(B).Visible = True And Griglia.Rows.Item(A).Cells(B).FormattedValueType.Name <> "Image" Then

                    ' Check-box cells become Pagata when ticked and Non Pagata otherwise, in place
                    ' of the 1 and 0 written by the menu export.
                    If Griglia.Rows.Item(A).Cells(B).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows.Item(A).Cells(B).FormattedValue = "True" Then
                            Progressivo = "Pagata"
                        Else
                            Progressivo = "Non Pagata"
                        End If
                    Else
                        Progressivo = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows.Item(A).Cells(B).FormattedValue))
                    End If

                    If Riga = "" Then
                        Riga = Progressivo
                    Else
                        Riga = Riga & Separatore & Progressivo
                    End If

                End If

            Next

            objWriter.WriteLine(Riga)
            ProgressBarMenu.Value += 1
            Windows.Forms.Application.DoEvents()

        Next
        objWriter.Close()

        Me.Cursor = Cursors.Default
        If Not NonSalvare Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub

Errore:
        ' Errors here are handled exactly as in the menu export above, with the same three
        ' outcomes.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            If objWriter Is Nothing Then
                Me.Cursor = Cursors.Default
                MsgBox("Esportazione non riuscita!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If Not NonSalvare Then
                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            End If
            NonSalvare = True
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' The shared g_TestoInformazioni text must be set before F_Informazioni is shown modally. On
    ''' Error Resume Next keeps any failure here silent.
    ''' </summary>
    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next

        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Works as a one-shot: it clears the bar, then stops and disables itself, and each export
    ''' starts it again for a single tick.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, marks as paid each row of Griglia whose value in column 6
    ''' equals its value in column 5. Cells are read by position, so reordering Griglia's columns
    ''' changes what is compared and which cell supplies the key for ImpostaProvvigioneComePagata.
    ''' </summary>
    Private Sub PagaVisualizzate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PagaVisualizzate.Click

        Dim A As Integer = 0

        If MsgBox("Impostare come 'Pagate' le provvigioni visualizzate?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        For A = 0 To Me.Griglia.RowCount - 1
            ' The two formatted texts are compared as the numbers ConvertiInNumero returns, not as
            ' strings. Rows where they differ are left as they are.
            If ConvertiInNumero(Griglia.Rows(A).Cells(6).FormattedValue) = ConvertiInNumero(Griglia.Rows(A).Cells(5).FormattedValue) Then
                ' The key comes from column 0 through Val. Cell 7 is then set to 1, so the grid
                ' shows the change without being reloaded.
                ImpostaProvvigioneComePagata(Val(Me.Griglia.Rows(A).Cells(0).FormattedValue))
                Griglia.Rows(A).Cells(7).Value = 1
            End If
        Next

        ' Clearing IndiceDocumento raises TextChanged, which already rebuilds the detail grid for
        ' document 0. The call below rebuilds it once more with the plain headers.
        IndiceDocumento.Text = ""
        AggiornaGrigliaDettaglio()
        Griglia.ClearSelection()

        ' Totals are recalculated after the loop so they reflect the rows just marked.
        CalcolaTotaleProvvigioni()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Seeds g_DataSelezionata with the current text and opens F_Calendario. A nonempty value left
    ''' there after the dialog replaces Dal, and Griglia is refreshed in either case.
    ''' </summary>
    Private Sub LabelDal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDal.Click
        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If

        AggiornaGriglia()
        ' Giving focus back to Dal hides its placeholder label through Dal_GotFocus.
        Dal.Focus()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The label is hidden while the box has focus. Any existing text is selected, so typing
    ''' replaces it.
    ''' </summary>
    Private Sub Dal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.GotFocus
        LabelDal.Visible = False
        If Dal.Text <> "" Then Dal.SelectAll()
    End Sub

    Private Sub Dal_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.LostFocus

        If Dal.Text = "" Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If

        ' ConvertiInData normalizes the text, and IsDateCris then clears it if it is not accepted,
        ' so Dal holds either an accepted date or nothing. Clearing raises Dal_TextChanged, which
        ' shows the label again because the box no longer has focus.
        Dal.Text = ConvertiInData(Dal.Text)
        If Not IsDateCris(Dal.Text) Then
            Dal.Text = ""
        End If

    End Sub

    Private Sub Dal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.TextChanged
        ' The check also covers changes made in code, such as the calendar choice, so the label
        ' follows every change of text.
        If Dal.Text = "" And Dal.Focused = False Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same calendar flow as LabelDal_Click, for the end date in Al, refreshing Griglia afterwards.
    ''' </summary>
    Private Sub LabelAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAl.Click
        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If

        AggiornaGriglia()
        Al.Focus()

        On Error GoTo 0
    End Sub

    Private Sub Al_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then Al.SelectAll()
    End Sub

    Private Sub Al_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.LostFocus

        If Al.Text = "" Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If

        ' As for Dal, the end date is normalized, and text that IsDateCris rejects is cleared.
        Al.Text = ConvertiInData(Al.Text)
        If Not IsDateCris(Al.Text) Then
            Al.Text = ""
        End If

    End Sub

    Private Sub Al_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.TextChanged
        ' The label shows only while Al is empty and unfocused.
        If Al.Text = "" And Al.Focused = False Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the placeholder hides it and moves focus to the box it covers.
    ''' </summary>
    Private Sub LabelCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    ''' <summary>
    ''' Same placeholder pattern as the date boxes, without any normalization of the text.
    ''' </summary>
    Private Sub CodiceAnagrafica_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodice.Visible = False
        If CodiceAnagrafica.Text <> "" Then CodiceAnagrafica.SelectAll()
    End Sub

    Private Sub CodiceAnagrafica_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        ' The label reappears when the code box is left empty.
        If CodiceAnagrafica.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub CodiceAnagrafica_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        ' Keeps the label in step with changes made in code while the box is unfocused.
        If CodiceAnagrafica.Text = "" And CodiceAnagrafica.Focused = False Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pattern for the company name box.
    ''' </summary>
    Private Sub LabelRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then RagioneSociale.SelectAll()
    End Sub

    Private Sub RagioneSociale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.LostFocus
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
    ''' Same placeholder pattern for the VAT number box.
    ''' </summary>
    Private Sub LabelPartitaIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    Private Sub PartitaIva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.GotFocus
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then PartitaIva.SelectAll()
    End Sub

    Private Sub PartitaIva_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIva.LostFocus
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
    ''' Same placeholder pattern for the tax code box.
    ''' </summary>
    Private Sub LabelCodiceFiscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        Me.CodiceFiscale.Focus()
    End Sub

    ''' <summary>
    ''' Hides the label on focus and selects any existing text so typing replaces it.
    ''' </summary>
    Private Sub CodiceFiscale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If Me.CodiceFiscale.Text <> "" Then Me.CodiceFiscale.SelectAll()
    End Sub

End Class
