' Maintains the document references (type, date, number, commessa/convenzione code, CUP, CIG) held
' in TabellaDatiAggiuntiviPA for the invoice whose index is in g_IndiceFatturaDaEsportareInviare,
' along with a few other controls of the export form. The edit fields feed one save handler, which
' updates or inserts depending on the hidden IndiceSelezionatoRiferimentoDocumenti field. Clicking
' a grid row fills that field and the edit fields from the row's cells, and clicking the image
' column deletes the row. After each save or delete the code clears the fields, reloads the grid
' from the database and calls ControllaErrori. The NoGrigliaClick flag is shared by the Click and
' MouseDown handlers, and the grid's row count sets whether ApriAssociazioni is enabled.
Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    Private Sub CancellaTuttoRiferimentiDocumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaTuttoRiferimentiDocumenti.Click
        Dim Cmd As New OleDb.OleDbCommand
        If MsgBox("Attenzione, eliminare tutti i riferimenti?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Deletes by IndiceDocumento, so every reference of the current invoice is removed,
        ' whichever row is selected in the grid.
        g_Comando = "DELETE from TabellaDatiAggiuntiviPA where IndiceDocumento = " & g_IndiceFatturaDaEsportareInviare
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione di tutti i riferimenti fattura (ID Fattura: " & g_IndiceFatturaDaEsportareInviare & ")", False)
        End If

        ' Clearing the fields first also empties IndiceSelezionatoRiferimentoDocumenti, so the
        ' next save starts as a new entry.
        PulisciCampiRiferimentiDocumenti()
        AggiornaGrigliaRiferimentiDocumenti(g_IndiceFatturaDaEsportareInviare)

        ' Runs after the grid has been reloaded, so it works on the table's new contents.
        ControllaErrori()

        GrigliaRiferimentiDocumenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Save handler for the edit fields, also reached by Enter from the number and CIG fields. It
    ''' looks up the hidden selected Indice: a matching row means an update after confirmation,
    ''' otherwise a new row is inserted. With no row selected the hidden field is empty, Val gives
    ''' 0, and the lookup runs for Indice = 0.
    ''' </summary>
    Private Sub InserisciRiferimentiDocumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciRiferimentiDocumenti.Click
        Dim Cmd As New OleDb.OleDbCommand
        Dim rec As OleDb.OleDbDataReader

        ' The number is the only field that must be filled; the codes may stay empty.
        If Trim(NumeroRiferimentiDocumenti.Text) = "" Then
            MsgBox("Valorizzare il numero del documento di riferimento!", MsgBoxStyle.Critical)
            NumeroRiferimentiDocumenti.Focus()
            Exit Sub
        End If

        ' An unreadable date is blanked here rather than rejected, and is then written as Null
        ' below.
        If Not IsDateCris(DataRiferimentiDocumenti.Text) Then
            DataRiferimentiDocumenti.Text = ""
        End If

        ' The duplicate check on type plus number applies only to new entries. For example, adding
        ' type "A" with number "5" when that pair is already listed is refused, but editing a
        ' selected row (nonzero Indice) skips the check.
        If EsistenzaDocumentoInGrigliaRiferimenti(TipoRiferimentiDocumenti.Text, NumeroRiferimentiDocumenti.Text) And Val(IndiceSelezionatoRiferimentoDocumenti.Text) = 0 Then
            MsgBox("Riferimento già presente, impossibile aggiungere!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        g_Comando = "Select Indice FROM TabellaDatiAggiuntiviPA where indice = " & Val(IndiceSelezionatoRiferimentoDocumenti.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        ' The reader stays open only long enough to test HasRows, and it must be closed before
        ' this same command runs ExecuteNonQuery on the shared connection.
        rec = Cmd.ExecuteReader

        If rec.HasRows Then
            If MsgBox("Attenzione modificare il riferimento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                ' Closing the reader before leaving keeps the connection free for later commands.
                rec.Close()
                Exit Sub
            End If

            g_Comando = "UPDATE TabellaDatiAggiuntiviPA SET "
            ' The row is re-attached to the current invoice, whatever IndiceDocumento it had
            ' before.
            g_Comando = g_Comando & "IndiceDocumento = " & Val(g_IndiceFatturaDaEsportareInviare) & ", "
            g_Comando = g_Comando & "Tipo = '" & ConvertiInStringa(Trim(TipoRiferimentiDocumenti.Text)) & "', "

            If IsDateCris(DataRiferimentiDocumenti.Text) Then
                ' The Date from DateValue is joined into the SQL text as a string, so its form
                ' follows the current culture's date format.
                g_Comando = g_Comando & "Data = '" & DateValue(DataRiferimentiDocumenti.Text) & "', "
            Else
                g_Comando = g_Comando & "Data = Null, "
            End If

            g_Comando = g_Comando & "Numero = '" & ConvertiInStringa(Trim(NumeroRiferimentiDocumenti.Text)) & "', "
            g_Comando = g_Comando & "CodiceCommessaConvenzione = '" & ConvertiInStringa(Trim(CodiceCommessaRiferimentiDocumenti.Text)) & "', "
            g_Comando = g_Comando & "CodiceCUP = '" & ConvertiInStringa(Trim(CodiceCUPRiferimentiDocumenti.Text)) & "', "
            g_Comando = g_Comando & "CodiceCIG = '" & ConvertiInStringa(Trim(CodiceCIGRiferimentiDocumenti.Text)) & "' "
            ' Only the row whose Indice was copied from the grid is changed.
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceSelezionatoRiferimentoDocumenti.Text) & " "

            If g_DisabilitaLogOperazioni = False Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica riferimento fattura (ID: " & g_IndiceFatturaDaEsportareInviare & ")", False)
            End If
        Else
            ' The column list and the VALUES below must stay in the same order.
            g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Tipo, Data, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(g_IndiceFatturaDaEsportareInviare) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(TipoRiferimentiDocumenti.Text)) & "', "

            If IsDateCris(DataRiferimentiDocumenti.Text) Then
                g_Comando = g_Comando & "'" & DateValue(DataRiferimentiDocumenti.Text) & "', "
            Else
                g_Comando = g_Comando + "Null, "
            End If

            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(NumeroRiferimentiDocumenti.Text)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(CodiceCommessaRiferimentiDocumenti.Text)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(CodiceCUPRiferimentiDocumenti.Text)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(CodiceCIGRiferimentiDocumenti.Text)) & "' "
            g_Comando = g_Comando & ")"

            If g_DisabilitaLogOperazioni = False Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento riferimento fattura (ID Fattura: " & g_IndiceFatturaDaEsportareInviare & ")", False)
            End If
        End If
        ' Both branches reach this point with the reader still open, and it is closed here before
        ' the command is reused.
        rec.Close()

        ' The same command object runs whichever statement was built, UPDATE or INSERT.
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        PulisciCampiRiferimentiDocumenti()
        AggiornaGrigliaRiferimentiDocumenti(g_IndiceFatturaDaEsportareInviare)

        ControllaErrori()

        GrigliaRiferimentiDocumenti.ClearSelection()
        ' Focus returns to the date field, ready for the next entry.
        DataRiferimentiDocumenti.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves on to the commessa code when that field is enabled; otherwise it saves straight
    ''' away.
    ''' </summary>
    Private Sub NumeroRiferimentiDocumenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroRiferimentiDocumenti.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If CodiceCommessaRiferimentiDocumenti.Enabled Then
                CodiceCommessaRiferimentiDocumenti.Focus()
            Else
                ' The handler ignores both arguments, so any values can be passed when calling it
                ' directly.
                InserisciRiferimentiDocumenti_Click("", AcceptButton)
            End If
        End If

        ' Only Enter is marked handled, so every other key still reaches the text box.
        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub

    Private Sub CodiceCommessaRiferimentiDocumenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCommessaRiferimentiDocumenti.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            CodiceCUPRiferimentiDocumenti.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub

    Private Sub CodiceCUPRiferimentiDocumenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCUPRiferimentiDocumenti.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            CodiceCIGRiferimentiDocumenti.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub

    ''' <summary>
    ''' Enter in the last field saves the reference; unlike the other fields, the key is not marked
    ''' handled here.
    ''' </summary>
    Private Sub CodiceCIGRiferimentiDocumenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCIGRiferimentiDocumenti.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            InserisciRiferimentiDocumenti_Click("", AcceptButton)
        End If
    End Sub

    ''' <summary>
    ''' Resets the edit area to a new entry. TipoRiferimentiDocumenti is not cleared, so the chosen
    ''' type carries over to the next reference.
    ''' </summary>
    Public Sub PulisciCampiRiferimentiDocumenti()
        IndiceSelezionatoRiferimentoDocumenti.Text = ""
        IndiceDocumentoRiferimentoDocumenti.Text = ""
        DataRiferimentiDocumenti.Text = ""
        NumeroRiferimentiDocumenti.Text = ""
        CodiceCommessaRiferimentiDocumenti.Text = ""
        CodiceCUPRiferimentiDocumenti.Text = ""
        CodiceCIGRiferimentiDocumenti.Text = ""
        GrigliaRiferimentiDocumenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch for the given invoice: it drops the binding and columns,
    ''' recreates nine fixed columns and binds the rows read from the table. The column positions
    ''' set here are the cell indexes that the Click handler reads.
    ''' </summary>
    Public Sub AggiornaGrigliaRiferimentiDocumenti(ByVal IndiceDocumentoTMP As Long)
        ' The grid is hidden while it is rebuilt and shown again at the end, or in the error path.
        GrigliaRiferimentiDocumenti.Visible = False

        GrigliaRiferimentiDocumenti.DataSource = Nothing
        GrigliaRiferimentiDocumenti.RowCount = 1 : GrigliaRiferimentiDocumenti.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Removing every column lets the Insert calls below place each column at the index they
        ' name.
        GrigliaRiferimentiDocumenti.ColumnCount = 0
        GrigliaRiferimentiDocumenti.Refresh()
        ' With automatic generation off, only the nine columns defined below appear, even though
        ' the query selects every field.
        GrigliaRiferimentiDocumenti.AutoGenerateColumns = False
        ' Rows are listed by type.
        Dim Comando As String = "Select * From TabellaDatiAggiuntiviPA where IndiceDocumento = " & IndiceDocumentoTMP & " ORDER BY Tipo "

        Try

            Dim ds As New DataSet()
            Dim da As OleDb.OleDbDataAdapter
            da = New OleDb.OleDbDataAdapter(Comando, ConnessioneDB)
            da.Fill(ds, "TabellaDatiAggiuntiviPA")

            Dim nc As New DataGridViewTextBoxColumn
            nc.DataPropertyName = "Indice"
            nc.HeaderText = "Indice"
            nc.Name = "Indice"
            Dim nc2 As New DataGridViewTextBoxColumn
            nc2.DataPropertyName = "IndiceDocumento"
            nc2.HeaderText = "IndiceDocumento"
            nc2.Name = "IndiceDocumento"

            Dim cd As New DataGridViewTextBoxColumn
            cd.DataPropertyName = "Tipo"
            cd.HeaderText = "Tipo"
            cd.Name = "Tipo"
            ' Each column width is taken from the matching edit control, so the columns line up
            ' with the inputs.
            cd.Width = TipoRiferimentiDocumenti.Width

            Dim cd2 As New DataGridViewTextBoxColumn
            cd2.DataPropertyName = "Data"
            cd2.HeaderText = "Data"
            cd2.Name = "Data"
            cd2.Width = DataRiferimentiDocumenti.Width
            cd2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Dim cd10 As New DataGridViewTextBoxColumn
            cd10.DataPropertyName = "Numero"
            cd10.HeaderText = "N°"
            cd10.Name = "Numero"
            ' Width is an Integer, so the sum is rounded back: a control 120 wide gives 120.6,
            ' stored as 121.
            cd10.Width = NumeroRiferimentiDocumenti.Width + 0.6

            Dim cd3 As New DataGridViewTextBoxColumn
            cd3.DataPropertyName = "CodiceCommessaConvenzione"
            cd3.HeaderText = "Codice Commessa/Convenzione"
            cd3.Name = "CodiceCommessaConvenzione"
            cd3.Width = CodiceCommessaRiferimentiDocumenti.Width + 0.6

            Dim cd4 As New DataGridViewTextBoxColumn
            cd4.DataPropertyName = "CodiceCUP"
            cd4.HeaderText = "CUP"
            cd4.Name = "CodiceCUP"
            cd4.Width = CodiceCUPRiferimentiDocumenti.Width + 0.6

            Dim cd5 As New DataGridViewTextBoxColumn
            cd5.DataPropertyName = "CodiceCIG"
            cd5.HeaderText = "CIG"
            cd5.Name = "CodiceCIG"
            cd5.Width = CodiceCIGRiferimentiDocumenti.Width

            ' An unbound image column showing PulsantePerImmagine's picture on every row; at index
            ' 8 it is the delete button checked by CellMouseMove and Click.
            Dim pic As DataGridViewImageColumn = New DataGridViewImageColumn
            pic.Image = PulsantePerImmagine.Image
            pic.DataPropertyName = ""
            pic.HeaderText = ""
            pic.Name = ""
            pic.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            pic.Width = CancellaTuttoRiferimentiDocumenti.Width

            GrigliaRiferimentiDocumenti.Columns.Insert(0, nc)
            GrigliaRiferimentiDocumenti.Columns.Insert(1, nc2)
            GrigliaRiferimentiDocumenti.Columns.Insert(2, cd)
            GrigliaRiferimentiDocumenti.Columns.Insert(3, cd2)
            GrigliaRiferimentiDocumenti.Columns.Insert(4, cd10)
            GrigliaRiferimentiDocumenti.Columns.Insert(5, cd3)
            GrigliaRiferimentiDocumenti.Columns.Insert(6, cd4)
            GrigliaRiferimentiDocumenti.Columns.Insert(7, cd5)
            GrigliaRiferimentiDocumenti.Columns.Insert(8, pic)

            ' The binding comes last, so the rows fill the columns already in place.
            GrigliaRiferimentiDocumenti.DataSource = ds.Tables("TabellaDatiAggiuntiviPA").DefaultView

        Catch ex As Exception
            ' If loading fails, the message is shown and the grid made visible again, and the
            ' method returns before hiding columns or updating ApriAssociazioni.
            MessageBox.Show(ex.Message)
            GrigliaRiferimentiDocumenti.Visible = True
            Exit Sub
        Finally

        End Try

        ' The two index columns are hidden but kept, because Click reads the row's Indice and
        ' IndiceDocumento from cells 0 and 1.
        GrigliaRiferimentiDocumenti.Columns(0).Visible = False 'indice tabella
        GrigliaRiferimentiDocumenti.Columns(1).Visible = False 'indice documento

        ' Header-click sorting is turned off, so the order from ORDER BY Tipo stays in place.
        For i As Integer = 0 To GrigliaRiferimentiDocumenti.ColumnCount - 1
            GrigliaRiferimentiDocumenti.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i

        GrigliaRiferimentiDocumenti.Visible = True
        GrigliaRiferimentiDocumenti.ClearSelection()
        ' Mono raises no RowsAdded for the rows of the data source, so the button follows the rows here.
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub

    Private Sub GrigliaRiferimentiDocumenti_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaRiferimentiDocumenti.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaRiferimentiDocumenti_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaRiferimentiDocumenti.CellMouseMove
        ' The hand cursor marks the delete column at index 8.
        If e.ColumnIndex = 8 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Copies the clicked row's cells 0 to 7 into the edit fields, making the next save an update
    ''' of that row; a click in column 8 deletes the row instead. On Error Resume Next skips the
    ''' copy lines when there is no current row.
    ''' </summary>
    Private Sub GrigliaRiferimentiDocumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrigliaRiferimentiDocumenti.Click
        On Error Resume Next

        ' After a deletion the flag stays set until the next MouseDown, so a Click that is not
        ' preceded by a mouse press only clears the selection.
        If NoGrigliaClick Then
            GrigliaRiferimentiDocumenti.ClearSelection()
            Exit Sub
        End If

        ' FormattedValue gives the text as shown in the grid, so the date reaches the field in its
        ' displayed form.
        IndiceSelezionatoRiferimentoDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(0).FormattedValue
        IndiceDocumentoRiferimentoDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(1).FormattedValue
        TipoRiferimentiDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(2).FormattedValue
        DataRiferimentiDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(3).FormattedValue
        NumeroRiferimentiDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(4).FormattedValue
        CodiceCommessaRiferimentiDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(5).FormattedValue
        CodiceCUPRiferimentiDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(6).FormattedValue
        CodiceCIGRiferimentiDocumenti.Text = GrigliaRiferimentiDocumenti.Rows(GrigliaRiferimentiDocumenti.CurrentRow.Index).Cells(7).FormattedValue

        NoGrigliaClick = False
        Dim Tmp As Point = GrigliaRiferimentiDocumenti.CurrentCellAddress
        If Tmp.X = 8 Then
            ' The fields were just filled from this row, so CancellaRiferimentoDocumento deletes
            ' it by the Indice copied above.
            CancellaRiferimentoDocumento()
            NoGrigliaClick = True
        End If

        ControllaErrori()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' A real mouse press re-enables the next Click after a deletion has set NoGrigliaClick.
    ''' </summary>
    Private Sub GrigliaRiferimentiDocumenti_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaRiferimentiDocumenti.MouseDown
        NoGrigliaClick = False
    End Sub

    ''' <summary>
    ''' Together with RowsRemoved, this keeps ApriAssociazioni in step with the row count as rows
    ''' change.
    ''' </summary>
    Private Sub GrigliaRiferimentiDocumenti_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaRiferimentiDocumenti.RowsAdded
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub

    ''' <summary>
    ''' Escape in the grid drops the selection and returns the fields to a new entry.
    ''' </summary>
    Private Sub GrigliaRiferimentiDocumenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaRiferimentiDocumenti.KeyPress
        If Asc(e.KeyChar) = Keys.Escape Then
            PulisciCampiRiferimentiDocumenti()
        End If
    End Sub

    Private Sub GrigliaRiferimentiDocumenti_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaRiferimentiDocumenti.RowsRemoved
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub

    Private Sub DataRiferimentiDocumenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataRiferimentiDocumenti.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Enter and LostFocus treat the date the same way: it is passed through
            ' ConvertiInDataSenzaMsgbox and blanked if the result is still not a date.
            DataRiferimentiDocumenti.Text = ConvertiInDataSenzaMsgbox(DataRiferimentiDocumenti.Text)
            If Not IsDateCris(DataRiferimentiDocumenti.Text) Then
                DataRiferimentiDocumenti.Text = ""
            End If
            NumeroRiferimentiDocumenti.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub

    Private Sub DataRiferimentiDocumenti_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimentiDocumenti.DoubleClick
        On Error Resume Next
        ' The current text is handed to F_Calendario through g_DataSelezionata and read back once
        ' the dialog closes.
        g_DataSelezionata = DataRiferimentiDocumenti.Text
        F_Calendario.ShowDialog()

        ' An empty result leaves the field as it was.
        If g_DataSelezionata <> "" Then
            DataRiferimentiDocumenti.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub

    Private Sub DataRiferimentiDocumenti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataRiferimentiDocumenti.LostFocus
        DataRiferimentiDocumenti.Text = ConvertiInDataSenzaMsgbox(DataRiferimentiDocumenti.Text)
        If Not IsDateCris(DataRiferimentiDocumenti.Text) Then
            DataRiferimentiDocumenti.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' LabelEmailCortesia works as a placeholder over EmailPresaVisione: it is visible only while
    ''' the field is empty and unfocused, and clicking it moves focus into the field.
    ''' </summary>
    Private Sub LabelEmailCortesia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelEmailCortesia.Click
        LabelEmailCortesia.Visible = False
        EmailPresaVisione.Focus()
    End Sub

    Private Sub EmailPresaVisione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailPresaVisione.GotFocus
        LabelEmailCortesia.Visible = False
        If EmailPresaVisione.Text <> "" Then
            EmailPresaVisione.SelectAll()
        End If
    End Sub

    Private Sub EmailPresaVisione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailPresaVisione.LostFocus
        If EmailPresaVisione.Text = "" Then
            LabelEmailCortesia.Visible = True
        Else
            LabelEmailCortesia.Visible = False
        End If
    End Sub

    Private Sub EmailPresaVisione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailPresaVisione.TextChanged
        ' The Focused test keeps the label hidden while the user clears the field during typing.
        If EmailPresaVisione.Text = "" And Not EmailPresaVisione.Focused Then
            LabelEmailCortesia.Visible = True
        Else
            LabelEmailCortesia.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enables ApriAssociazioni only when the grid has at least one row. On every call it also
    ''' closes F_AssociazioneDocumentiFatturaPA, and On Error Resume Next skips any error from that
    ''' close.
    ''' </summary>
    Public Sub AbilitaDisabilitaPulsanteAssociazioni()
        Dim ExistRighe As Boolean = False

        If GrigliaRiferimentiDocumenti.RowCount > 0 Then
            ExistRighe = True
        End If

        If ExistRighe = True Then
            ApriAssociazioni.Enabled = True
        Else
            ApriAssociazioni.Enabled = False
        End If

        On Error Resume Next
        F_AssociazioneDocumentiFatturaPA.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True as soon as one selected row is found; returns False for an empty grid or when
    ''' nothing is selected.
    ''' </summary>
    Public Function ControllaSeEsisteUnaRigaSelezionata() As Boolean
        Dim Ritorno As Boolean = False

        If GrigliaRiferimentiDocumenti.RowCount > 0 Then

            For i = 0 To GrigliaRiferimentiDocumenti.RowCount - 1

                If GrigliaRiferimentiDocumenti.Rows(i).Selected Then
                    Ritorno = True
                    Exit For
                End If

            Next i
        End If

        Return Ritorno
    End Function

    ''' <summary>
    ''' Deletes the single reference whose Indice is in the hidden field, after confirmation. With
    ''' no selection (Val gives 0) it does nothing.
    ''' </summary>
    Public Sub CancellaRiferimentoDocumento()
        Dim Cmd As New OleDb.OleDbCommand

        If Val(IndiceSelezionatoRiferimentoDocumenti.Text) = 0 Then
            Exit Sub
        End If

        If MsgBox("Attenzione, eliminare il riferimento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            ' Answering No also clears the fields, so the row that was clicked is no longer loaded
            ' for editing.
            PulisciCampiRiferimentiDocumenti()
            Exit Sub
        End If

        ' Deletes by the row's own Indice, unlike the delete-all handler, which deletes by
        ' IndiceDocumento.
        g_Comando = "DELETE from TabellaDatiAggiuntiviPA where Indice = " & Val(IndiceSelezionatoRiferimentoDocumenti.Text)
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione riferimento fattura (ID Fattura: " & g_IndiceFatturaDaEsportareInviare & ")", False)
        End If

        PulisciCampiRiferimentiDocumenti()
        AggiornaGrigliaRiferimentiDocumenti(g_IndiceFatturaDaEsportareInviare)

        ControllaErrori()

        GrigliaRiferimentiDocumenti.ClearSelection()
    End Sub

    Private Sub InviaEmailPerVisione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InviaEmailPerVisione.CheckedChanged
        ' When checked, the email field takes the same back colour as
        ' CodiceDestinatarioTrasmissione; otherwise it returns to white.
        If InviaEmailPerVisione.Checked = True Then
            EmailPresaVisione.BackColor = CodiceDestinatarioTrasmissione.BackColor
        Else
            EmailPresaVisione.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Opens the folder dialog at the current export path if that folder exists, otherwise at the
    ''' Desktop. A non-empty result is written into PercorsoFile and passed to ScriviVarString under
    ''' the key F_EsportazioneXML_PercorsoFile.
    ''' </summary>
    Private Sub SelezionaPercorso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaPercorso.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        If IO.Directory.Exists(Trim(PercorsoFile.Text)) Then
            FolderBrowserDialog1.SelectedPath = Trim(PercorsoFile.Text)
        Else
            FolderBrowserDialog1.SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        End If

        FolderBrowserDialog1.ShowDialog()

        If FolderBrowserDialog1.SelectedPath <> "" Then
            PercorsoFile.Text = FolderBrowserDialog1.SelectedPath
            ScriviVarString("F_EsportazioneXML_PercorsoFile", PercorsoFile.Text)
        End If
    End Sub

End Class
