' Lets the user build lists of contract, convention and reception references in unbound
' DataGridView grids. Each grid is fed by a date box, a number box and three code boxes, and
' pressing Enter moves focus from one box to the next and, from the last box, adds the row. Adding
' a row rejects an empty or already-listed number, blanks an invalid date, writes the five trimmed
' values, clears the boxes and reruns ControllaErrori. Selection is wiped everywhere except column
' 5, so in the convention and reception grids a selected row there counts as a delete request,
' followed by CancellaAssociazioniNonCollegate and ControllaErrori. Every change in row count also
' calls AbilitaDisabilitaPulsanteAssociazioni, and the date boxes exchange a value with
' F_Calendario through g_DataSelezionata.
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

#Region "Contratto"

    Private Sub InserisciContratto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The number is the only required field: a blank or all-space value stops the insert
        ' before anything else runs and returns focus to the number box.
        If Trim(NumeroContratto.Text) = "" Then
            MsgBox("Valorizzare il numero contratto!", MsgBoxStyle.Critical)
            NumeroContratto.Focus()
            Exit Sub
        End If

        ' An unreadable date does not block the insert; the box is blanked, so the row is stored
        ' with an empty date instead.
        If Not IsDateCris(DataContratto.Text) Then
            DataContratto.Text = ""
        End If

        ' Linear scan of every existing row comparing the trimmed number with the text shown in
        ' column 1. For example, typing " 45 " when a row already shows "45" is refused, because
        ' stored numbers are trimmed as well.
        For Indice As Integer = 0 To GrigliaContratto.RowCount - 1
            If Trim(NumeroContratto.Text) = GrigliaContratto.Rows(Indice).Cells(1).FormattedValue Then
                MsgBox("Esiste già il numero inserito!", MsgBoxStyle.Critical)
                NumeroContratto.Focus()
                Exit Sub
            End If
        Next

        ' Rows.Add raises RowsAdded, so the associations button is refreshed before the new cells
        ' are filled in.
        GrigliaContratto.Rows.Add()
        ' Values are written by index into the last row, expected to be the one just added. The
        ' column order is date, number, commessa code, CUP and CIG, the same order the grid
        ' layouts below create.
        GrigliaContratto.Rows(GrigliaContratto.RowCount - 1).Cells(0).Value = Trim(DataContratto.Text)
        GrigliaContratto.Rows(GrigliaContratto.RowCount - 1).Cells(1).Value = Trim(NumeroContratto.Text)
        GrigliaContratto.Rows(GrigliaContratto.RowCount - 1).Cells(2).Value = Trim(CodiceCommessaContratto.Text)
        GrigliaContratto.Rows(GrigliaContratto.RowCount - 1).Cells(3).Value = Trim(CodiceCUPContratto.Text)
        GrigliaContratto.Rows(GrigliaContratto.RowCount - 1).Cells(4).Value = Trim(CodiceCIGContratto.Text)

        'svuota i campi sulla scheda
        PulisciCampiContratto()
        ' ControllaErrori is rerun after every add or remove, so its outcome follows the current
        ' grid contents.
        ControllaErrori()

        ' Focus goes back to the date box, ready for the next entry.
        DataContratto.Focus()
        ' Leaving no row selected keeps a later click from being read as a pending delete.
        GrigliaContratto.ClearSelection()

    End Sub
    ''' <summary>
    ''' A double-click only drops any selection; it neither edits nor removes rows.
    ''' </summary>
    Private Sub GrigliaContratto_DoubleClick(sender As Object, e As EventArgs) Handles GrigliaContratto.DoubleClick

        GrigliaContratto.ClearSelection()

    End Sub
    Private Sub NumeroContratto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Key code 13 is Enter. It advances to the commessa code box instead of acting inside the
        ' number box.
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCommessaContratto.Focus()
        End If
        ' Handled is true only for Enter, so that keystroke is swallowed while every other key
        ' types normally.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter here advances to the CUP box, continuing the date, number, commessa, CUP, CIG
    ''' sequence.
    ''' </summary>
    Private Sub CodiceCommessaContratto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCommessaContratto.KeyPress
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCUPContratto.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter here advances to the CIG box, the last one in the sequence.
    ''' </summary>
    Private Sub CodiceCUPContratto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCUPContratto.KeyPress
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCIGContratto.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter in the last box submits the entry through the same insert routine as the button, so
    ''' all of its checks apply. Handled is not set in this handler.
    ''' </summary>
    Private Sub CodiceCIGContratto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCIGContratto.KeyPress
        If CShort(Asc(e.KeyChar)) = 13 Then
            ' The insert routine reads neither argument; they are passed only to fit its
            ' signature.
            InserisciContratto_Click("", AcceptButton)
        End If
    End Sub
    Private Sub GrigliaContratto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaContratto.MouseUp
        ' Selection survives only when the current cell is in column 5. Anywhere else it is
        ' cleared, so ordinary clicks never leave a row highlighted.
        If GrigliaContratto.CurrentCellAddress.X <> 5 Then
            GrigliaContratto.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' The same rule is applied on SelectionChanged, so selections made with the keyboard are also
    ''' cleared unless they are on column 5.
    ''' </summary>
    Private Sub GrigliaContratto_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrigliaContratto.SelectionChanged
        If GrigliaContratto.CurrentCellAddress.X <> 5 Then
            GrigliaContratto.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' RowsAdded and RowsRemoved fire for single inserts, single deletes and clear-all alike, so
    ''' the associations button is recomputed after every change in row count.
    ''' </summary>
    Private Sub GrigliaContratto_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaContratto.RowsAdded
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
    Private Sub GrigliaContratto_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaContratto.RowsRemoved
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
    ''' <summary>
    ''' Enter confirms the date: the text is replaced by ConvertiInDataSenzaMsgbox's result and
    ''' blanked if IsDateCris rejects it, then focus moves on to the number box.
    ''' </summary>
    Private Sub DataContratto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            DataContratto.Text = ConvertiInDataSenzaMsgbox(DataContratto.Text)
            If Not IsDateCris(DataContratto.Text) Then
                DataContratto.Text = ""
            End If
            NumeroContratto.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' g_DataSelezionata is a shared slot. It is seeded with the current text before the modal
    ''' calendar opens and read back after the calendar closes; an empty value leaves the box
    ''' unchanged.
    ''' </summary>
    Private Sub DataContratto_DoubleClick(sender As Object, e As EventArgs)
        ' Any runtime error while showing the calendar falls through silently, so the box keeps
        ' its earlier text.
        On Error Resume Next
        g_DataSelezionata = DataContratto.Text
        F_Calendario.ShowDialog()
        If Not g_DataSelezionata = "" Then
            DataContratto.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Leaving the box applies the same conversion and check as Enter, so a date that is tabbed
    ''' past is treated like a confirmed one.
    ''' </summary>
    Private Sub DataContratto_LostFocus(sender As Object, e As EventArgs)
        DataContratto.Text = ConvertiInDataSenzaMsgbox(DataContratto.Text)
        If Not IsDateCris(DataContratto.Text) Then
            DataContratto.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Empties the five convention entry boxes; it is called after each insert and after clear-all.
    ''' </summary>
    Public Sub PulisciCampiConvenzione()
        DataConvenzione.Text = ""
        NumeroConvenzione.Text = ""
        CodiceCommessaConvenzione.Text = ""
        CodiceCUPConvenzione.Text = ""
        CodiceCIGConvenzione.Text = ""
    End Sub
    ''' <summary>
    ''' Rebuilds the convention grid layout from scratch: five text columns, one image column, and
    ''' no sorting. Existing columns are dropped first, so any rows on the grid do not survive a
    ''' call.
    ''' </summary>
    Public Sub DimensionaGrigliaConvenzione()

        'Impostazione Dimensione e colore carattere griglia

        'questa riga non serve in quanto la griglia non si fa riempire tramite ADO, ma si controlla da sola con .Rows.Add
        'per anticipare la dimensione carattere deve essere messo prima della definizione delle colonne, 
        'prima della creazione della prima riga

        GrigliaConvenzione.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!,
         System.Drawing.FontStyle.Regular)
        GrigliaConvenzione.DefaultCellStyle.ForeColor = Color.Black

        GrigliaConvenzione.Visible = False 'per fare il trucco sulla larghezza
        ' The grid must be unbound before RowCount and ColumnCount can be set; the grid throws if
        ' they are set while a data source is attached.
        GrigliaConvenzione.DataSource = Nothing
        GrigliaConvenzione.RowCount = 1
        ' Removing the columns left from an earlier call lets the inserts below start again from
        ' index 0.
        GrigliaConvenzione.ColumnCount = 0
        GrigliaConvenzione.Refresh()

        Dim TestoPrimaColonna As New DataGridViewTextBoxColumn
        TestoPrimaColonna.HeaderText = "Data"
        ' Each column takes the width of an entry box, so the grid lines up with the entry row
        ' above it; the date column takes DataOrdini's width.
        TestoPrimaColonna.Width = DataOrdini.Width

        Dim TestoSecondaColonna As New DataGridViewTextBoxColumn
        TestoSecondaColonna.HeaderText = "N°"
        TestoSecondaColonna.Width = NumeroConvenzione.Width

        Dim TestoTerzaColonna As New DataGridViewTextBoxColumn
        TestoTerzaColonna.HeaderText = "Codice Commessa / Convenzione"
        ' The commessa column is 3 pixels wider than its box, so a 120-pixel box gives a 123-pixel
        ' column.
        TestoTerzaColonna.Width = CodiceCommessaConvenzione.Width + 3

        Dim TestoQuartaColonna As New DataGridViewTextBoxColumn
        TestoQuartaColonna.HeaderText = "Cod. CUP"
        TestoQuartaColonna.Width = CodiceCUPConvenzione.Width

        Dim TestoQuintaColonna As New DataGridViewTextBoxColumn
        TestoQuintaColonna.HeaderText = "Cod. CIG"
        TestoQuintaColonna.Width = CodiceCIGConvenzione.Width

        ' The image column acts as a per-row delete button, and each cell shows the picture from
        ' PulsantePerImmagine.
        Dim PulsanteDaCliccare As New DataGridViewImageColumn

        PulsanteDaCliccare.Image = PulsantePerImmagine.Image
        PulsanteDaCliccare.DataPropertyName = ""
        PulsanteDaCliccare.HeaderText = ""
        PulsanteDaCliccare.Name = ""
        PulsanteDaCliccare.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The delete column matches the width of the clear-all button.
        PulsanteDaCliccare.Width = CancellaTuttoConvenzione.Width

        'defisce l'ordine delle colonne
        GrigliaConvenzione.Columns.Insert(0, TestoPrimaColonna)
        ' These insert positions fix the indices used elsewhere: column 1 for the duplicate-number
        ' check and column 5 for delete clicks and cursor changes.
        GrigliaConvenzione.Columns.Insert(1, TestoSecondaColonna)
        GrigliaConvenzione.Columns.Insert(2, TestoTerzaColonna)
        GrigliaConvenzione.Columns.Insert(3, TestoQuartaColonna)
        GrigliaConvenzione.Columns.Insert(4, TestoQuintaColonna)
        GrigliaConvenzione.Columns.Insert(5, PulsanteDaCliccare)

        'disabilita l'ordinamento del datagridview al click sulle colonne 
        'ed evita che venga colorato il titolo della colonna
        Dim UltimaColonna As Integer = GrigliaConvenzione.ColumnCount - 1
        Dim Colonna As Integer
        For Colonna = 0 To UltimaColonna
            GrigliaConvenzione.Columns(Colonna).SortMode = DataGridViewColumnSortMode.NotSortable
        Next Colonna

        GrigliaConvenzione.Visible = True
        ' The grid starts with nothing highlighted, so no delete request is pending.
        GrigliaConvenzione.ClearSelection()

    End Sub
    Private Sub GrigliaConvenzione_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)
        ' The cursor is reset whenever the pointer leaves a cell, so the hand shape does not stay
        ' on after leaving column 5.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub GrigliaConvenzione_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs)
        ' The hand cursor marks column 5 as clickable. It also appears over that column's header,
        ' where ColumnIndex is 5 and RowIndex is -1.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub GrigliaConvenzione_Click(sender As Object, e As System.EventArgs)

        On Error Resume Next 'se sulla griglia clicchi fuori da una riga, dà errore
        Dim Colonna As System.Drawing.Point
        ' CurrentCellAddress is (-1, -1) when there is no current cell, so the column test below
        ' fails and nothing is deleted.
        Colonna = GrigliaConvenzione.CurrentCellAddress

        ' Because selection survives only on column 5, a selected row here means the user clicked
        ' the delete image. And evaluates both sides, so ControllaSeEsisteUnaRigaSelezionata is
        ' called, with the grid's Name, even when the column is not 5.
        If Colonna.X = 5 And ControllaSeEsisteUnaRigaSelezionata(GrigliaConvenzione.Name.ToString) Then
            ' Answering No keeps the row and clears the selection, so the request does not stay
            ' pending.
            If MsgBox("Attenzione, eliminare la convenzione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                GrigliaConvenzione.ClearSelection()
                Exit Sub
            End If
            ' Removes the current row; RowsRemoved then refreshes the associations button.
            GrigliaConvenzione.Rows.RemoveAt(GrigliaConvenzione.CurrentRow.Index)

            'cancella eventuali associazioni rimaste senza convenzione
            CancellaAssociazioniNonCollegate()
            ' ControllaErrori runs after the association cleanup, so it sees both the shorter grid
            ' and the pruned associations.
            ControllaErrori()
        End If

        'fa perdere il focus  alla textbox riportando tutto nel colore normale
        GrigliaConvenzione.ClearSelection()
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Clear-all asks for confirmation first; answering No leaves the grid and the entry boxes
    ''' untouched.
    ''' </summary>
    Private Sub CancellaTuttoConvenzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Attenzione, eliminare tutte le convenzioni?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Setting RowCount to 0 drops every row in one step, and RowsRemoved fires so the
        ' associations button follows.
        GrigliaConvenzione.RowCount = 0
        ' The entry boxes are emptied too, so no half-typed convention remains after clear-all.
        PulisciCampiConvenzione()

        'cancella eventuali associazioni rimaste senza convenzione e cambia lo stato delle associazioni 
        CancellaAssociazioniNonCollegate()
        ' The same order as a single delete: associations are pruned first, then errors are
        ' rechecked.
        ControllaErrori()

        GrigliaConvenzione.ClearSelection()
    End Sub
    ''' <summary>
    ''' Same flow as the contract insert: required number, blanked invalid date, duplicate check,
    ''' then the five trimmed values.
    ''' </summary>
    Private Sub InserisciConvenzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Trim(NumeroConvenzione.Text) = "" Then
            MsgBox("Valorizzare il numero convenzione!", MsgBoxStyle.Critical)
            NumeroConvenzione.Focus()
            Exit Sub
        End If

        If Not IsDateCris(DataConvenzione.Text) Then
            DataConvenzione.Text = ""
        End If

        ' The duplicate check compares against column 1 of every convention row, case for case as
        ' shown.
        For Indice As Integer = 0 To GrigliaConvenzione.RowCount - 1
            If Trim(NumeroConvenzione.Text) = GrigliaConvenzione.Rows(Indice).Cells(1).FormattedValue Then
                MsgBox("Esiste già il numero inserito!", MsgBoxStyle.Critical)
                NumeroConvenzione.Focus()
                Exit Sub
            End If
        Next

        ' RowsAdded fires here, before the five cells below are written.
        GrigliaConvenzione.Rows.Add()
        GrigliaConvenzione.Rows(GrigliaConvenzione.RowCount - 1).Cells(0).Value = Trim(DataConvenzione.Text)
        GrigliaConvenzione.Rows(GrigliaConvenzione.RowCount - 1).Cells(1).Value = Trim(NumeroConvenzione.Text)
        GrigliaConvenzione.Rows(GrigliaConvenzione.RowCount - 1).Cells(2).Value = Trim(CodiceCommessaConvenzione.Text)
        GrigliaConvenzione.Rows(GrigliaConvenzione.RowCount - 1).Cells(3).Value = Trim(CodiceCUPConvenzione.Text)
        GrigliaConvenzione.Rows(GrigliaConvenzione.RowCount - 1).Cells(4).Value = Trim(CodiceCIGConvenzione.Text)

        'svuota i campi sulla scheda
        PulisciCampiConvenzione()
        ' Rerun after the boxes are cleared, so the check reflects the grid with the new
        ' convention in it.
        ControllaErrori()

        DataConvenzione.Focus()
        GrigliaConvenzione.ClearSelection()

    End Sub
    ''' <summary>
    ''' Double-click only clears the selection, as in the contract grid.
    ''' </summary>
    Private Sub GrigliaConvenzione_DoubleClick(sender As Object, e As EventArgs)

        GrigliaConvenzione.ClearSelection()

    End Sub
    ''' <summary>
    ''' Enter moves from the number box to the commessa code box and is swallowed.
    ''' </summary>
    Private Sub NumeroConvenzione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCommessaConvenzione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter moves on to the CUP box and is swallowed.
    ''' </summary>
    Private Sub CodiceCommessaConvenzione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCUPConvenzione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter moves on to the CIG box and is swallowed.
    ''' </summary>
    Private Sub CodiceCUPConvenzione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCUPConvenzione.KeyPress
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCIGConvenzione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter in the CIG box submits the convention; Handled is not set in this handler.
    ''' </summary>
    Private Sub CodiceCIGConvenzione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCIGConvenzione.KeyPress
        If CShort(Asc(e.KeyChar)) = 13 Then
            InserisciConvenzione_Click("", AcceptButton)
        End If
    End Sub
    ''' <summary>
    ''' Selection is kept only on column 5, the delete image, so a selected row always means a
    ''' delete request.
    ''' </summary>
    Private Sub GrigliaConvenzione_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If GrigliaConvenzione.CurrentCellAddress.X <> 5 Then
            GrigliaConvenzione.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' Keyboard-driven selection changes obey the same column 5 rule.
    ''' </summary>
    Private Sub GrigliaConvenzione_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GrigliaConvenzione.CurrentCellAddress.X <> 5 Then
            GrigliaConvenzione.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' The associations button is refreshed whenever a convention row appears.
    ''' </summary>
    Private Sub GrigliaConvenzione_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
    ''' <summary>
    ''' The associations button is also refreshed when one or all convention rows are removed.
    ''' </summary>
    Private Sub GrigliaConvenzione_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
    ''' <summary>
    ''' Enter normalizes the date through ConvertiInDataSenzaMsgbox, blanks it if IsDateCris rejects
    ''' it, then moves focus to the number box.
    ''' </summary>
    Private Sub DataConvenzione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            DataConvenzione.Text = ConvertiInDataSenzaMsgbox(DataConvenzione.Text)
            If Not IsDateCris(DataConvenzione.Text) Then
                DataConvenzione.Text = ""
            End If
            NumeroConvenzione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Shares g_DataSelezionata with F_Calendario as the contract date does; an empty value
    ''' returned after the dialog keeps the current text.
    ''' </summary>
    Private Sub DataConvenzione_DoubleClick(sender As Object, e As EventArgs)
        On Error Resume Next
        g_DataSelezionata = DataConvenzione.Text
        F_Calendario.ShowDialog()
        If Not g_DataSelezionata = "" Then
            DataConvenzione.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' The same check as Enter, applied when focus leaves the box.
    ''' </summary>
    Private Sub DataConvenzione_LostFocus(sender As Object, e As EventArgs)
        DataConvenzione.Text = ConvertiInDataSenzaMsgbox(DataConvenzione.Text)
        If Not IsDateCris(DataConvenzione.Text) Then
            DataConvenzione.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Empties the five reception entry boxes after an insert or a clear-all.
    ''' </summary>
    Public Sub PulisciCampiRicezione()
        DataRicezione.Text = ""
        NumeroRicezione.Text = ""
        CodiceCommessaRicezione.Text = ""
        CodiceCUPRicezione.Text = ""
        CodiceCIGRicezione.Text = ""
    End Sub
    ''' <summary>
    ''' Same layout as the convention grid, with widths taken from the reception boxes; any existing
    ''' rows are lost when the columns are dropped.
    ''' </summary>
    Public Sub DimensionaGrigliaRicezione()

        'Impostazione Dimensione e colore carattere griglia

        'questa riga non serve in quanto la griglia non si fa riempire tramite ADO, ma si controlla da sola con .Rows.Add
        'per anticipare la dimensione carattere deve essere messo prima della definizione delle colonne, 
        'prima della creazione della prima riga

        GrigliaRicezione.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!,
         System.Drawing.FontStyle.Regular)
        GrigliaRicezione.DefaultCellStyle.ForeColor = Color.Black

        GrigliaRicezione.Visible = False 'per fare il trucco sulla larghezza
        ' Unbinding is required before the row and column counts can be set.
        GrigliaRicezione.DataSource = Nothing
        GrigliaRicezione.RowCount = 1
        ' Clears the columns from any earlier call, so the inserts begin at index 0.
        GrigliaRicezione.ColumnCount = 0
        GrigliaRicezione.Refresh()

        Dim TestoPrimaColonna As New DataGridViewTextBoxColumn
        TestoPrimaColonna.HeaderText = "Data"
        TestoPrimaColonna.Width = DataOrdini.Width

        Dim TestoSecondaColonna As New DataGridViewTextBoxColumn
        TestoSecondaColonna.HeaderText = "N°"
        TestoSecondaColonna.Width = NumeroRicezione.Width

        Dim TestoTerzaColonna As New DataGridViewTextBoxColumn
        TestoTerzaColonna.HeaderText = "Codice Commessa / Convenzione"
        ' Three pixels wider than its box, as in the convention grid.
        TestoTerzaColonna.Width = CodiceCommessaRicezione.Width + 3

        Dim TestoQuartaColonna As New DataGridViewTextBoxColumn
        TestoQuartaColonna.HeaderText = "Cod. CUP"
        TestoQuartaColonna.Width = CodiceCUPRicezione.Width

        Dim TestoQuintaColonna As New DataGridViewTextBoxColumn
        TestoQuintaColonna.HeaderText = "Cod. CIG"
        TestoQuintaColonna.Width = CodiceCIGRicezione.Width

        Dim PulsanteDaCliccare As New DataGridViewImageColumn

        PulsanteDaCliccare.Image = PulsantePerImmagine.Image
        PulsanteDaCliccare.DataPropertyName = ""
        PulsanteDaCliccare.HeaderText = ""
        PulsanteDaCliccare.Name = ""
        PulsanteDaCliccare.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The delete column takes the width of the reception clear-all button.
        PulsanteDaCliccare.Width = CancellaTuttoRicezione.Width

        'defisce l'ordine delle colonne
        GrigliaRicezione.Columns.Insert(0, TestoPrimaColonna)
        ' Column 1 holds the number for the duplicate check, and column 5 holds the delete image.
        GrigliaRicezione.Columns.Insert(1, TestoSecondaColonna)
        GrigliaRicezione.Columns.Insert(2, TestoTerzaColonna)
        GrigliaRicezione.Columns.Insert(3, TestoQuartaColonna)
        GrigliaRicezione.Columns.Insert(4, TestoQuintaColonna)
        GrigliaRicezione.Columns.Insert(5, PulsanteDaCliccare)

        'disabilita l'ordinamento del datagridview al click sulle colonne 
        'ed evita che venga colorato il titolo della colonna
        Dim UltimaColonna As Integer = GrigliaRicezione.ColumnCount - 1
        Dim Colonna As Integer
        For Colonna = 0 To UltimaColonna
            GrigliaRicezione.Columns(Colonna).SortMode = DataGridViewColumnSortMode.NotSortable
        Next Colonna

        GrigliaRicezione.Visible = True
        ' The grid starts with no selection, so no delete is pending.
        GrigliaRicezione.ClearSelection()

    End Sub
    Private Sub GrigliaRicezione_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)
        ' Restores the default cursor when the pointer leaves a cell.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub GrigliaRicezione_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs)
        ' The hand cursor appears only over the delete column.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub GrigliaRicezione_Click(sender As Object, e As System.EventArgs)

        On Error Resume Next 'se sulla griglia clicchi fuori da una riga, dà errore

        Dim Colonna As System.Drawing.Point
        ' Reads (-1, -1) when there is no current cell, so the column 5 test fails.
        Colonna = GrigliaRicezione.CurrentCellAddress

        ' A selected row on column 5 is the delete request; ControllaSeEsisteUnaRigaSelezionata is
        ' called with this grid's Name either way.
        If Colonna.X = 5 And ControllaSeEsisteUnaRigaSelezionata(GrigliaRicezione.Name.ToString) Then
            ' Answering No clears the selection and leaves the grid unchanged.
            If MsgBox("Attenzione, eliminare la riga?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                GrigliaRicezione.ClearSelection()
                Exit Sub
            End If
            ' Removes the current row; RowsRemoved refreshes the associations button.
            GrigliaRicezione.Rows.RemoveAt(GrigliaRicezione.CurrentRow.Index)
            'cancella eventuali associazioni rimaste senza convenzione
            CancellaAssociazioniNonCollegate()
            ' The check runs after the association cleanup, so it sees the final state.
            ControllaErrori()
        End If

        'fa perdere il focus  alla textbox riportando tutto nel colore normale
        GrigliaRicezione.ClearSelection()
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' After confirmation, empties the grid and the entry boxes, then prunes associations and
    ''' rechecks errors, in that order.
    ''' </summary>
    Private Sub CancellaTuttoRicezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Attenzione, eliminare tutte le ricezioni?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Setting RowCount to 0 removes every reception row at once.
        GrigliaRicezione.RowCount = 0
        PulisciCampiRicezione()
        'cancella eventuali associazioni rimaste senza convenzione e cambia lo stato delle associazioni 
        CancellaAssociazioniNonCollegate()
        ControllaErrori()
        GrigliaRicezione.ClearSelection()
    End Sub
    ''' <summary>
    ''' Same insert flow; the number is required and an invalid date is stored blank.
    ''' </summary>
    Private Sub InserisciRicezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Trim(NumeroRicezione.Text) = "" Then
            MsgBox("Valorizzare il numero!", MsgBoxStyle.Critical)
            NumeroRicezione.Focus()
            Exit Sub
        End If

        If Not IsDateCris(DataRicezione.Text) Then
            DataRicezione.Text = ""
        End If

        ' Each reception row's column 1 text is compared with the trimmed number to refuse
        ' duplicates.
        For Indice As Integer = 0 To GrigliaRicezione.RowCount - 1
            If Trim(NumeroRicezione.Text) = GrigliaRicezione.Rows(Indice).Cells(1).FormattedValue Then
                MsgBox("Esiste già il numero inserito!", MsgBoxStyle.Critical)
                NumeroRicezione.Focus()
                Exit Sub
            End If
        Next

        ' Adding the row raises RowsAdded before its cells are written.
        GrigliaRicezione.Rows.Add()
        GrigliaRicezione.Rows(GrigliaRicezione.RowCount - 1).Cells(0).Value = Trim(DataRicezione.Text)
        GrigliaRicezione.Rows(GrigliaRicezione.RowCount - 1).Cells(1).Value = Trim(NumeroRicezione.Text)
        GrigliaRicezione.Rows(GrigliaRicezione.RowCount - 1).Cells(2).Value = Trim(CodiceCommessaRicezione.Text)
        GrigliaRicezione.Rows(GrigliaRicezione.RowCount - 1).Cells(3).Value = Trim(CodiceCUPRicezione.Text)
        GrigliaRicezione.Rows(GrigliaRicezione.RowCount - 1).Cells(4).Value = Trim(CodiceCIGRicezione.Text)

        'svuota i campi sulla scheda
        PulisciCampiRicezione()
        ' Errors are rechecked with the new reception row in place.
        ControllaErrori()

        DataRicezione.Focus()
        GrigliaRicezione.ClearSelection()

    End Sub
    ''' <summary>
    ''' Double-click only drops the selection.
    ''' </summary>
    Private Sub GrigliaRicezione_DoubleClick(sender As Object, e As EventArgs)

        GrigliaRicezione.ClearSelection()

    End Sub
    ''' <summary>
    ''' Enter moves on to the commessa code box and is swallowed.
    ''' </summary>
    Private Sub NumeroRicezione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCommessaRicezione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter moves on to the CUP box.
    ''' </summary>
    Private Sub CodiceCommessaRicezione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCUPRicezione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter moves on to the CIG box.
    ''' </summary>
    Private Sub CodiceCUPRicezione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            CodiceCIGRicezione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Enter in the last box runs the reception insert, with all its checks.
    ''' </summary>
    Private Sub CodiceCIGRicezione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            InserisciRicezione_Click("", AcceptButton)
        End If
    End Sub
    ''' <summary>
    ''' Only column 5 keeps a selection.
    ''' </summary>
    Private Sub GrigliaRicezione_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If GrigliaRicezione.CurrentCellAddress.X <> 5 Then
            GrigliaRicezione.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' The same rule applies to keyboard selection changes.
    ''' </summary>
    Private Sub GrigliaRicezione_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GrigliaRicezione.CurrentCellAddress.X <> 5 Then
            GrigliaRicezione.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' The associations button follows added reception rows.
    ''' </summary>
    Private Sub GrigliaRicezione_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
    ''' <summary>
    ''' The associations button follows removed reception rows, including a clear-all.
    ''' </summary>
    Private Sub GrigliaRicezione_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
    ''' <summary>
    ''' Enter normalizes and checks the date, then moves to the number box.
    ''' </summary>
    Private Sub DataRicezione_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CShort(Asc(e.KeyChar)) = 13 Then
            DataRicezione.Text = ConvertiInDataSenzaMsgbox(DataRicezione.Text)
            If Not IsDateCris(DataRicezione.Text) Then
                DataRicezione.Text = ""
            End If
            NumeroRicezione.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    ''' <summary>
    ''' Opens the calendar seeded with the current text; an empty value returned keeps the existing
    ''' date.
    ''' </summary>
    Private Sub DataRicezione_DoubleClick(sender As Object, e As EventArgs)
        On Error Resume Next
        g_DataSelezionata = DataRicezione.Text
        F_Calendario.ShowDialog()
        If Not g_DataSelezionata = "" Then
            DataRicezione.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Checks the date again on losing focus, blanking it if it is invalid.
    ''' </summary>
    Private Sub DataRicezione_LostFocus(sender As Object, e As EventArgs)
        DataRicezione.Text = ConvertiInDataSenzaMsgbox(DataRicezione.Text)
        If Not IsDateCris(DataRicezione.Text) Then
            DataRicezione.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Empties the five Fatture entry boxes, following the same pattern as the other clear
    ''' routines.
    ''' </summary>
    Public Sub PulisciCampiFatture()
        DataFatture.Text = ""
        NumeroFatture.Text = ""
        CodiceCommessaFatture.Text = ""
        CodiceCUPFatture.Text = ""
        CodiceCIGFatture.Text = ""
    End Sub

#End Region

End Class
