' Drives the grid that lists registry records. Selecting a row copies its column 0 value into the
' Indice box, and a change to Indice selects the row holding that value, so the two stay in step.
' A click in column 35 deletes that record after a confirmation and a check that no documents use
' it, then removes its images and reloads the grid. Double-click or Enter puts the scroll
' position, row and index in shared globals and reopens F_SchedaAnagrafica. A header click saves
' the sort column and direction to TabellaOrdinamentoGriglia.
Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by a delete from column 35 and cleared on the next mouse press; while set, Griglia_Click
    ''' only clears the selection, so selection changes after the delete do not run the click logic
    ''' again.
    ''' </summary>
    Private NoGrigliaClick As Boolean

    ''' <summary>
    ''' Empties Indice and drops the grid selection, ignoring any error.
    ''' </summary>
    Public Sub PulisciCampi()
        On Error Resume Next
        Indice.Text = ""
        Griglia.ClearSelection()
        On Error GoTo 0
    End Sub


    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.Click
        On Error Resume Next

        ' Or evaluates both tests; the click does nothing when no row is selected or the grid has
        ' at most one column.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then
            Exit Sub
        End If
        If NoGrigliaClick Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        ' Takes the index from column 0 of the current row; writing it to Indice fires
        ' Indice_TextChanged, which selects the row with that value.
        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue

        NoGrigliaClick = False

        Dim PrimaRigaVis_tmp As Long, RigaSelezionata_tmp As Long
        Dim CellaCorrente As Point = Griglia.CurrentCellAddress
        ' Column 35 acts as the delete column, the one that gets a hand cursor in
        ' Griglia_CellMouseMove; the scroll position and row are saved first because
        ' CancellaAnagrafica reloads the grid.
        If CellaCorrente.X = 35 Then
            NoGrigliaClick = True
            PrimaRigaVis_tmp = Griglia.FirstDisplayedScrollingRowIndex
            RigaSelezionata_tmp = Griglia.CurrentRow.Index
            Call CancellaAnagrafica(Val(Indice.Text))
            ' Only nonzero values are restored, so row 0 is neither scrolled to nor reselected; an
            ' index past the end raises an error that On Error Resume Next skips.
            If PrimaRigaVis_tmp <> 0 Then Griglia.FirstDisplayedScrollingRowIndex = PrimaRigaVis_tmp
            If RigaSelezionata_tmp <> 0 Then
                Griglia.Rows(RigaSelezionata_tmp).Selected = True
                Indice.Text = Griglia.Rows(RigaSelezionata_tmp).Cells(0).FormattedValue
            End If
        End If
        On Error GoTo 0
    End Sub


    Private Sub Griglia_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Private Sub Griglia_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' The hand marks column 35 as clickable; Griglia_CellMouseLeave puts the default cursor
        ' back.
        If e.ColumnIndex = 35 Then
            Me.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub


    Private Sub Griglia_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.DoubleClick
        ' Nothing opens unless Indice holds a nonzero number.
        If Val(Indice.Text) = 0 Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The globals carry the scroll position, selected row and record index to the record card,
        ' so they must be set before it is shown.
        g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
        g_RigaSelezionataElencoAnagrafiche = Griglia.CurrentRow.Index
        g_IndiceAnagrafica = Val(Indice.Text)

        ' Closing the default instance first makes Show create a new instance that sees the
        ' globals just set, instead of bringing back a card that is already open.
        F_SchedaAnagrafica.Close()
        F_SchedaAnagrafica.Show()

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Private Sub Griglia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim Tasto As Short = Asc(e.KeyChar)

        ' 27 is the Escape key code; Escape clears the index and the selection.
        If Tasto = 27 Then
            Call PulisciCampi()
        End If
    End Sub


    Private Sub Griglia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling, which would move the
            ' current cell to the next row.
            e.SuppressKeyPress = True
            ' Any nonzero index counts as True; unlike the double-click path, this one also sets
            ' g_AperturaConInvio to mark an opening by Enter.
            If Val(Indice.Text) Then
                g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
                g_RigaSelezionataElencoAnagrafiche = Griglia.CurrentRow.Index
                g_IndiceAnagrafica = Val(Indice.Text)
                g_AperturaConInvio = True

                F_SchedaAnagrafica.Close()
                F_SchedaAnagrafica.Show()
            End If
        End If
    End Sub


    Private Sub Griglia_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown
        ' A new press ends the suppression set after a delete, so the Click that follows is
        ' handled normally.
        NoGrigliaClick = False
    End Sub


    Private Sub Griglia_SelectionChanged(sender As Object, e As System.EventArgs) Handles Griglia.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        ' Routes a selection into the click logic with arguments that Griglia_Click never reads;
        ' an empty selection clears the fields instead.
        If Griglia.SelectedRows.Count > 0 Then
            Call Griglia_Click("", AcceptButton)
        Else
            Call PulisciCampi()
        End If
    End Sub


    Private Sub Griglia_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        Call PulisciCampi()
        ' Saves the sort only for this form and grid, keyed by their names.
        Call SalvaOrdinamentoGriglia(Me.Name, Griglia.Name, e.ColumnIndex)
    End Sub

    Private Sub Indice_TextChanged(sender As Object, e As System.EventArgs) Handles Indice.TextChanged
        On Error Resume Next
        ' Zero means no record, so nothing stays selected; a -1 from TrovaRowSelezionata raises an
        ' error that On Error Resume Next skips.
        If Val(Indice.Text) = 0 Then
            Griglia.ClearSelection()
        Else
            Griglia.Rows(TrovaRowSelezionata(Val(Indice.Text))).Selected = True
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Scans the rows in order and returns the first whose column 0 matches, comparing the
    ''' formatted text with the number through Visual Basic's loose comparison, so "12" matches 12.
    ''' </summary>
    Public Function TrovaRowSelezionata(ByVal IndiceTMP As Integer) As Integer
        On Error Resume Next
        Dim ValoreInd As Integer = -1
        Dim i As Integer
        For i = 0 To Griglia.RowCount - 1
            ' Returns -1 when no row matches, so an unknown index selects no row.
            If Griglia.Rows(i).Cells(0).FormattedValue = IndiceTMP Then
                ValoreInd = i
                Exit For
            End If
        Next
        On Error GoTo 0
        Return ValoreInd
    End Function

    Public Sub SalvaOrdinamentoGriglia(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)
        Dim ConnessioneLocale As New OleDb.OleDbCommand
        Dim LettoreDati As OleDb.OleDbDataReader
        Dim ValoriParametri As New List(Of String)

        ' An unsorted grid saves nothing.
        If Griglia.SortedColumn Is Nothing Then Exit Sub

        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = ? and Griglia = ?"

        ConnessioneLocale.CommandText = g_Comando
        ConnessioneLocale.Connection = ConnessioneDB
        ConnessioneLocale.Parameters.AddWithValue("@Form", NomeForm)
        ConnessioneLocale.Parameters.AddWithValue("@Griglia", NomeGriglia)
        LettoreDati = ConnessioneLocale.ExecuteReader
        ' The lookup only needs to know whether a row exists for this form and grid; its value is
        ' never read.
        LettoreDati.Read()
        Dim EsisteRiga As Boolean = LettoreDati.HasRows
        LettoreDati.Close()
        If EsisteRiga = False Then
            '---------------------------------
            ' PREPARO IL COMANDO SQL
            '---------------------------------
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            ' OleDb binds ? markers by position, so ValoriParametri must follow the marker order:
            ' Form, Griglia, NomeColonnaDB. Colonna and Ordinamento are written into the text as
            ' numbers.
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "?,"
            ValoriParametri.Add(NomeForm)
            g_Comando = g_Comando & "?,"
            ValoriParametri.Add(NomeGriglia)
            ' The stored column is the grid's sorted column, reached through the clicked column's
            ' DataGridView, which is this grid.
            g_Comando = g_Comando & "" & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            g_Comando = g_Comando & "?,"
            ValoriParametri.Add(Griglia.Columns(NumeroColonnaCliccata).DataPropertyName)
            ' SortOrder is None 0, Ascending 1, Descending 2, so the stored value is 0 for
            ' ascending and 1 for descending.
            g_Comando = g_Comando & "" & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & ""
            g_Comando = g_Comando & ")"
        Else
            '------------------------------------
            ' PREPARO IL COMANDO SQL D'AGGIORNAMENTO
            '------------------------------------

            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            ' Five markers in order: Form, Griglia, NomeColonnaDB, then Form and Griglia again for
            ' the WHERE clause.
            g_Comando = g_Comando & "Form = ?, "
            ValoriParametri.Add(NomeForm)
            g_Comando = g_Comando & "Griglia = ?, "
            ValoriParametri.Add(NomeGriglia)
            g_Comando = g_Comando & "Colonna = " & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando = g_Comando & "NomeColonnaDB = ?, "
            ValoriParametri.Add(Griglia.Columns(NumeroColonnaCliccata).DataPropertyName)
            g_Comando = g_Comando & "Ordinamento = " & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & " "
            g_Comando = g_Comando & "WHERE Form = ? and Griglia = ?"
            ValoriParametri.Add(NomeForm)
            ValoriParametri.Add(NomeGriglia)
        End If
        LettoreDati.Close()

        '---------------------------------
        ' ESEGUO IL COMANDO SQL
        '---------------------------------
        ConnessioneLocale.CommandText = g_Comando
        ConnessioneLocale.Connection = ConnessioneDB
        ' The lookup parameters are removed so that only the list's values bind; the @p names do
        ' not matter because binding is by position.
        ConnessioneLocale.Parameters.Clear()
        For NumeroParametro As Integer = 0 To ValoriParametri.Count - 1
            ConnessioneLocale.Parameters.AddWithValue("@p" & NumeroParametro, ValoriParametri(NumeroParametro))
        Next
        ConnessioneLocale.ExecuteNonQuery()
        ConnessioneLocale.Dispose()
    End Sub


    ''' <summary>
    ''' The steps run in order: require an index, confirm, refuse if documents use the record,
    ''' delete the row, delete its images, reload the grid, reset the saved row.
    ''' </summary>
    Public Sub CancellaAnagrafica(ByVal IndiceAnagraficaSelezionata As Long)
        Dim ConnessioneLocale As New OleDb.OleDbCommand


        If Val(Indice.Text) = 0 Then
            MsgBox("Selezionare l'anagrafica da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione, cancellare l'anagrafica selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
        ' The check uses the argument, while the DELETE and the image removal read Indice;
        ' Griglia_Click passes Indice's value, so the two agree there.
        If EsistenzaAnagraficaNeiDocumenti(IndiceAnagraficaSelezionata) Then
            MsgBox("Attenzione, esistono dei movimenti che hanno come intestatario l'anagrafica selezionata, impossibile cancellare! (si può ovviare impostando l'anagrafica come non Attiva)", MsgBoxStyle.Critical)
            Exit Sub
        End If

        '---------------------------------
        ' PREPARO IL COMANDO SQL
        '---------------------------------
        g_Comando = "DELETE from TabellaAnagrafiche where indice = " & Val(Indice.Text) & " "

        '---------------------------------
        ' ESEGUO IL COMANDO SQL
        '---------------------------------
        ConnessioneLocale.CommandText = g_Comando
        ConnessioneLocale.Connection = ConnessioneDB
        ConnessioneLocale.ExecuteNonQuery()
        Catch ex As Exception
            ' On any error the method stops after the message, so the images, the grid and the
            ' fields stay as they were.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ConnessioneLocale.Dispose()
            Exit Sub
        End Try
        ConnessioneLocale.Dispose()

        ' Runs only once the record row is deleted.
        Call CancellaImmagine(Val(Indice.Text))

        Call AggiornaGriglia()
        ' Clears the saved row that the double-click and Enter paths set.
        g_RigaSelezionataElencoAnagrafiche = 0
        Call PulisciCampi()

    End Sub

    ''' <summary>
    ''' Removes every image row linked to the index with type ImmagineAnagrafica; when no row
    ''' matches, nothing is deleted and no error is raised.
    ''' </summary>
    Public Sub CancellaImmagine(ByVal IndiceDaCancellare As Long)
        Dim ConnessioneLocale As New OleDb.OleDbCommand

        '---------------------------------
        ' PREPARO IL COMANDO SQL
        '---------------------------------
        g_Comando = "DELETE from TabellaImmagini where indiceAssociato = " & IndiceDaCancellare & " and tipo = 'ImmagineAnagrafica' "

        '---------------------------------
        ' ESEGUO IL COMANDO SQL
        '---------------------------------
        ConnessioneLocale.CommandText = g_Comando
        ConnessioneLocale.Connection = ConnessioneDB
        ConnessioneLocale.ExecuteNonQuery()
        ConnessioneLocale.Dispose()
    End Sub


    Private Sub Stampa_Click(sender As System.Object, e As System.EventArgs) Handles Stampa.Click
        ConnessioneDBLSollerix.Open()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' g_ReportStampa names the report for PreparaStampa, and TimerStampa starts only after the
        ' preparation returns.
        g_ReportStampa = "StampaElencoAnagrafiche"
        Call PreparaStampa()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        TimerStampa.Start()
    End Sub

End Class
