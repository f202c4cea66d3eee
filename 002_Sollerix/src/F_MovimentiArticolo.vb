''' <summary>
''' Shows the stock movements of the article open in F_SchedaArticolo for the warehouse in
''' g_CodiceMagazzino, in a grid rebuilt from TabellaMovimentiArticoli whenever the form is
''' activated or a filter check box is released. AggiornaGrigliaMovimentiArticolo turns the check
''' boxes into SQL conditions, creates seventeen columns at fixed indexes, binds the result and then
''' calls CalcolaTotali, which runs the same conditions as a SUM query for the total boxes. Grid
''' clicks delete document-less movements and double-clicks open the source document; both save the
''' scroll position and selected row in globals so the next Activated can restore them, and
''' FormClosing resets those globals. PreparaStampa refills TabellaStampa with fixed-width text
''' lines built from the visible columns before the print preview opens, and the two export handlers
''' write the visible cells to a delimited text file.
''' </summary>
Public Class F_MovimentiArticolo
    ''' <summary>
    ''' Kept as a form field, unlike the other columns, which are local to the rebuild, so that the
    ''' Resize handler can change its width. The same instance is inserted again after every rebuild
    ''' clears the columns.
    ''' </summary>
    Dim ColumnRagioneSociale As New DataGridViewTextBoxColumn

    Private Sub F_MovimentiArticolo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The size file lives in g_CartellaCondivisa. If it is missing, or "Full" is neither "No"
        ' nor "Si", the designer size and position are kept. "No" restores the saved width and
        ' height and centres the form; "Si" maximises it.
        If System.IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division keeps the position whole. For example, a 1920x1040 working area
                ' and a 1280x800 form give Top = 520 - 400 = 120 and Left = 960 - 640 = 320.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
        F_MovimentiArticolo_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the window is shown
    End Sub

    Private Sub F_MovimentiArticolo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The grid is rebuilt on every activation. Changes made in a document opened by
        ' double-click therefore appear as soon as the user comes back to this form.
        Call AggiornaGrigliaMovimentiArticolo()
        ' Zero means "nothing saved", so row 0 is never restored. An index at or beyond the new
        ' row count is ignored; for example, a saved 12 with only 10 rows left after a delete is
        ' skipped. Only the scroll value is cleared after use; the selected-row value stays until
        ' FormClosing resets it.
        If g_PrimaRigaVisualizzataMovimentiArticolo <> 0 And g_PrimaRigaVisualizzataMovimentiArticolo < GrigliaMovimentiArticolo.RowCount Then
            GrigliaMovimentiArticolo.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzataMovimentiArticolo
            g_PrimaRigaVisualizzataMovimentiArticolo = 0
        End If
        ' Reselects the saved row and copies its hidden IndiceDocumento cell (column 1) into the
        ' text box, as a click on that row would. Focus is given to the grid both before and after
        ' the selection.
        If g_RigaSelezionataMovimentiArticolo <> 0 And g_RigaSelezionataMovimentiArticolo < GrigliaMovimentiArticolo.RowCount Then
            GrigliaMovimentiArticolo.Focus()
            GrigliaMovimentiArticolo.Rows(g_RigaSelezionataMovimentiArticolo).Selected = True
            IndiceDocumento.Text = GrigliaMovimentiArticolo.Rows(g_RigaSelezionataMovimentiArticolo).Cells(1).FormattedValue
            GrigliaMovimentiArticolo.Focus()
        End If
    End Sub

    Private Sub F_MovimentiArticolo_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' The name column is 80 pixels narrower when impegnato management is on, which matches the
        ' width of the Impeg. column that is shown only then. For example, a form 1400 wide gives
        ' 1400 - 1280 + 300 = 420 with the column, against 500 without it.
        If g_GestioneImpegnato = True Then
            ColumnRagioneSociale.Width = Me.Width - 1280 + 300
        Else
            ColumnRagioneSociale.Width = Me.Width - 1280 + 380
        End If
    End Sub

    Private Sub F_MovimentiArticolo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing both saved positions makes the next opening start from the top instead of a row
        ' from an earlier session. The current size and window state are then handed to
        ' SalvaDimensioniDelForm.
        g_RigaSelezionataMovimentiArticolo = 0
        g_PrimaRigaVisualizzataMovimentiArticolo = 0
        Call SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
    End Sub

    Private Sub F_MovimentiArticolo_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix    -    Movimenti Articolo"
        ' The company shown in the title comes from the Access file name or from the local SQL
        ' Server database name. Any other database type leaves the title without a company.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text &= "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text &= "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
            Case Else
        End Select
        Me.GrigliaMovimentiArticolo.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Me.GrigliaMovimentiArticolo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaMovimentiArticolo.DefaultCellStyle.ForeColor = Color.Black
        ' F_SchedaArticolo must already hold the article. Every rebuild and every totals query
        ' read F_SchedaArticolo.Codice again rather than the CodiceArticolo box filled here.
        Me.Titolo.Text = F_SchedaArticolo.Codice.Text & " - " & F_SchedaArticolo.Descrizione.Text
        ' The filters are restored from integers stored under one key per check box. The MouseUp
        ' handlers further down write these keys back whenever a box changes.
        Me.SoloCarico.Checked = Converti10(LeggiVarInteger("F_MovimentiArticolo_SoloCarico"))
        Me.SoloScarico.Checked = Converti10(LeggiVarInteger("F_MovimentiArticolo_SoloScarico"))
        Me.SoloOrdinatiDaCliente.Checked = Converti10(LeggiVarInteger("F_MovimentiArticolo_SoloOrdinatiDaCliente"))
        Me.SoloOrdinatiAFornitore.Checked = Converti10(LeggiVarInteger("F_MovimentiArticolo_SoloOrdinatiAFornitore"))
        Me.SoloImpegnati.Checked = Converti10(LeggiVarInteger("F_MovimentiArticolo_SoloImpegnati"))
        ' If all four movement filters come back unchecked, every box, SoloImpegnati included, is
        ' checked. This keeps the grid from opening with every movement type excluded.
        ' SoloImpegnati itself is not part of this test.
        If Me.SoloCarico.Checked = False And Me.SoloScarico.Checked = False And Me.SoloOrdinatiDaCliente.Checked = False And Me.SoloOrdinatiAFornitore.Checked = False Then
            Me.SoloCarico.Checked = True
            Me.SoloScarico.Checked = True
            Me.SoloOrdinatiDaCliente.Checked = True
            Me.SoloOrdinatiAFornitore.Checked = True
            Me.SoloImpegnati.Checked = True
        End If
        Me.CodiceArticolo.Text = F_SchedaArticolo.Codice.Text
        Me.Indice.Text = ""
        Me.IndiceDocumento.Text = ""
        ' With impegnato management on, each check box and total moves one slot left (80 and 81
        ' pixels) to make room for the SoloImpegnati/TotaleImpegnati pair at the right end.
        ' Without it, that pair is hidden.
        If g_GestioneImpegnato = True Then
            Me.SoloScarico.Location = New Point(813, 37)
            Me.SoloCarico.Location = New Point(893, 37)
            Me.SoloOrdinatiDaCliente.Location = New Point(973, 37)
            Me.SoloOrdinatiAFornitore.Location = New Point(1053, 37)
            Me.SoloImpegnati.Location = New Point(1133, 37)
            Me.TotaleCarica.Location = New Point(750, 10)
            Me.TotaleScarica.Location = New Point(831, 10)
            Me.TotaleOrdinaPerCliente.Location = New Point(912, 10)
            Me.TotaleOrdinaAFornitore.Location = New Point(993, 10)
            Me.TotaleImpegnati.Location = New Point(1074, 10)
            Me.SoloImpegnati.Visible = True
            Me.TotaleImpegnati.Visible = True
        Else
            Me.SoloScarico.Location = New Point(893, 37)
            Me.SoloCarico.Location = New Point(973, 37)
            Me.SoloOrdinatiDaCliente.Location = New Point(1053, 37)
            Me.SoloOrdinatiAFornitore.Location = New Point(1133, 37)
            Me.SoloImpegnati.Location = New Point(1213, 37)
            Me.TotaleCarica.Location = New Point(831, 10)
            Me.TotaleScarica.Location = New Point(912, 10)
            Me.TotaleOrdinaPerCliente.Location = New Point(993, 10)
            Me.TotaleOrdinaAFornitore.Location = New Point(1074, 10)
            Me.TotaleImpegnati.Location = New Point(1155, 10)
            Me.SoloImpegnati.Visible = False
            Me.TotaleImpegnati.Visible = False
        End If
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: it clears the old binding and columns, queries the
    ''' movements, creates and inserts the columns, binds the data, hides the key columns, fills the
    ''' totals and marks the rows that can be deleted. It is called from Activated, from the filter
    ''' handlers and after a delete.
    ''' </summary>
    Public Sub AggiornaGrigliaMovimentiArticolo()
        ' The grid stays hidden during the rebuild and is shown again at the end, or in the error
        ' path. The binding is dropped and the row count reduced before the columns are removed.
        Me.GrigliaMovimentiArticolo.Visible = False
        Me.GrigliaMovimentiArticolo.DataSource = Nothing
        Me.GrigliaMovimentiArticolo.RowCount = 1
        Me.GrigliaMovimentiArticolo.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Me.GrigliaMovimentiArticolo.ColumnCount = 0
        Me.GrigliaMovimentiArticolo.Refresh()
        ' With automatic columns off, binding the DataView adds no columns for the other fields
        ' returned by SELECT *. Only the seventeen columns built below appear.
        Me.GrigliaMovimentiArticolo.AutoGenerateColumns = False
        Dim Query As String
        ' Each unchecked box excludes every row that has a non-zero value in its quantity field; a
        ' checked box adds no condition. For example, with only Carico checked, the query keeps
        ' rows whose Scarica, OrdinaPerCliente and OrdinaAFornitore are all 0 or null.
        Query = "Select * From TabellaMovimentiArticoli WHERE codice = '" & ConvertiInStringa(F_SchedaArticolo.Codice.Text) & "' and CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "' "
        If Me.SoloScarico.Checked = False Then Query &= " and (Scarica = 0 or isnull(Scarica))"
        If Me.SoloCarico.Checked = False Then Query &= " and (Carica = 0 or isnull(Carica))"
        If Me.SoloOrdinatiDaCliente.Checked = False Then Query &= " and (OrdinaPerCliente = 0 or isnull(OrdinaPerCliente))"
        If Me.SoloOrdinatiAFornitore.Checked = False Then Query &= " and (OrdinaAFornitore = 0 or isnull(OrdinaAFornitore))"
        ' Newest movements come first by reference date, and rows with the same date are ordered
        ' by the higher Indice first.
        Query &= " order by DataRiferimentoMovimentoArticoli desc, Indice Desc "
        ' The query uses the single-argument isnull form of Access SQL. When the archive is in the
        ' cloud, it is passed through TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If
        ' If the query or the column setup fails, the message is shown, the grid is made visible
        ' again and the method exits. It then skips the steps below that index columns 0 to 16,
        ' and it skips the totals, which keep their previous values.
        Try
            Dim Dataset As New DataSet
            Dim DataAdapter As New OleDb.OleDbDataAdapter(Query, ConnessioneDB)
            DataAdapter.Fill(Dataset, "TabellaMovimentiArticoli")
            Dim ColumnIndice As New DataGridViewTextBoxColumn
            ColumnIndice.DataPropertyName = "Indice"
            ColumnIndice.HeaderText = "Indice"
            ColumnIndice.Name = "Indice"
            Dim ColumnIndiceDocumento As New DataGridViewTextBoxColumn
            ColumnIndiceDocumento.DataPropertyName = "IndiceDocumento"
            ColumnIndiceDocumento.HeaderText = "IndiceDocumento"
            ColumnIndiceDocumento.Name = "IndiceDocumento"
            Dim i As Integer = 1
            Dim ColumnCodiceDocumento As New DataGridViewTextBoxColumn
            ColumnCodiceDocumento.DataPropertyName = "CodiceDocumento"
            ColumnCodiceDocumento.HeaderText = "CodiceDocumento"
            ColumnCodiceDocumento.Name = "CodiceDocumento"
            ColumnCodiceDocumento.Width = 110
            Dim ColumnTipoDocumento As New DataGridViewTextBoxColumn
            ColumnTipoDocumento.DataPropertyName = "TipoDocumento"
            ColumnTipoDocumento.HeaderText = "Documento"
            ColumnTipoDocumento.Name = "TipoDocumento"
            ColumnTipoDocumento.Width = 150
            Dim ColumnNumeroDocumento As New DataGridViewTextBoxColumn
            ColumnNumeroDocumento.DataPropertyName = "NumeroDocumento"
            ColumnNumeroDocumento.HeaderText = "N°"
            ColumnNumeroDocumento.Name = "NumeroDocumento"
            ColumnNumeroDocumento.Width = 50
            ColumnNumeroDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Dim ColumnSerieDocumento As New DataGridViewTextBoxColumn
            ColumnSerieDocumento.DataPropertyName = "SerieDocumento"
            ColumnSerieDocumento.HeaderText = "S."
            ColumnSerieDocumento.Name = "SerieDocumento"
            ColumnSerieDocumento.Width = 30
            Dim ColumnDataDocumento As New DataGridViewTextBoxColumn
            ColumnDataDocumento.DataPropertyName = "DataDocumento"
            ColumnDataDocumento.HeaderText = "Data"
            ColumnDataDocumento.Name = "DataDocumento"
            ColumnDataDocumento.Width = 70
            ' This column is the shared form field. Only its binding and header are set here; its
            ' width comes from the Resize handler.
            ColumnRagioneSociale.DataPropertyName = "RagioneSociale"
            ColumnRagioneSociale.HeaderText = "Ragione Sociale"
            ColumnRagioneSociale.Name = "RagioneSociale"
            Dim ColumnPrezzo As New DataGridViewTextBoxColumn
            ColumnPrezzo.DataPropertyName = "PrezzoUnitario"
            ColumnPrezzo.HeaderText = "€ Unitario"
            ColumnPrezzo.Name = "PrezzoUnitario"
            ColumnPrezzo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnPrezzo.DefaultCellStyle.Format = g_FormatoNumeri
            ColumnPrezzo.Width = 75
            Dim ColumnDataRiferimentoMovimentoArticoli As New DataGridViewTextBoxColumn
            ColumnDataRiferimentoMovimentoArticoli.DataPropertyName = "DataRiferimentoMovimentoArticoli"
            ColumnDataRiferimentoMovimentoArticoli.HeaderText = "Data Mov."
            ColumnDataRiferimentoMovimentoArticoli.Name = "DataRiferimentoMovimentoArticoli"
            ColumnDataRiferimentoMovimentoArticoli.DefaultCellStyle.BackColor = Color.LightYellow
            ColumnDataRiferimentoMovimentoArticoli.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColumnDataRiferimentoMovimentoArticoli.Width = 70
            Dim ColumnScarica As New DataGridViewTextBoxColumn
            ColumnScarica.DataPropertyName = "Scarica"
            ColumnScarica.HeaderText = "Scarico"
            ColumnScarica.Name = "Scarica"
            ColumnScarica.Width = 80
            ColumnScarica.DefaultCellStyle.Format = g_FormatoQta
            ColumnScarica.DefaultCellStyle.BackColor = Color.LightYellow
            ColumnScarica.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnScarica.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            Dim ColumnCarica As New DataGridViewTextBoxColumn
            ColumnCarica.DataPropertyName = "Carica"
            ColumnCarica.HeaderText = "Carico"
            ColumnCarica.Name = "Carica"
            ColumnCarica.Width = 80
            ColumnCarica.DefaultCellStyle.Format = g_FormatoQta
            ColumnCarica.DefaultCellStyle.BackColor = Color.LightYellow
            ColumnCarica.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnCarica.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            Dim ColumnOrdinaPerCliente As New DataGridViewTextBoxColumn
            ColumnOrdinaPerCliente.DataPropertyName = "OrdinaPerCliente"
            ColumnOrdinaPerCliente.HeaderText = "Ord. Cl."
            ColumnOrdinaPerCliente.Name = "OrdinaPerCliente"
            ColumnOrdinaPerCliente.Width = 80
            ColumnOrdinaPerCliente.DefaultCellStyle.Format = g_FormatoQta
            ColumnOrdinaPerCliente.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim ColumnOrdinaAFornitore As New DataGridViewTextBoxColumn
            ColumnOrdinaAFornitore.DataPropertyName = "OrdinaAFornitore"
            ColumnOrdinaAFornitore.HeaderText = "Ord. For."
            ColumnOrdinaAFornitore.Name = "OrdinaAFornitore"
            ColumnOrdinaAFornitore.Width = 80
            ColumnOrdinaAFornitore.DefaultCellStyle.Format = g_FormatoQta
            ColumnOrdinaAFornitore.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim ColumnImpegnati As New DataGridViewTextBoxColumn
            ColumnImpegnati.DataPropertyName = "Impegna"
            ColumnImpegnati.HeaderText = "Impeg."
            ColumnImpegnati.Name = "Impegna"
            ColumnImpegnati.Width = 80
            ColumnImpegnati.DefaultCellStyle.Format = g_FormatoQta
            ColumnImpegnati.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColumnImpegnati.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnImpegnati.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            Dim ColumnEvasi As New DataGridViewTextBoxColumn
            ColumnEvasi.DataPropertyName = "TotaleEvasi"
            ColumnEvasi.HeaderText = "Evasi"
            ColumnEvasi.Name = "TotaleEvasi"
            ColumnEvasi.Width = 50
            ColumnEvasi.DefaultCellStyle.Format = g_FormatoQta
            ColumnEvasi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The last column has an empty name and shows ImmagineBianca by default. After
            ' binding, document-less rows receive PulsantePerImmagine instead, which turns this
            ' column into the delete button.
            Dim ColumnPulsanteCancella As New DataGridViewImageColumn
            ColumnPulsanteCancella.Image = Me.ImmagineBianca.Image
            ColumnPulsanteCancella.DataPropertyName = ""
            ColumnPulsanteCancella.HeaderText = ""
            ColumnPulsanteCancella.Name = ""
            ColumnPulsanteCancella.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColumnPulsanteCancella.Width = 30
            ' The insertion order fixes the indexes the rest of the form reads by number: 0
            ' Indice, 1 IndiceDocumento, 2 CodiceDocumento, 7 RagioneSociale (given extra print
            ' width), 14 Impegna and 16 the image column. Changing this order means updating every
            ' Cells or Columns index in the click, print and export code.
            Me.GrigliaMovimentiArticolo.Columns.Insert(0, ColumnIndice)
            Me.GrigliaMovimentiArticolo.Columns.Insert(1, ColumnIndiceDocumento)
            Me.GrigliaMovimentiArticolo.Columns.Insert(2, ColumnCodiceDocumento)
            Me.GrigliaMovimentiArticolo.Columns.Insert(3, ColumnTipoDocumento)
            Me.GrigliaMovimentiArticolo.Columns.Insert(4, ColumnNumeroDocumento)
            Me.GrigliaMovimentiArticolo.Columns.Insert(5, ColumnSerieDocumento)
            Me.GrigliaMovimentiArticolo.Columns.Insert(6, ColumnDataDocumento)
            Me.GrigliaMovimentiArticolo.Columns.Insert(7, ColumnRagioneSociale)
            Me.GrigliaMovimentiArticolo.Columns.Insert(8, ColumnPrezzo)
            Me.GrigliaMovimentiArticolo.Columns.Insert(9, ColumnDataRiferimentoMovimentoArticoli)
            Me.GrigliaMovimentiArticolo.Columns.Insert(10, ColumnScarica)
            Me.GrigliaMovimentiArticolo.Columns.Insert(11, ColumnCarica)
            Me.GrigliaMovimentiArticolo.Columns.Insert(12, ColumnOrdinaPerCliente)
            Me.GrigliaMovimentiArticolo.Columns.Insert(13, ColumnOrdinaAFornitore)
            Me.GrigliaMovimentiArticolo.Columns.Insert(14, ColumnImpegnati)
            Me.GrigliaMovimentiArticolo.Columns.Insert(15, ColumnEvasi)
            Me.GrigliaMovimentiArticolo.Columns.Insert(16, ColumnPulsanteCancella)
            ' The data is bound only after all columns exist, so each column picks up its field
            ' through DataPropertyName.
            Me.GrigliaMovimentiArticolo.DataSource = Dataset.Tables("TabellaMovimentiArticoli").DefaultView
        Catch exc As Exception
            MessageBox.Show(exc.Message)
            Me.GrigliaMovimentiArticolo.Visible = True
            Exit Sub
        Finally
        End Try
        ' The three key columns stay readable through Cells(0) to Cells(2) for the click handlers.
        ' Because they are hidden, print and export, which test Visible, leave them out. The
        ' Impeg. column follows the impegnato setting.
        Me.GrigliaMovimentiArticolo.Columns(0).Visible = False
        Me.GrigliaMovimentiArticolo.Columns(1).Visible = False
        Me.GrigliaMovimentiArticolo.Columns(2).Visible = False
        Me.GrigliaMovimentiArticolo.Columns(14).Visible = g_GestioneImpegnato
        ' Sorting is disabled so the rows keep the query's date order. A header click only clears
        ' the selection.
        For AL = 0 To 16
            GrigliaMovimentiArticolo.Columns(AL).SortMode = DataGridViewColumnSortMode.NotSortable
        Next AL
        ' The totals are computed after binding, from the same filter state as the grid.
        Call CalcolaTotali()
        ' A row whose IndiceDocumento evaluates to 0 is a movement not tied to any document. Only
        ' those rows get the active image, and only they can be deleted by click; double-click
        ' opens nothing for them.
        For Cnt = 0 To GrigliaMovimentiArticolo.RowCount - 1
            If Val(GrigliaMovimentiArticolo.Rows(Cnt).Cells(1).FormattedValue) = 0 Then
                GrigliaMovimentiArticolo.Rows(Cnt).Cells(16).Value = PulsantePerImmagine.Image
            End If
        Next Cnt
        GrigliaMovimentiArticolo.Visible = True
        ' No row is left selected after a rebuild. Activated reselects the saved row after this
        ' method returns.
        GrigliaMovimentiArticolo.ClearSelection()
    End Sub

    Private Sub GrigliaMovimentiArticolo_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaMovimentiArticolo.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaMovimentiArticolo_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaMovimentiArticolo.CellMouseMove
        ' Errors are ignored because And does not short-circuit: Rows(e.RowIndex) is evaluated
        ' even for header cells, where the row index is -1 and the lookup throws.
        On Error Resume Next
        ' The hand cursor appears only over column 16 of a document-less row, the same rows that
        ' received the delete image.
        If e.ColumnIndex = 16 And Val(GrigliaMovimentiArticolo.Rows(e.RowIndex).Cells(1).FormattedValue) = 0 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
        On Error GoTo 0
    End Sub

    Private Sub GrigliaMovimentiArticolo_Click(sender As Object, e As System.EventArgs) Handles GrigliaMovimentiArticolo.Click
        ' Errors are ignored, for instance when CurrentRow is Nothing on an empty grid.
        On Error Resume Next
        Dim Comando As New OleDb.OleDbCommand
        Dim Query As String
        ' The hidden Indice (column 0) is the movement's key, and the DELETE below reads it back
        ' from this text box. The hidden IndiceDocumento (column 1) marks whether the row belongs
        ' to a document.
        Indice.Text = GrigliaMovimentiArticolo.Rows(GrigliaMovimentiArticolo.CurrentRow.Index).Cells(0).FormattedValue
        IndiceDocumento.Text = GrigliaMovimentiArticolo.Rows(GrigliaMovimentiArticolo.CurrentRow.Index).Cells(1).FormattedValue
        ' Deletion happens only when the current cell is the image column of a row with
        ' IndiceDocumento 0. Rows that come from a document cannot be deleted here.
        If (GrigliaMovimentiArticolo.CurrentCellAddress.X = 16 And Val(GrigliaMovimentiArticolo.Rows(GrigliaMovimentiArticolo.CurrentRow.Index).Cells(1).FormattedValue) = 0) Then
            ' The scroll position and row are saved before the confirmation so that the Activated
            ' handler can put the user back on the same spot once the grid has been rebuilt.
            g_PrimaRigaVisualizzataMovimentiArticolo = GrigliaMovimentiArticolo.FirstDisplayedScrollingRowIndex
            g_RigaSelezionataMovimentiArticolo = GrigliaMovimentiArticolo.CurrentRow.Index
            If MsgBox("Cancellare il movimento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' The movement row is deleted by its key. AggiornaSaldoArticolo is then called for
                ' the article and warehouse, and only after that is the grid rebuilt. Answering No
                ' leaves everything unchanged, apart from the saved positions.
                Query = "DELETE from TabellaMovimentiArticoli where indice = " & Val(Indice.Text)
                Comando.CommandText = Query
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
                AggiornaSaldoArticolo(ConvertiInStringa(CodiceArticolo.Text), g_CodiceMagazzino)
                Call AggiornaGrigliaMovimentiArticolo()
            End If
        End If
        On Error GoTo 0
    End Sub

    Private Sub GrigliaMovimentiArticolo_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaMovimentiArticolo.ColumnHeaderMouseClick
        Me.IndiceDocumento.Text = ""
        Me.GrigliaMovimentiArticolo.ClearSelection()
    End Sub

    ''' <summary>
    ''' Stores the sort state of the grid in TabellaOrdinamentoGriglia, with one row per Form and
    ''' Griglia pair. It updates that row if it exists and inserts it otherwise. The grid must have
    ''' a sorted column, because SortedColumn.Index is read in both branches.
    ''' </summary>
    Public Sub SalvaOrdinamentoGrigliaMovimentiArticolo(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)
        Dim Comando As New OleDb.OleDbCommand
        Dim ReadComando As OleDb.OleDbDataReader
        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ReadComando = Comando.ExecuteReader
        ' After one Read, HasRows decides between INSERT and UPDATE. The reader is closed before
        ' the same command object and connection run the chosen statement.
        ReadComando.Read()
        If Not ReadComando.HasRows Then
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando &= "VALUES ("
            g_Comando &= "'" & ConvertiInStringa(NomeForm) & "',"
            g_Comando &= "'" & ConvertiInStringa(NomeGriglia) & "',"
            g_Comando &= "" & Val(GrigliaMovimentiArticolo.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            g_Comando &= "'" & ConvertiInStringa(GrigliaMovimentiArticolo.Columns(NumeroColonnaCliccata).DataPropertyName) & "',"
            ' SortOrder is None = 0, Ascending = 1 and Descending = 2, so the stored value is -1,
            ' 0 or 1. For example, a descending sort is saved as 1. The column index comes from
            ' the grid's sorted column, not from the clicked column, while the field name comes
            ' from the clicked column.
            g_Comando &= "" & Val(GrigliaMovimentiArticolo.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & ""
            g_Comando &= ")"
        Else
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando &= "Form = '" & ConvertiInStringa(NomeForm) & "', "
            g_Comando &= "Griglia = '" & ConvertiInStringa(NomeGriglia) & "', "
            g_Comando &= "Colonna = " & Val(GrigliaMovimentiArticolo.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando &= "NomeColonnaDB = '" & ConvertiInStringa(GrigliaMovimentiArticolo.Columns(NumeroColonnaCliccata).DataPropertyName) & "', "
            g_Comando &= "Ordinamento = " & Val(GrigliaMovimentiArticolo.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & " "
            g_Comando &= "WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        End If
        ReadComando.Close()
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the document behind a movement, chosen by the code in the hidden column 2. The
    ''' target's index is placed in a global first, and the scroll position and row are saved for
    ''' the return to this form.
    ''' </summary>
    Private Sub GrigliaMovimentiArticolo_DoubleClick(sender As Object, e As System.EventArgs) Handles GrigliaMovimentiArticolo.DoubleClick
        On Error Resume Next
        IndiceDocumento.Text = GrigliaMovimentiArticolo.Rows(GrigliaMovimentiArticolo.CurrentRow.Index).Cells(1).FormattedValue
        ' A document-less movement has no document to open.
        If Val(IndiceDocumento.Text) = 0 Then
            Exit Sub
        End If
        g_ModificatoMovimentoArticolo = True
        g_PrimaRigaVisualizzataMovimentiArticolo = GrigliaMovimentiArticolo.FirstDisplayedScrollingRowIndex
        g_RigaSelezionataMovimentiArticolo = GrigliaMovimentiArticolo.CurrentRow.Index
        ' "INV" opens the inventory, "SP" the production sheet, "SPA" the article transfer, and
        ' "INT" or "RIP" the assistance sheet. Any other code is treated as an ordinary document
        ' and goes to F_Documenti.
        Select Case GrigliaMovimentiArticolo.Rows(GrigliaMovimentiArticolo.CurrentRow.Index).Cells(2).FormattedValue
            Case "INV"
                g_IndiceInventario = Val(IndiceDocumento.Text)
                ' Closing the default instance before Show means a new instance is created after
                ' its index global has been set, rather than reusing a form already open on
                ' another record.
                F_Inventario.Close()
                F_Inventario.Show()
            Case "SP"
                g_IndiceSchedaProduzione = Val(IndiceDocumento.Text)
                F_SchedaProduzione.Close()
                F_SchedaProduzione.Show()
            Case "SPA"
                g_IndiceSchedaSpostamentoArticoli = Val(IndiceDocumento.Text)
                F_SpostamentoArticoli.Close()
                F_SpostamentoArticoli.Show()
            Case "INT", "RIP"
                g_IndiceSchedaAssistenza = Val(IndiceDocumento.Text)
                F_SchedaAssistenza.Close()
                F_SchedaAssistenza.Show()
            Case Else
                g_IndiceDocumento = Val(IndiceDocumento.Text)
                F_Documenti.Close()
                F_Documenti.Show()
        End Select
        ' The selection is cleared once the document is open; Activated restores the saved row
        ' when focus returns here.
        Me.IndiceDocumento.Text = ""
        Me.GrigliaMovimentiArticolo.ClearSelection()
        On Error GoTo 0
    End Sub

    Private Sub GrigliaMovimentiArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaMovimentiArticolo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing Enter stops the grid from moving the current cell to the next row.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub GrigliaMovimentiArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaMovimentiArticolo.KeyPress
        ' Character 27 is Escape. It clears the selected document and the grid selection, the same
        ' as a header click.
        Select Case Asc(e.KeyChar)
            Case 27
                Me.IndiceDocumento.Text = ""
                Me.GrigliaMovimentiArticolo.ClearSelection()
        End Select
    End Sub

    Private Sub GrigliaMovimentiArticolo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaMovimentiArticolo.MouseUp
        Me.IndiceDocumento.Text = ""
    End Sub

    Private Sub SoloScarico_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloScarico.MouseUp
        ' Boolean.GetHashCode gives 1 for True and 0 for False, the integer that Load reads back
        ' for this check box. The grid is then rebuilt with the new filter.
        Call ScriviVarInteger("F_MovimentiArticolo_SoloScarico", Me.SoloScarico.Checked.GetHashCode)
        Call AggiornaGrigliaMovimentiArticolo()
    End Sub

    Private Sub SoloSoloCarico_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloCarico.MouseUp
        Call ScriviVarInteger("F_MovimentiArticolo_SoloCarico", Me.SoloCarico.Checked.GetHashCode)
        Call AggiornaGrigliaMovimentiArticolo()
    End Sub

    Private Sub SoloOrdinatiAFornitore_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloOrdinatiAFornitore.MouseUp
        Call ScriviVarInteger("F_MovimentiArticolo_SoloOrdinatiAFornitore", Me.SoloOrdinatiAFornitore.Checked.GetHashCode)
        Call AggiornaGrigliaMovimentiArticolo()
    End Sub

    Private Sub SoloOrdinatiDaCliente_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloOrdinatiDaCliente.MouseUp
        Call ScriviVarInteger("F_MovimentiArticolo_SoloOrdinatiDaCliente", Me.SoloOrdinatiDaCliente.Checked.GetHashCode)
        Call AggiornaGrigliaMovimentiArticolo()
    End Sub

    Private Sub SoloImpegnati_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloImpegnati.MouseUp
        Call ScriviVarInteger("F_MovimentiArticolo_SoloImpegnati", Me.SoloImpegnati.Checked.GetHashCode)
        Call AggiornaGrigliaMovimentiArticolo()
    End Sub

    Private Sub Stampa_Click(sender As System.Object, e As System.EventArgs) Handles Stampa.Click
        ' TabellaStampa has to be filled before the preview form is shown. The report name is set
        ' first and the wait cursor covers the filling.
        g_ReportStampa = "StampaGenericaO"
        Me.Cursor = Cursors.WaitCursor
        PreparaStampa()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds TabellaStampa as plain text lines: the print date, the title, a dash line, a bold
    ''' header, one line per grid row and a closing dash line. Hidden columns and the last column
    ''' never appear. Each row is inserted with its own statement on ConnessioneDB.
    ''' </summary>
    Public Sub PreparaStampa()
        Dim Comando As New OleDb.OleDbCommand
        ' Converts pixel widths into character counts. The division gives a Double, which Integer
        ' assignment rounds: 150 / 7 = 21.4 becomes 21, 110 / 7 = 15.7 becomes 16, and 80 / 7 =
        ' 11.4 becomes 11.
        Dim FattoreMoltiplicatore As Long = 7
        g_Comando = "DELETE from TabellaStampa "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        Dim StringaStampa As String
        Dim StringaScrittura As String
        Dim Numero As Integer
        Dim Larghezza As Integer

        StringaScrittura = "Data di stampa: " & Date.Now.Date
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(StringaScrittura) & "', '" & ConvertiTrueFalse(False) & "')"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        StringaScrittura = "Movimenti articolo: " & Titolo.Text
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(StringaScrittura) & "', '" & ConvertiTrueFalse(False) & "')"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        StringaScrittura = "------------------------------------------------------------------------------------------------------------------------------------------------------------"
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(StringaScrittura) & "', " & ConvertiTrueFalse(False) & ")"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        If GrigliaMovimentiArticolo.Rows.Count > 0 Then

            StringaScrittura = ""
            ' The loop stops at ColumnCount - 2, which leaves out column 16, the delete image. The
            ' header uses the same width rule as the data lines so that the separators line up.
            For Numero = 0 To GrigliaMovimentiArticolo.ColumnCount - 2
                Larghezza = Int(GrigliaMovimentiArticolo.Columns(Numero).Width) / FattoreMoltiplicatore
                ' Column 7, the company name, gets 16 extra characters on top of its pixel-derived
                ' width.
                If Numero = 7 Then
                    Larghezza = Larghezza + 16
                End If
                If GrigliaMovimentiArticolo.Columns(Numero).Visible = True Then
                    StringaScrittura &= LSet(GrigliaMovimentiArticolo.Columns(Numero).HeaderText, Larghezza) & "|"
                End If
            Next Numero
            g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
            ' Lines are cut to 255 characters, so with wide columns the rightmost ones can be
            ' missing from the printout. Only the header line is marked bold.
            g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(StringaScrittura, 1, 255)) & "', " & ConvertiTrueFalse(True) & ")"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            For NumeroRiga = 0 To GrigliaMovimentiArticolo.RowCount - 1

                StringaScrittura = ""
                For NumeroColonna = 0 To GrigliaMovimentiArticolo.ColumnCount - 2
                    Larghezza = Int(GrigliaMovimentiArticolo.Columns(NumeroColonna).Width) / FattoreMoltiplicatore
                    If NumeroColonna = 7 Then
                        Larghezza = Larghezza + 16
                    End If
                    If GrigliaMovimentiArticolo.Columns(NumeroColonna).Visible = True Then
                        ' The column alignment decides the padding. NotSet pads on the right with
                        ' LSet and MiddleRight pads on the left with RSet. Both functions also
                        ' truncate text longer than the width.
                        If GrigliaMovimentiArticolo.Columns(NumeroColonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                            StringaStampa = GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue
                            StringaScrittura &= LSet(StringaStampa, Larghezza) & "|"
                        End If
                        If GrigliaMovimentiArticolo.Columns(NumeroColonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                            StringaStampa = GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue
                            StringaScrittura &= RSet(StringaStampa, Larghezza) & "|"
                        End If
                        If GrigliaMovimentiArticolo.Columns(NumeroColonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                            StringaStampa = GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue
                            ' Centring example: NumeroDocumento is 50 pixels, giving 7 characters.
                            ' For "12", (7 - 2) / 2 = 2.5 rounds to 2 leading spaces, and LSet
                            ' pads the result to seven characters. Math.Max keeps the space count
                            ' at 0 when the text is longer than the width.
                            StringaScrittura &= LSet(Space(Math.Max(0, (Larghezza - Len(StringaStampa)) / 2)) & StringaStampa, Larghezza) & "|"
                        End If
                    End If
                Next NumeroColonna

                g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
                g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(StringaScrittura, 1, 255)) & "', " & ConvertiTrueFalse(False) & ")"
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()

            Next NumeroRiga

        End If

        StringaScrittura = "------------------------------------------------------------------------------------------------------------------------------------------------------------"
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(StringaScrittura) & "', " & ConvertiTrueFalse(False) & ")"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' Sums the five quantity fields with the same article, warehouse and filter conditions as the
    ''' grid, and shows each total with g_DecimaliQta decimals. It then greys out each total whose
    ''' filter is unchecked.
    ''' </summary>
    Public Sub CalcolaTotali()
        Dim Comando As New OleDb.OleDbCommand
        Dim Query As String
        Dim ReadComando As OleDb.OleDbDataReader
        Query = "Select sum(Scarica) as TotaleScarica, sum(Carica) as TotaleCarica, sum(OrdinaPerCliente) as TotaleOrdinaPerCliente, sum(OrdinaAFornitore) as TotaleOrdinaAFornitore, sum(Impegna) as TotaleImpegnati From TabellaMovimentiArticoli WHERE codice = '" & ConvertiInStringa(F_SchedaArticolo.Codice.Text) & "' and CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "' "
        If Me.SoloScarico.Checked = False Then Query &= " and (Scarica = 0 or isnull(Scarica))"
        If Me.SoloCarico.Checked = False Then Query &= " and (Carica = 0 or isnull(Carica))"
        If Me.SoloOrdinatiDaCliente.Checked = False Then Query &= " and (OrdinaPerCliente = 0 or isnull(OrdinaPerCliente))"
        If Me.SoloOrdinatiAFornitore.Checked = False Then Query &= " and (OrdinaAFornitore = 0 or isnull(OrdinaAFornitore))"
        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If
        Comando.CommandText = Query
        Comando.Connection = ConnessioneDB
        ReadComando = Comando.ExecuteReader()
        ' An aggregate query without GROUP BY returns a single row. When no movement matches, each
        ' SUM is null, and the box shows zero formatted like the other totals.
        If ReadComando.HasRows Then
            ReadComando.Read()
            If Not IsDBNull(ReadComando("TotaleScarica")) Then
                TotaleScarica.Text = FormatNumber(ConvertiInNumeroPerDB(ReadComando("TotaleScarica")), g_DecimaliQta)
            Else
                TotaleScarica.Text = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliQta)
            End If
            If Not IsDBNull(ReadComando("TotaleCarica")) Then
                TotaleCarica.Text = FormatNumber(ConvertiInNumeroPerDB(ReadComando("TotaleCarica")), g_DecimaliQta)
            Else
                TotaleCarica.Text = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliQta)
            End If
            If Not IsDBNull(ReadComando("TotaleOrdinaPerCliente")) Then
                TotaleOrdinaPerCliente.Text = FormatNumber(ConvertiInNumeroPerDB(ReadComando("TotaleOrdinaPerCliente")), g_DecimaliQta)
            Else
                TotaleOrdinaPerCliente.Text = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliQta)
            End If
            If Not IsDBNull(ReadComando("TotaleOrdinaAFornitore")) Then
                TotaleOrdinaAFornitore.Text = FormatNumber(ConvertiInNumeroPerDB(ReadComando("TotaleOrdinaAFornitore")), g_DecimaliQta)
            Else
                TotaleOrdinaAFornitore.Text = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliQta)
            End If
            If Not IsDBNull(ReadComando("TotaleImpegnati")) Then
                TotaleImpegnati.Text = FormatNumber(ConvertiInNumeroPerDB(ReadComando("TotaleImpegnati")), g_DecimaliQta)
            Else
                TotaleImpegnati.Text = FormatNumber(ConvertiInNumeroPerDB("0"), g_DecimaliQta)
            End If
        End If
        ReadComando.Close()
        ' An unchecked filter excludes every row with a non-zero value in that field, so its total
        ' can only be zero. The box is disabled to show this. TotaleImpegnati is not enabled or
        ' disabled here.
        If Me.SoloScarico.Checked = False Then
            TotaleScarica.Enabled = False
        Else
            TotaleScarica.Enabled = True
        End If
        If Me.SoloCarico.Checked = False Then
            TotaleCarica.Enabled = False
        Else
            TotaleCarica.Enabled = True
        End If
        If Me.SoloOrdinatiDaCliente.Checked = False Then
            TotaleOrdinaPerCliente.Enabled = False
        Else
            TotaleOrdinaPerCliente.Enabled = True
        End If
        If Me.SoloOrdinatiAFornitore.Checked = False Then
            TotaleOrdinaAFornitore.Enabled = False
        Else
            TotaleOrdinaAFornitore.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The menu export always uses a tab delimiter. It is available only when g_Attivato is set;
    ''' otherwise the license form opens modally. A successful export is logged unless operation
    ''' logging is disabled.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaToolStripMenuItem.Click
        On Error GoTo fine
        Dim Stringa As String
        Dim NumeroRiga As Integer
        Dim NumeroColonna As Integer
        Dim PercorsoNuovoFileTestoDaSalvare As String
        Dim StrDelimitatore As String
        Dim StringaPerFileTesto As String
        Dim Test As Boolean
        Stringa = ""
        StrDelimitatore = ""
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Critical)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        If Me.GrigliaMovimentiArticolo.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        StrDelimitatore = vbTab
        ' The progress bar counts grid rows; its value goes up by one after each line is written.
        ProgressBarMenu.Maximum = Me.GrigliaMovimentiArticolo.RowCount
        ProgressBarMenu.Value = 0
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = "Movimenti Articolo (cod. " & CodiceArticolo.Text & ")"
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PercorsoNuovoFileTestoDaSalvare = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        ' The writer creates or overwrites the chosen file.
        Dim ObjWriter As New System.IO.StreamWriter(PercorsoNuovoFileTestoDaSalvare)
        For NumeroRiga = 0 To Me.GrigliaMovimentiArticolo.RowCount - 1
            StringaPerFileTesto = ""
            Stringa = ""
            For NumeroColonna = 0 To Me.GrigliaMovimentiArticolo.ColumnCount - 1
                ' Each row keeps only the visible columns whose cells are not images, so the
                ' hidden keys and the delete column are left out. Boolean cells would be written
                ' as 1 or 0, and other cells are trimmed and passed to
                ' PulisciStringaPerEsportazioniInTXT.
                If Me.GrigliaMovimentiArticolo.Columns(NumeroColonna).Visible = True And Not Me.GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name = "Image" Then
                    If Me.GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name = "Boolean" Then
                        If Me.GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue = "True" Then
                            Stringa = "1"
                        Else
                            Stringa = "0"
                        End If
                    Else
                        Stringa = PulisciStringaPerEsportazioniInTXT(Trim(GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue))
                    End If
                    ' The delimiter goes only between values, so a line has no leading or trailing
                    ' separator.
                    If StringaPerFileTesto = "" Then
                        StringaPerFileTesto = Stringa
                    Else
                        StringaPerFileTesto &= StrDelimitatore & Stringa
                    End If
                End If
            Next NumeroColonna
            ObjWriter.WriteLine(StringaPerFileTesto)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint during long exports.
            System.Windows.Forms.Application.DoEvents()
        Next NumeroRiga
        ObjWriter.Close()
        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Esportazione movimenti articoli", False)
        End If
        Me.Cursor = Cursors.Default
        ' Test is True only after an error has been handled, so the completion message appears
        ' only for an export with no errors.
        If Test = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If
        ' The timer resets the progress bar to zero and stops itself on its first tick.
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
' Error number 57 shows "File in uso!" and ends the export. Any other error shows the warning
' once, sets Test so it is not repeated, and uses Resume Next so writing continues with the next
' statement.
fine:
        If Err().Number = 57 Then
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Test = False Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If
        Test = True
        Resume Next
    End Sub

    ''' <summary>
    ''' Works like the menu export but without the activation check or the log entry. The delimiter
    ''' comes from the two option buttons; if neither is checked, it stays empty and the values are
    ''' written side by side.
    ''' </summary>
    Private Sub Esporta_Click(sender As Object, e As EventArgs) Handles Esporta.Click
        On Error GoTo fine
        Dim Stringa As String
        Dim NumeroRiga As Integer
        Dim NumeroColonna As Integer
        Dim PercorsoNuovoFileTestoDaSalvare As String
        Dim StrDelimitatore As String
        Dim StringaPerFileTesto As String
        Dim Test As Boolean
        Stringa = ""
        StrDelimitatore = ""
        If Me.GrigliaMovimentiArticolo.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If DelimitatorePuntoeVirgola.Checked = True Then StrDelimitatore = ";"
        If DelimitatoreTab.Checked = True Then StrDelimitatore = vbTab
        ProgressBarMenu.Maximum = Me.GrigliaMovimentiArticolo.RowCount
        ProgressBarMenu.Value = 0
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = "Movimenti Articolo (cod. " & CodiceArticolo.Text & ")"
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PercorsoNuovoFileTestoDaSalvare = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim ObjWriter As New System.IO.StreamWriter(PercorsoNuovoFileTestoDaSalvare)
        For NumeroRiga = 0 To Me.GrigliaMovimentiArticolo.RowCount - 1
            StringaPerFileTesto = ""
            Stringa = ""
            For NumeroColonna = 0 To Me.GrigliaMovimentiArticolo.ColumnCount - 1
                If Me.GrigliaMovimentiArticolo.Columns(NumeroColonna).Visible = True And Not Me.GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name = "Image" Then
                    If Me.GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name = "Boolean" Then
                        If Me.GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue = "True" Then
                            Stringa = "1"
                        Else
                            Stringa = "0"
                        End If
                    Else
                        Stringa = PulisciStringaPerEsportazioniInTXT(Trim(GrigliaMovimentiArticolo.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue))
                    End If
                    If StringaPerFileTesto = "" Then
                        StringaPerFileTesto = Stringa
                    Else
                        StringaPerFileTesto &= StrDelimitatore & Stringa
                    End If
                End If
            Next NumeroColonna
            ObjWriter.WriteLine(StringaPerFileTesto)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            System.Windows.Forms.Application.DoEvents()
        Next NumeroRiga
        ObjWriter.Close()
        Me.Cursor = Cursors.Default
        If Test = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
fine:
        ' Same handling as the menu export: error number 57 ends the export with "File in uso!",
        ' and any other error warns once and continues with the next statement.
        If Err().Number = 57 Then
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Test = False Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If
        Test = True
        Resume Next
    End Sub

    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next
        ' The text is placed in g_TestoInformazioni before F_Informazioni is shown modally. Any
        ' error from the dialog is ignored.
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    Private Sub TimerProgressBarEsportazione_Tick(sender As Object, e As EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

End Class
