' Manages the deadlines grid and its filter controls: it opens a deadline in
' F_InserimentoScadenza, deletes one or several deadlines together with their
' TabellaPagamentiScadenza rows and CancellaMovimentiInPrimaNota, saves the grid's sort column and
' direction in TabellaOrdinamentoGriglia, and turns year, month and calendar choices into the
' Dal/Al range. Indice.Text carries the chosen deadline's index between handlers, and a Val of 0
' means nothing is chosen. Column 15 is a check column that marks rows for the multiple
' operations; while any row is checked, single-row opening is refused. Globals such as
' g_IndiceScadenza, g_DataSelezionata and AggiornareGriglia pass values to the dialogs, and each
' filter change ends in AggiornaGriglia.
Partial Public Class F_Scadenzario
    Inherits System.Windows.Forms.Form

    Private Sub Griglia_DoubleClick(sender As Object, e As EventArgs) Handles Griglia.DoubleClick
        On Error Resume Next

        ' If any row is ticked in column 15, the user is doing a multiple selection, so a
        ' double-click only clears the highlight and opens nothing.
        If SelezioneEffettuata() Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        ' Cell 0 holds the deadline's index. A row whose index reads as 0 (empty or non-numeric)
        ' stops here, before any global is touched.
        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        If Val(Indice.Text) = 0 Then Exit Sub
        g_IndiceScadenza = Val(Indice.Text)

        ' The dialog is told the grid must be reloaded, and the current scroll position is saved
        ' in g_PrimaRigaVisualizzata so the list can be shown again at the same place.
        AggiornareGriglia = True

        g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex

        F_InserimentoScadenza.ShowDialog()
        ' The form is disposed after each use, so the next ShowDialog works on a fresh instance of
        ' the default form.
        F_InserimentoScadenza.Dispose()
        F_Scadenzario_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes

        ' Clearing Indice afterwards means a later click on InserisciScadenza or a delete will not
        ' act on this row again.
        Indice.Text = ""

        Griglia.ClearSelection()

        On Error GoTo 0
    End Sub

    Private Sub InserisciScadenza_Click(sender As Object, e As EventArgs) Handles InserisciScadenza.Click
        On Error Resume Next

        ' With a row already chosen in Indice, the button opens that deadline for editing.
        ' Otherwise g_IndiceScadenza is set to 0 and the choice is cleared before the dialog
        ' opens, so the dialog receives no existing record index.
        If Val(Indice.Text) <> 0 Then
            g_IndiceScadenza = Val(Indice.Text)
            AggiornareGriglia = True
            F_InserimentoScadenza.ShowDialog()
            F_InserimentoScadenza.Dispose()
            Indice.Text = ""
            Griglia.ClearSelection()
        Else
            g_IndiceScadenza = 0
            Indice.Text = ""
            Griglia.ClearSelection()
            AggiornareGriglia = True
            F_InserimentoScadenza.ShowDialog()
            F_InserimentoScadenza.Dispose()
        End If
        F_Scadenzario_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes

        On Error GoTo 0
    End Sub

    Private Sub Griglia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Griglia.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Esc (character code 27) drops the current choice: Indice is emptied and the grid
        ' highlight is removed.
        If KeyAscii = 27 Then
            Indice.Text = ""
            Griglia.ClearSelection()
        End If
    End Sub

    Private Sub Griglia_KeyDown(sender As Object, e As KeyEventArgs) Handles Griglia.KeyDown
        ' Suppressing Enter stops the DataGridView from moving the current cell to the next row
        ' when the user presses Return.
        If e.KeyCode = Keys.Return Then e.SuppressKeyPress = True
    End Sub

    Private Sub Griglia_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        Griglia.ClearSelection()

        ' The sort column and direction are stored after each header click, so this grid's
        ' ordering is saved per form and grid name.
        SalvaOrdinamentoGriglia(Me.Name, Griglia.Name, e.ColumnIndex)

        ' In ascending order the newest entries sit at the bottom, so the view scrolls near the
        ' end. With 50 rows, the first displayed row becomes index 48. Grids of 2 rows or fewer
        ' are not scrolled.
        If Griglia.SortOrder = SortOrder.Ascending Then
            If Griglia.RowCount > 2 Then
                Griglia.FirstDisplayedScrollingRowIndex = Griglia.RowCount - 2
            End If
        End If

    End Sub

    ''' <summary>
    ''' Upserts one row per form and grid pair: it first looks for an existing row and then writes
    ''' either an INSERT or an UPDATE built as text in g_Comando. If the grid has no sorted column,
    ''' nothing is saved.
    ''' </summary>
    Sub SalvaOrdinamentoGriglia(NomeForm As String, NomeGriglia As String, NumeroColonnaCliccata As Integer)
        Dim GrigliaG As New OleDb.OleDbCommand
        Dim RecordsetG As OleDb.OleDbDataReader
        If Griglia.SortedColumn Is Nothing Then Exit Sub

        g_Comando = "Select Indice from TabellaOrdinamentoGriglia " & _
                "WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        GrigliaG.CommandText = g_Comando
        GrigliaG.Connection = ConnessioneDB
        RecordsetG = GrigliaG.ExecuteReader
        ' HasRows is checked after Read to choose between creating the row and overwriting it.
        RecordsetG.Read()
        If Not RecordsetG.HasRows Then
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & ConvertiInStringa(NomeForm) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(NomeGriglia) & "',"
            ' Colonna is the grid's sorted column index, while NomeColonnaDB is the
            ' DataPropertyName of the clicked column. Going through .DataGridView points back to
            ' Griglia itself.
            g_Comando = g_Comando & "" & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Columns(NumeroColonnaCliccata).DataPropertyName) & "',"
            ' SortOrder is None=0, Ascending=1, Descending=2, so subtracting 1 stores 0 for
            ' ascending and 1 for descending.
            g_Comando = g_Comando & "" & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & ""
            g_Comando = g_Comando & ")"
        Else
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando = g_Comando & "Form = '" & ConvertiInStringa(NomeForm) & "', "
            g_Comando = g_Comando & "Griglia = '" & ConvertiInStringa(NomeGriglia) & "', "
            g_Comando = g_Comando & "Colonna = " & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando = g_Comando & "NomeColonnaDB = '" & ConvertiInStringa(Griglia.Columns(NumeroColonnaCliccata).DataPropertyName) & "', "
            g_Comando = g_Comando & "Ordinamento = " & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & " "
            g_Comando = g_Comando & "WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        End If
        ' The reader is closed before the same command runs the write, because the connection
        ' cannot run another command while a reader is still open on it.
        RecordsetG.Close()
        GrigliaG.CommandText = g_Comando
        GrigliaG.Connection = ConnessioneDB
        GrigliaG.ExecuteNonQuery()
        GrigliaG.Dispose()
    End Sub

    ''' <summary>
    ''' Runs after every sort, header-driven or not. Ascending shows the end of the list, and any
    ''' other order returns to the top. Errors, such as scrolling an empty or hidden grid, are
    ''' ignored.
    ''' </summary>
    Private Sub Griglia_Sorted(sender As Object, e As EventArgs) Handles Griglia.Sorted
        On Error Resume Next

        If Griglia.SortOrder = SortOrder.Ascending Then
            If Griglia.RowCount > 2 Then
                Griglia.FirstDisplayedScrollingRowIndex = Griglia.RowCount - 2
            End If
        Else
            If Griglia.RowCount > 2 Then
                Griglia.FirstDisplayedScrollingRowIndex = 0
            End If
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Deletes the deadline whose index is in Indice after a confirmation that defaults to No. The
    ''' deadline row, its payment rows and its movements through CancellaMovimentiInPrimaNota are
    ''' removed in turn.
    ''' </summary>
    Sub CancellaScadenza()
        Dim Scadenza As New OleDb.OleDbCommand

        If Val(Indice.Text) = 0 Then
            MsgBox("Selezionare la scadenza da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Declining also drops the current choice, so the next action starts with no row chosen.
        If MsgBox("Attenzione questa operazione cancellerà definitivamente la scadenza selezionata, continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Indice.Text = ""
            Griglia.ClearSelection()
            Exit Sub
        End If

        g_Comando = "DELETE from TabellaScadenze where indice = " & Val(Indice.Text) & ""
        Scadenza.CommandText = g_Comando
        Scadenza.Connection = ConnessioneDB
        Scadenza.ExecuteNonQuery()
        Scadenza.Dispose()

        ' Payments are linked to the deadline by IndiceAssociatoScadenza, so they are removed with
        ' the same index value.
        g_Comando = "DELETE from TabellaPagamentiScadenza where IndiceAssociatoScadenza = " & Val(Indice.Text) & ""
        Scadenza.CommandText = g_Comando
        Scadenza.Connection = ConnessioneDB
        Scadenza.ExecuteNonQuery()
        Scadenza.Dispose()

        ' The 0 second argument is passed as it stands to CancellaMovimentiInPrimaNota. Indice is
        ' emptied only after this call because the call still reads it.
        CancellaMovimentiInPrimaNota(Val(Indice.Text), 0)
        Indice.Text = ""

        AggiornaGriglia()

        F_MsgBox.ShowDialog()

        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Marks the checked status option by giving it the colour shown as ColoreCheck's background,
    ''' and resets the others to black. The CheckedChanged handlers below call it so the colours
    ''' follow any change, whether by mouse or keyboard.
    ''' </summary>
    Sub ColoraStato()
        On Error Resume Next

        If Saldate.Checked = True Then
            Saldate.ForeColor = ColoreCheck.BackColor
        Else
            Saldate.ForeColor = Color.Black
        End If
        If Insolute.Checked = True Then
            Insolute.ForeColor = ColoreCheck.BackColor
        Else
            Insolute.ForeColor = Color.Black
        End If
        If Aperte.Checked = True Then
            Aperte.ForeColor = ColoreCheck.BackColor
        Else
            Aperte.ForeColor = Color.Black
        End If
        If Tutte.Checked = True Then
            Tutte.ForeColor = ColoreCheck.BackColor
        Else
            Tutte.ForeColor = Color.Black
        End If

        On Error GoTo 0
    End Sub

    Private Sub Insolute_CheckedChanged(sender As Object, e As EventArgs) Handles Insolute.CheckedChanged
        ColoraStato()
    End Sub
    Private Sub Aperte_CheckedChanged(sender As Object, e As EventArgs) Handles Aperte.CheckedChanged
        ColoraStato()
    End Sub
    Private Sub Saldate_CheckedChanged(sender As Object, e As EventArgs) Handles Saldate.CheckedChanged
        ColoraStato()
    End Sub
    Private Sub Tutte_CheckedChanged(sender As Object, e As EventArgs) Handles Tutte.CheckedChanged
        ColoraStato()
    End Sub

    ''' <summary>
    ''' The data reload is tied to MouseUp, not CheckedChanged. A change made with the mouse reloads
    ''' both the grid and the registry list through CaricaAnagrafiche, while a keyboard change only
    ''' recolours.
    ''' </summary>
    Private Sub Aperte_MouseUp(sender As Object, e As MouseEventArgs) Handles Aperte.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub
    Private Sub Insolute_MouseUp(sender As Object, e As MouseEventArgs) Handles Insolute.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub
    Private Sub Saldate_MouseUp(sender As Object, e As MouseEventArgs) Handles Saldate.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub
    Private Sub Tutte_MouseUp(sender As Object, e As MouseEventArgs) Handles Tutte.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub

    ''' <summary>
    ''' Same colouring rule as ColoraStato, applied to the visible, hidden and all option group.
    ''' </summary>
    Sub ColoraVisibiliNascoste()
        On Error Resume Next

        If Visibili.Checked = True Then
            Visibili.ForeColor = ColoreCheck.BackColor
        Else
            Visibili.ForeColor = Color.Black
        End If
        If Nascoste.Checked = True Then
            Nascoste.ForeColor = ColoreCheck.BackColor
        Else
            Nascoste.ForeColor = Color.Black
        End If
        If TutteVisibiliNascoste.Checked = True Then
            TutteVisibiliNascoste.ForeColor = ColoreCheck.BackColor
        Else
            TutteVisibiliNascoste.ForeColor = Color.Black
        End If

        On Error GoTo 0
    End Sub

    Private Sub Visibili_CheckedChanged(sender As Object, e As EventArgs) Handles Visibili.CheckedChanged
        ColoraVisibiliNascoste()
    End Sub
    Private Sub Nascoste_CheckedChanged(sender As Object, e As EventArgs) Handles Nascoste.CheckedChanged
        ColoraVisibiliNascoste()
    End Sub
    Private Sub TutteVisibiliNascoste_CheckedChanged(sender As Object, e As EventArgs) Handles TutteVisibiliNascoste.CheckedChanged
        ColoraVisibiliNascoste()
    End Sub
    Private Sub Visibili_MouseUp(sender As Object, e As MouseEventArgs) Handles Visibili.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub
    Private Sub Nascoste_MouseUp(sender As Object, e As MouseEventArgs) Handles Nascoste.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub
    Private Sub TutteVisibiliNascoste_MouseUp(sender As Object, e As MouseEventArgs) Handles TutteVisibiliNascoste.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub

    ''' <summary>
    ''' Same colouring rule, applied to the debit-only, credit-only and all option group.
    ''' </summary>
    Sub ColoraSoloDareAvere()
        On Error Resume Next

        If SoloDare.Checked = True Then
            SoloDare.ForeColor = ColoreCheck.BackColor
        Else
            SoloDare.ForeColor = Color.Black
        End If
        If SoloAvere.Checked = True Then
            SoloAvere.ForeColor = ColoreCheck.BackColor
        Else
            SoloAvere.ForeColor = Color.Black
        End If
        If TutteDareAvere.Checked = True Then
            TutteDareAvere.ForeColor = ColoreCheck.BackColor
        Else
            TutteDareAvere.ForeColor = Color.Black
        End If

        On Error GoTo 0
    End Sub

    Private Sub SoloDare_CheckedChanged(sender As Object, e As EventArgs) Handles SoloDare.CheckedChanged
        ColoraSoloDareAvere()
    End Sub
    Private Sub SoloAvere_CheckedChanged(sender As Object, e As EventArgs) Handles SoloAvere.CheckedChanged
        ColoraSoloDareAvere()
    End Sub
    Private Sub TutteDareAvere_CheckedChanged(sender As Object, e As EventArgs) Handles TutteDareAvere.CheckedChanged
        ColoraSoloDareAvere()
    End Sub

    Private Sub SoloDare_MouseUp(sender As Object, e As MouseEventArgs) Handles SoloDare.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub
    Private Sub SoloAvere_MouseUp(sender As Object, e As MouseEventArgs) Handles SoloAvere.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub
    Private Sub TutteDareAvere_MouseUp(sender As Object, e As MouseEventArgs) Handles TutteDareAvere.MouseUp
        AggiornaGriglia()
        CaricaAnagrafiche()
    End Sub

    ''' <summary>
    ''' Same colouring rule, applied to the customers, suppliers and all option group.
    ''' </summary>
    Sub ColoraSoloClientiFornitori()
        On Error Resume Next

        If SoloClienti.Checked = True Then
            SoloClienti.ForeColor = ColoreCheck.BackColor
        Else
            SoloClienti.ForeColor = Color.Black
        End If
        If SoloFornitori.Checked = True Then
            SoloFornitori.ForeColor = ColoreCheck.BackColor
        Else
            SoloFornitori.ForeColor = Color.Black
        End If
        If TutteClientiFornitori.Checked = True Then
            TutteClientiFornitori.ForeColor = ColoreCheck.BackColor
        Else
            TutteClientiFornitori.ForeColor = Color.Black
        End If

        On Error GoTo 0
    End Sub
    Private Sub SoloClienti_CheckedChanged(sender As Object, e As EventArgs) Handles SoloClienti.CheckedChanged
        ColoraSoloClientiFornitori()
    End Sub
    Private Sub SoloFornitori_CheckedChanged(sender As Object, e As EventArgs) Handles SoloFornitori.CheckedChanged
        ColoraSoloClientiFornitori()
    End Sub
    Private Sub TutteClientiFornitori_CheckedChanged(sender As Object, e As EventArgs) Handles TutteClientiFornitori.CheckedChanged
        ColoraSoloClientiFornitori()
    End Sub
    ''' <summary>
    ''' Unlike the other filter groups, these options reload only the grid and do not call
    ''' CaricaAnagrafiche.
    ''' </summary>
    Private Sub SoloClienti_MouseUp(sender As Object, e As MouseEventArgs) Handles SoloClienti.MouseUp
        AggiornaGriglia()
    End Sub
    Private Sub SoloFornitori_MouseUp(sender As Object, e As MouseEventArgs) Handles SoloFornitori.MouseUp
        AggiornaGriglia()
    End Sub
    Private Sub TutteClientiFornitori_MouseUp(sender As Object, e As MouseEventArgs) Handles TutteClientiFornitori.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub Griglia_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Griglia.CellContentClick
        On Error Resume Next

        ' Column 15 is the tick column. Its value is flipped here by hand, and the single-row
        ' choice is dropped, so a tick and an Indice choice are not both active at once.
        If Griglia.CurrentCell.ColumnIndex = 15 Then
            If Griglia.CurrentCell.Value = False Then
                Griglia.CurrentCell.Value = True
            Else
                Griglia.CurrentCell.Value = False
            End If
            Griglia.ClearSelection()
            Indice.Text = ""
        End If

        ' While any row is ticked, only the multiple delete and settle buttons are enabled and
        ' single insertion is disabled. With no ticks, the reverse holds.
        If SelezioneEffettuata() Then
            CancellazioneMultipla.Enabled = True
            InserisciScadenza.Enabled = False
            SaldaScadenze.Enabled = True
        Else
            CancellazioneMultipla.Enabled = False
            InserisciScadenza.Enabled = True
            SaldaScadenze.Enabled = False
        End If

        On Error GoTo 0
    End Sub

    Private Sub CancellazioneMultipla_Click(sender As Object, e As EventArgs) Handles CancellazioneMultipla.Click
        Dim Scadenza As New OleDb.OleDbCommand
        Dim NSel As Integer

        ' Nothing is deleted unless at least one row in column 15 is ticked.
        If SelezioneEffettuata() = False Then
            MsgBox("Attenzione selezionare le scadenze da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' NoActivate is raised for the whole batch and lowered once the loop ends.
        NoActivate = True

        If MsgBox("Attenzione questa operazione cancellerà definitivamente le scadenze selezionate, continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Each ticked row is deleted in the same three steps as CancellaScadenza, using that row's
        ' cell 0 as the index. The grid is reloaded only after the loop, so row positions stay
        ' stable while it runs.
        For NSel = 0 To Griglia.RowCount - 1
            If Griglia.Rows(NSel).Cells(15).Value = True Then
                g_Comando = "DELETE from TabellaScadenze where indice = " & Val(Griglia.Rows(NSel).Cells(0).Value) & ""
                Scadenza.CommandText = g_Comando
                Scadenza.Connection = ConnessioneDB
                Scadenza.ExecuteNonQuery()
                Scadenza.Dispose()

                g_Comando = "DELETE from TabellaPagamentiScadenza where IndiceAssociatoScadenza = " & Val(Griglia.Rows(NSel).Cells(0).Value) & ""
                Scadenza.CommandText = g_Comando
                Scadenza.Connection = ConnessioneDB
                Scadenza.ExecuteNonQuery()
                Scadenza.Dispose()

                CancellaMovimentiInPrimaNota(Val(Griglia.Rows(NSel).Cells(0).Value), 0)
            End If
        Next NSel

        NoActivate = False

        ' One log entry records the whole batch, and it is written only when operation logging is
        ' not disabled.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione multipla scadenze", False)

        AggiornaGriglia()

        F_MsgBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns True as soon as one row has column 15 ticked. An empty grid, or one with no ticks,
    ''' returns False.
    ''' </summary>
    Function SelezioneEffettuata() As Boolean
        On Error Resume Next

        Dim i As Integer

        SelezioneEffettuata = False

        For i = 0 To Griglia.RowCount - 1
            If Griglia.Rows(i).Cells(15).Value = True Then
                SelezioneEffettuata = True
                Exit For
            End If
        Next

        On Error GoTo 0
    End Function

    Private Sub Anno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Anno.SelectedIndexChanged
        ' An empty year clears the whole range and the month. Otherwise the range covers the
        ' chosen month of that year, or the full year when no month is chosen.
        Select Case Anno.Text
            Case ""
                Dal.Text = ""
                Al.Text = ""
                Mese.Text = ""
            Case Else
                If Mese.Text <> "" Then
                    Select Case Mese.Text
                        Case "Gennaio"
                            ' Example: with Anno X and Mese "Aprile", Dal becomes 01/04/X and Al
                            ' becomes 30/04/X. A month text that matches no case leaves Dal and Al
                            ' unchanged.
                            Dal.Text = "01/01/" & Anno.Text
                            Al.Text = "31/01/" & Anno.Text
                        Case "Febbraio"
                            Dal.Text = "01/02/" & Anno.Text
                            ' February's last day comes from GiorniMese for the given year instead
                            ' of a fixed number.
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
                    End Select
                Else
                    Dal.Text = "01/01/" & Anno.Text
                    Al.Text = "31/12/" & Anno.Text
                End If
        End Select

        ' The grid is reloaded on every year change, including when the range has just been
        ' cleared.
        AggiornaGriglia()
    End Sub

    Private Sub Dal_DoubleClick(sender As Object, e As EventArgs) Handles Dal.DoubleClick
        On Error Resume Next

        ' The current date is handed to F_Calendario through g_DataSelezionata. An empty value on
        ' return leaves Dal as it was, but the grid is reloaded either way.
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata

        AggiornaGriglia()

        On Error GoTo 0
    End Sub

    Private Sub Al_DoubleClick(sender As Object, e As EventArgs) Handles Al.DoubleClick
        On Error Resume Next

        ' Same exchange with F_Calendario as for Dal, here for the end of the range.
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata

        AggiornaGriglia()

        On Error GoTo 0
    End Sub

End Class
