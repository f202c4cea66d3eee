' Manages the list of suppliers linked to the item shown on the card. AggiornaGrigliaFornitori
' rebuilds GrigliaFornitori from the TabellaFornitoriArticoli rows whose IndiceArticoloAssociatoOK
' equals Indice, and the grid's click and selection handlers copy the current row into the edit
' fields. InserisciFornitore_Click checks those fields, asks EsistenzaFornitore to reject a
' supplier code already linked to the item, then updates the row named by IndiceFornitori or
' inserts a new one. CancellaFornitore and CancellaFornitoriAssociatiArticolo delete one row or
' all of them. Every write ends by rebuilding the grid and calling PulisciCampiFornitori, while
' two flags keep grid events from acting on half-built or just-deleted rows.
Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While True, the Click handler only clears the selection. It is set right after a delete from
    ''' the image column and reset by the next MouseDown, so a Click raised through SelectionChanged
    ''' after the rebuild does nothing.
    ''' </summary>
    Dim NoGrigliaFornitoriClick As Boolean
    ''' <summary>
    ''' True while AggiornaGrigliaFornitori tears down and rebinds the grid, so the SelectionChanged
    ''' events this raises neither copy a row nor clear the fields. Both the success path and the
    ''' error path reset it.
    ''' </summary>
    Dim NonFareClickGrigliaFornitori As Boolean

    ''' <summary>
    ''' Columns are built by hand and inserted at fixed positions because the Click handler reads
    ''' cells 0 to 9 by index, and Click and CellMouseMove both treat column 10 as the delete image.
    ''' </summary>
    Public Sub AggiornaGrigliaFornitori()
        NonFareClickGrigliaFornitori = True
        GrigliaFornitori.Visible = False
        GrigliaFornitori.DataSource = Nothing
        ' DataSource is cleared first because RowCount and ColumnCount cannot be set while the
        ' grid is data-bound.
        GrigliaFornitori.RowCount = 1
        GrigliaFornitori.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Removes every column, including those inserted by the previous call, so the inserts
        ' below start from an empty grid.
        GrigliaFornitori.ColumnCount = 0
        GrigliaFornitori.Refresh()

        ' With generation off, only the eleven inserted columns appear; other table fields such as
        ' CodiceArticoloAssociato are loaded but never shown.
        GrigliaFornitori.AutoGenerateColumns = False
        Dim Conta As Integer
        Dim L_SQL As String
        ' Val turns a blank or non-numeric Indice into 0, so the query then matches rows with
        ' IndiceArticoloAssociatoOK = 0. Rows come back in ascending price order.
        L_SQL = "Select * From TabellaFornitoriArticoli WHERE IndiceArticoloAssociatoOK = " & Val(Indice.Text) & " ORDER BY PrezzoFornitore "

        Try
            Dim dtSet24 As New DataSet
            Dim DataAdapter24 As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(L_SQL, ConnessioneDB)
            ' The table name given here must match the DataMember set after binding.
            DataAdapter24.Fill(dtSet24, "TabellaFornitoriArticoli")
            Dim ColonnaIndice As New DataGridViewTextBoxColumn
            Dim ColonnaIndiceArticoloAssociatoOK As New DataGridViewTextBoxColumn
            Dim ColonnaIndiceFornitoreOK As New DataGridViewTextBoxColumn
            Dim ColonnaCodiceFornitore As New DataGridViewTextBoxColumn
            Dim ColonnaFornitore As New DataGridViewTextBoxColumn
            Dim ColonnaCodiceFornitoreArt As New DataGridViewTextBoxColumn
            Dim ColonnaPrezzoFornitore As New DataGridViewTextBoxColumn
            Dim ColonnaSconto1Fornitore As New DataGridViewTextBoxColumn
            Dim ColonnaSconto2Fornitore As New DataGridViewTextBoxColumn
            Dim ColonnaScontoFornitoreTestuale As New DataGridViewTextBoxColumn
            Dim newColButton As New DataGridViewImageColumn

            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"

            ' Conta adds one pixel to the widths of the Fornitore and Cod. Art. columns.
            Conta = 1

            ColonnaIndiceArticoloAssociatoOK.DataPropertyName = "IndiceArticoloAssociatoOK"
            ColonnaIndiceArticoloAssociatoOK.HeaderText = "IndiceArticoloAssociatoOK"
            ColonnaIndiceArticoloAssociatoOK.Name = "IndiceArticoloAssociatoOK"

            ColonnaIndiceFornitoreOK.DataPropertyName = "IndiceFornitore"
            ColonnaIndiceFornitoreOK.HeaderText = "IndiceFornitore"
            ColonnaIndiceFornitoreOK.Name = "IndiceFornitore"
            ColonnaIndiceFornitoreOK.Width = 100

            ColonnaCodiceFornitore.DataPropertyName = "CodiceFornitore"
            ColonnaCodiceFornitore.HeaderText = "Cod."
            ColonnaCodiceFornitore.Name = "CodiceFornitore"
            ColonnaCodiceFornitore.Width = 45

            ColonnaFornitore.DataPropertyName = "Fornitore"
            ColonnaFornitore.HeaderText = "Fornitore"
            ColonnaFornitore.Name = "Fornitore"
            ' With a 300-pixel Fornitore box this gives 300 + 1 - 45 = 256, so the 45-pixel Cod.
            ' column and this one together span the box plus one pixel.
            ColonnaFornitore.Width = Fornitore.Width + Conta - 45

            ColonnaCodiceFornitoreArt.DataPropertyName = "CodiceArticoloFornitore"
            ColonnaCodiceFornitoreArt.HeaderText = "Cod. Art."
            ColonnaCodiceFornitoreArt.Name = "CodiceArticoloFornitore"
            ColonnaCodiceFornitoreArt.Width = CodiceArticoloFornitore.Width + Conta + 0

            ColonnaPrezzoFornitore.DataPropertyName = "PrezzoFornitore"
            ColonnaPrezzoFornitore.HeaderText = "Imponibile"
            ColonnaPrezzoFornitore.Name = "PrezzoFornitore"
            ColonnaPrezzoFornitore.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ' The click handler reads FormattedValue, so PrezzoFornitore receives the price in
            ' this g_FormatoNumeri format, not the raw number.
            ColonnaPrezzoFornitore.DefaultCellStyle.Format = g_FormatoNumeri
            ColonnaPrezzoFornitore.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaPrezzoFornitore.Width = PrezzoFornitore.Width

            ColonnaScontoFornitoreTestuale.DataPropertyName = "ScontoFornitoreTEXT"
            ColonnaScontoFornitoreTestuale.HeaderText = "Sconti"
            ColonnaScontoFornitoreTestuale.Name = "ScontoFornitoreTEXT"
            ColonnaScontoFornitoreTestuale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ColonnaScontoFornitoreTestuale.Width = ScontoFornitoreTEXT.Width

            ColonnaSconto1Fornitore.DataPropertyName = "Sconto1Fornitore"
            ' Both numeric discount columns are hidden later but stay bound, so cells 8 and 9
            ' still carry values for the click handler.
            ColonnaSconto1Fornitore.HeaderText = ""
            ColonnaSconto1Fornitore.Name = "Sconto1Fornitore"
            ColonnaSconto1Fornitore.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaSconto1Fornitore.Width = Sconto1Fornitore.Width

            ColonnaSconto2Fornitore.DataPropertyName = "Sconto2Fornitore"
            ColonnaSconto2Fornitore.HeaderText = ""
            ColonnaSconto2Fornitore.Name = "Sconto2Fornitore"
            ColonnaSconto2Fornitore.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaSconto2Fornitore.Width = Sconto2Fornitore.Width

            ' An unbound image column: every row shows the PulsantePerImmagine image. Its width is
            ' borrowed from the CancellaTuttiCodiciABarre button.
            newColButton.Image = PulsantePerImmagine.Image
            newColButton.DataPropertyName = ""
            newColButton.HeaderText = ""
            newColButton.Name = ""
            newColButton.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            newColButton.Width = CancellaTuttiCodiciABarre.Width

            ' Each insert position is the index the rest of the file uses for that column.
            GrigliaFornitori.Columns.Insert(0, ColonnaIndice)
            GrigliaFornitori.Columns.Insert(1, ColonnaIndiceArticoloAssociatoOK)
            GrigliaFornitori.Columns.Insert(2, ColonnaIndiceFornitoreOK)
            GrigliaFornitori.Columns.Insert(3, ColonnaCodiceFornitore)
            GrigliaFornitori.Columns.Insert(4, ColonnaFornitore)
            GrigliaFornitori.Columns.Insert(5, ColonnaCodiceFornitoreArt)
            GrigliaFornitori.Columns.Insert(6, ColonnaPrezzoFornitore)
            GrigliaFornitori.Columns.Insert(7, ColonnaScontoFornitoreTestuale)
            GrigliaFornitori.Columns.Insert(8, ColonnaSconto1Fornitore)
            GrigliaFornitori.Columns.Insert(9, ColonnaSconto2Fornitore)
            GrigliaFornitori.Columns.Insert(10, newColButton)
            ' Binding happens after the columns exist, so each one picks up its field through
            ' DataPropertyName instead of new columns being generated.
            GrigliaFornitori.DataSource = dtSet24
            GrigliaFornitori.DataMember = "TabellaFornitoriArticoli"


        Catch myerror As Exception
            ' Before leaving, the grid is shown again and the rebuild flag is cleared; otherwise
            ' the grid would stay hidden and SelectionChanged would stay muted.
            MessageBox.Show(myerror.Message)
            GrigliaFornitori.Visible = True
            NonFareClickGrigliaFornitori = False
            Exit Sub
        Finally

        End Try

        ' Hidden columns remain in the grid, so their cells can still be read by index.
        GrigliaFornitori.Columns(0).Visible = False  'Indice
        GrigliaFornitori.Columns(1).Visible = False  'IndiceArticolo
        GrigliaFornitori.Columns(2).Visible = False  'IndiceFornitore
        GrigliaFornitori.Columns(8).Visible = False  'ScontoF1
        GrigliaFornitori.Columns(9).Visible = False  'ScontoF2

        ' Columns 4 to 10 cannot be sorted; the visible Cod. column 3 keeps the default mode and
        ' can still re-sort by header click.
        GrigliaFornitori.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaFornitori.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaFornitori.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaFornitori.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaFornitori.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaFornitori.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaFornitori.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaFornitori.Visible = True
        ' With no row selected and the flag cleared only afterwards, the freshly loaded first row
        ' is not copied into the fields.
        GrigliaFornitori.ClearSelection()
        NonFareClickGrigliaFornitori = False
    End Sub


    ''' <summary>
    ''' Clears the selection in the other grids of the card, then copies the current row into the
    ''' edit fields. If the current cell is the image column, it also deletes that row.
    ''' </summary>
    Private Sub GrigliaFornitori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaFornitori.Click

        ' If there is no current row, each copy line raises an error that is skipped, and
        ' execution continues to the end.
        On Error Resume Next
        GrigliaCodiciABarre.ClearSelection()
        GrigliaCodiciFatturaPA.ClearSelection()
        GrigliaMagazzini.ClearSelection()
        If NoGrigliaFornitoriClick = True Then
            GrigliaFornitori.ClearSelection()
            Exit Sub
        End If

        ' IndiceFornitori receives the link row's own Indice, which the delete and update code
        ' use. IndiceFornitore, one letter shorter, receives the supplier's index. Cell 1, the
        ' item index, is not copied.
        IndiceFornitori.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(0).FormattedValue 'Indice
        IndiceFornitore.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(2).FormattedValue 'IndiceFornitore
        CodiceFornitore.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(3).FormattedValue 'CodiceFornitore
        Fornitore.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(4).FormattedValue 'Fornitore
        CodiceArticoloFornitore.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(5).FormattedValue 'CodiceArticoloFornitore
        PrezzoFornitore.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(6).FormattedValue 'Prezzo
        ScontoFornitoreTEXT.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(7).FormattedValue 'ScontoTestuale
        Sconto1Fornitore.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(8).FormattedValue 'Sconto1
        Sconto2Fornitore.Text = GrigliaFornitori.Rows(GrigliaFornitori.CurrentRow.Index).Cells(9).FormattedValue 'Sconto2
        NoGrigliaFornitoriClick = False

        Dim L_Point As Point
        L_Point = GrigliaFornitori.CurrentCellAddress

        ' X is the column index, and 10 is the image column. The fields were filled just above, so
        ' CancellaFornitore acts on this row after confirmation. The flag then blocks further
        ' clicks until the next mouse press.
        If L_Point.X = 10 Then
            CancellaFornitore()
            NoGrigliaFornitoriClick = True
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Each real mouse press re-enables the click handler after a delete has blocked it.
    ''' </summary>
    Private Sub GrigliaFornitori_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaFornitori.MouseDown

        NoGrigliaFornitoriClick = False

    End Sub

    ''' <summary>
    ''' Keys.Escape is 27, the same as the ESC character code, so comparing the character's code
    ''' works.
    ''' </summary>
    Private Sub GrigliaFornitori_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaFornitori.KeyPress

        Dim pressedKey As Short = Asc(e.KeyChar)

        If pressedKey = Keys.Escape Then
            PulisciCampiFornitori()
            Fornitore.Focus()
        End If

    End Sub


    Private Sub GrigliaFornitori_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaFornitori.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        ' Ignored while AggiornaGrigliaFornitori is rebuilding. Otherwise a selected row is loaded
        ' through the click handler, and losing the selection clears the fields.
        If NonFareClickGrigliaFornitori = True Then
        Else
            If GrigliaFornitori.SelectedRows.Count > 0 Then
                ' The handler ignores both arguments, so any values serve here.
                GrigliaFornitori_Click("", AcceptButton)
            Else
                PulisciCampiFornitori()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter is suppressed so the grid does not move to the next row. Delete removes the row whose
    ''' Indice is in IndiceFornitori; if that is empty, CancellaFornitore only warns.
    ''' </summary>
    Private Sub GrigliaFornitori_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaFornitori.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Delete Then
            CancellaFornitore()
        End If
    End Sub

    ''' <summary>
    ''' Normalizes the discount text, then derives Sconto1Fornitore from it, or clears it when the
    ''' text is empty. Sconto2Fornitore is not touched here, unlike in InserisciFornitore_Click.
    ''' </summary>
    Private Sub ScontoFornitoreTEXT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScontoFornitoreTEXT.LostFocus

        ScontoFornitoreTEXT.Text = PulisciStringaCampoScontoTEXT(ScontoFornitoreTEXT.Text)

        If Not ScontoFornitoreTEXT.Text = "" Then
            Sconto1Fornitore.Text = CalcolaValorePercentualeDaTesto(ScontoFornitoreTEXT.Text)
        Else
            Sconto1Fornitore.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Any header click clears the edit fields, whether or not the column can sort.
    ''' </summary>
    Private Sub GrigliaFornitori_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaFornitori.ColumnHeaderMouseClick

        PulisciCampiFornitori()

    End Sub

    ''' <summary>
    ''' Requires a loaded row: Val of a blank IndiceFornitori is 0 and stops here. After
    ''' confirmation, the one row with that Indice is deleted, then the grid is rebuilt and the
    ''' fields are cleared.
    ''' </summary>
    Public Sub CancellaFornitore()
        Dim insertCommand As New OleDb.OleDbCommand

        If Val(IndiceFornitori.Text) = 0 Then
            MsgBox("Attenzione selezionare il fornitore da cancellare!", MsgBoxStyle.Critical)
            GrigliaFornitori.ClearSelection()
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare il fornitore selezionato?", vbQuestion + vbYesNo) = vbNo Then
            GrigliaFornitori.ClearSelection()
            Exit Sub
        End If

        ' g_Comando is shared with the other methods and is overwritten here.
        g_Comando = "DELETE from TabellaFornitoriArticoli where indice = " & Val(IndiceFornitori.Text)
        insertCommand.CommandText = g_Comando
        insertCommand.Connection = ConnessioneDB
        ' ConnessioneDB must already be open for ExecuteNonQuery to run.
        insertCommand.ExecuteNonQuery()

        insertCommand.Dispose()

        AggiornaGrigliaFornitori()

        PulisciCampiFornitori()
    End Sub

    ''' <summary>
    ''' NoAggiornaActivate is raised for the whole operation and lowered on each of the three exit
    ''' paths.
    ''' </summary>
    Private Sub CancellaTuttiFornitori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaTuttiFornitori.Click

        NoAggiornaActivate = True
        If GrigliaFornitori.RowCount = 0 Then
            MsgBox("Nessun fornitore da cancellare!", MsgBoxStyle.Critical)
            PulisciCampiFornitori()
            NoAggiornaActivate = False
            Exit Sub
        End If

        If MsgBox("Attenzione, cancellare tutti i fornitori associati all'articolo " & Descrizione.Text & "?", vbYesNo + vbQuestion) = vbNo Then
            PulisciCampiFornitori()
            NoAggiornaActivate = False
            Exit Sub
        End If

        ' One DELETE on the item index removes every link at once rather than row by row.
        CancellaFornitoriAssociatiArticolo()
        NoAggiornaActivate = False
    End Sub

    ''' <summary>
    ''' No confirmation is asked here; callers must ask first. A blank Indice gives Val = 0, which
    ''' deletes the rows linked to item 0.
    ''' </summary>
    Public Sub CancellaFornitoriAssociatiArticolo()
        Dim insertCommand As New OleDb.OleDbCommand

        g_Comando = "DELETE from TabellaFornitoriArticoli WHERE IndiceArticoloAssociatoOK = " & Val(Indice.Text) & ""
        insertCommand.CommandText = g_Comando
        insertCommand.Connection = ConnessioneDB
        insertCommand.ExecuteNonQuery()

        insertCommand.Dispose()

        AggiornaGrigliaFornitori()

        PulisciCampiFornitori()
    End Sub


    ''' <summary>
    ''' Validation runs in order: supplier present, price or supplier article code present, supplier
    ''' article code not equal to the item code, discount normalized, no duplicate supplier. Whether
    ''' a row with Indice = IndiceFornitori exists then decides between UPDATE and INSERT.
    ''' </summary>
    Private Sub InserisciFornitore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InserisciFornitore.Click
        Dim insertCommand As New OleDb.OleDbCommand
        Dim DataReader_beneficiario As OleDb.OleDbDataReader


        NoAggiornaActivate = True

        If Fornitore.Text = "" Then
            MsgBox("Attenzione, selezionare il fornitore da associare!", MsgBoxStyle.Critical)
            Fornitore.Focus()
            NoAggiornaActivate = False
            Exit Sub
        End If


        ' Code "ABC" with a zero price passes this check; an empty code with a zero price is
        ' rejected.
        If ConvertiInNumero(PrezzoFornitore.Text) = 0# And CodiceArticoloFornitore.Text = "" Then
            MsgBox("Attenzione, valorizzare il codice del fornitore e/o il prezzo!", MsgBoxStyle.Critical)
            CodiceArticoloFornitore.Focus()
            NoAggiornaActivate = False
            Exit Sub
        End If

        ' The comparison ignores case, so "abc12" against item "ABC12" is rejected. An empty
        ' supplier article code with an empty item code also matches, even when a price is given.
        If UCase(CodiceArticoloFornitore.Text) = UCase(Codice.Text) Then
            MsgBox("Attenzione, il codice del fornitore non può corrispondere con quello dell'articolo!", MsgBoxStyle.Critical)
            CodiceArticoloFornitore.Focus()
            NoAggiornaActivate = False
            Exit Sub
        End If

        ScontoFornitoreTEXT.Text = PulisciStringaCampoScontoTEXT(ScontoFornitoreTEXT.Text)

        If Not ScontoFornitoreTEXT.Text = "" Then
            Sconto1Fornitore.Text = CalcolaValorePercentualeDaTesto(ScontoFornitoreTEXT.Text)
            Sconto2Fornitore.Text = "" ' Non può essere ne percentuale e tantomeno combinato ma sono gestiti tutti sul campo Sconto Descrittivo
        Else
            Sconto1Fornitore.Text = ""
            Sconto2Fornitore.Text = ""
        End If

        ' When ConvertiInNumero returns 0 for the normalized discount text, all three discount
        ' fields are blanked, so nothing is stored for the discount.
        If ConvertiInNumero(ScontoFornitoreTEXT.Text) = 0 Then
            ScontoFornitoreTEXT.Text = ""
            Sconto1Fornitore.Text = ""
            Sconto2Fornitore.Text = ""
        End If

        ' The row being edited is excluded from the check, so saving it again with its own
        ' supplier code is allowed. On a duplicate, EsistenzaFornitore has already shown the
        ' message and cleared the fields.
        If EsistenzaFornitore(Val(Indice.Text), Val(IndiceFornitori.Text), Trim(CodiceFornitore.Text)) = True Then
            NoAggiornaActivate = False
            Exit Sub
        End If


        ' A new entry usually has a blank IndiceFornitori, giving Val = 0. If no row has that
        ' Indice, the INSERT branch runs.
        g_Comando = "Select Indice FROM TabellaFornitoriArticoli where indice = " & Val(IndiceFornitori.Text) & " "
        insertCommand.CommandText = g_Comando
        insertCommand.Connection = ConnessioneDB
        ' This reader stays open until after the branch is built. The cancel path closes it too.
        DataReader_beneficiario = insertCommand.ExecuteReader()

        If DataReader_beneficiario.HasRows Then

            If MsgBox("Attenzione modificare il fornitore selezionato?", vbQuestion + vbYesNo) = vbNo Then
                PulisciCampiFornitori()
                DataReader_beneficiario.Close()
                Fornitore.Focus()
                NoAggiornaActivate = False
                Exit Sub
            End If

            ' A zero price or discount is stored as NULL, not 0. Numbers go through Str, which
            ' always uses a period, so 12,5 becomes " 12.5" whatever the regional settings.
            g_Comando = "UPDATE TabellaFornitoriArticoli SET "

            g_Comando = g_Comando & "IndiceArticoloAssociatoOK = " & Val(Indice.Text) & ","
            g_Comando = g_Comando & "CodiceArticoloAssociato = '" & ConvertiInStringa(Codice.Text) & "', "

            g_Comando = g_Comando & "IndiceFornitore = " & Val(IndiceFornitore.Text) & ","
            g_Comando = g_Comando & "CodiceFornitore = '" & ConvertiInStringa(CodiceFornitore.Text) & "', "
            g_Comando = g_Comando & "Fornitore = '" & ConvertiInStringa(Trim(Fornitore.Text)) & "', "
            g_Comando = g_Comando & "CodiceArticoloFornitore = '" & ConvertiInStringa(Trim(CodiceArticoloFornitore.Text)) & "', "

            If ConvertiInNumero(PrezzoFornitore.Text) = 0 Then
                g_Comando = g_Comando & "PrezzoFornitore = null, "
            Else
                g_Comando = g_Comando & "PrezzoFornitore = " & Str(ConvertiInNumero(PrezzoFornitore.Text)) & ", "
            End If

            g_Comando = g_Comando & "ScontoFornitoreTEXT = '" & ConvertiInStringa(Trim(ScontoFornitoreTEXT.Text)) & "', "

            If ConvertiInNumero(Sconto1Fornitore.Text) = 0 Then
                g_Comando = g_Comando & "Sconto1Fornitore = null, "
            Else
                g_Comando = g_Comando & "Sconto1Fornitore = " & Str(ConvertiInNumero(Sconto1Fornitore.Text)) & ", "
            End If

            If ConvertiInNumero(Sconto2Fornitore.Text) = 0 Then
                g_Comando = g_Comando & "Sconto2Fornitore = null "
            Else
                g_Comando = g_Comando & "Sconto2Fornitore = " & Str(ConvertiInNumero(Sconto2Fornitore.Text)) & " "
            End If

            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceFornitori.Text) & " "

        Else

            g_Comando = "INSERT INTO TabellaFornitoriArticoli (IndiceArticoloAssociatoOK, CodiceArticoloAssociato, IndiceFornitore, CodiceFornitore, Fornitore, CodiceArticoloFornitore, PrezzoFornitore, ScontoFornitoreTEXT, Sconto1Fornitore, Sconto2Fornitore)"
            g_Comando = g_Comando & "VALUES ("

            g_Comando = g_Comando & "" & Val(Indice.Text) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(Codice.Text) & "', "

            g_Comando = g_Comando & "" & Val(IndiceFornitore.Text) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceFornitore.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(Fornitore.Text)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(CodiceArticoloFornitore.Text)) & "', "


            ' The same zero-to-NULL rule as in the UPDATE branch, in the column order listed
            ' above.
            If ConvertiInNumero(PrezzoFornitore.Text) = 0 Then
                g_Comando = g_Comando & "Null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(PrezzoFornitore.Text)) & ", "
            End If

            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(ScontoFornitoreTEXT.Text)) & "', "

            If ConvertiInNumero(Sconto1Fornitore.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto1Fornitore.Text)) & ", "
            End If

            If ConvertiInNumero(Sconto2Fornitore.Text) = 0 Then
                g_Comando = g_Comando & "null "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Sconto2Fornitore.Text)) & " "
            End If

            g_Comando = g_Comando & ")"

        End If
        ' The reader is closed before the same command and connection run the write.
        DataReader_beneficiario.Close()

        insertCommand.CommandText = g_Comando
        insertCommand.Connection = ConnessioneDB
        insertCommand.ExecuteNonQuery()

        insertCommand.Dispose()

        ' After the grid is rebuilt and the fields are cleared, focus returns to Fornitore, ready
        ' for the next entry.
        AggiornaGrigliaFornitori()

        PulisciCampiFornitori()
        NoAggiornaActivate = False
        Fornitore.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when another row for the same item, one whose Indice differs from
    ''' IndiceFornitoriTMP, has the same CodiceFornitore. As side effects it shows a message and
    ''' calls PulisciCampiFornitori. It compares supplier codes, not supplier article codes, so each
    ''' supplier code can be linked to an item once.
    ''' </summary>
    Public Function EsistenzaFornitore(ByVal IndiceArticoloTMP As Long, ByVal IndiceFornitoriTMP As Long, ByVal CodiceFornitoreTMP As String) As Boolean
        Dim insertCommand As New OleDb.OleDbCommand
        Dim DataReader_fornitore As OleDb.OleDbDataReader

        EsistenzaFornitore = False

        g_Comando = "Select Indice from TabellaFornitoriArticoli " & _
                    "where CodiceFornitore = '" & ConvertiInStringa(CodiceFornitoreTMP) & "' " & _
                    "and IndiceArticoloAssociatoOK = " & IndiceArticoloTMP & " " & _
                    "and Indice <> " & IndiceFornitoriTMP
        insertCommand.CommandText = g_Comando
        insertCommand.Connection = ConnessioneDB
        DataReader_fornitore = insertCommand.ExecuteReader()

        If DataReader_fornitore.HasRows Then

            ' Only HasRows decides the result; the value read is not used.
            DataReader_fornitore.Read()
            EsistenzaFornitore = True

            MsgBox("Attenzione, fornitore già inserito." & vbLf & vbCr & "Impossibile memorizzare!", vbCritical)
            PulisciCampiFornitori()

        End If
        DataReader_fornitore.Close()

    End Function


    ''' <summary>
    ''' Together with CellMouseMove, shows a hand cursor only over the delete image column and the
    ''' default cursor elsewhere.
    ''' </summary>
    Private Sub GrigliaFornitori_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaFornitori.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaFornitori_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaFornitori.CellMouseMove

        If e.ColumnIndex = 10 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Enter moves along Fornitore, CodiceArticoloFornitore, PrezzoFornitore and
    ''' ScontoFornitoreTEXT, and on the last one saves the entry.
    ''' </summary>
    Private Sub Fornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fornitore.KeyPress

        Dim pressedKey As Short = Asc(e.KeyChar)

        If pressedKey = Keys.Enter Then
            e.Handled = True
            CodiceArticoloFornitore.Focus()
        End If

        ' Overwrites the assignment above. Only character 13, Enter, is swallowed; every other key
        ' reaches the text box.
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub CodiceArticoloFornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceArticoloFornitore.KeyPress

        Dim pressedKey As Short = Asc(e.KeyChar)

        If pressedKey = Keys.Enter Then
            e.Handled = True
            PrezzoFornitore.Focus()
        End If

        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub PrezzoFornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoFornitore.KeyPress
        Dim pressedKey As Short = Asc(e.KeyChar)

        If pressedKey = Keys.Enter Then
            e.Handled = True
            ScontoFornitoreTEXT.Focus()
        End If
        ' Keys.Delete is 46, the code of the period character, so a typed period becomes a comma:
        ' typing 12.5 shows 12,5.
        If pressedKey = Keys.Delete Then
            e.KeyChar = ","c
        End If
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub ScontoFornitoreTEXT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoFornitoreTEXT.KeyPress

        Dim pressedKey As Short = Asc(e.KeyChar)

        If pressedKey = Keys.Enter Then
            e.Handled = True
            ' Enter in the discount field saves the entry as if InserisciFornitore had been
            ' clicked.
            InserisciFornitore_Click("", AcceptButton)
        End If

        If pressedKey = Keys.Delete Then
            e.KeyChar = ","c
        End If

        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

End Class
