' Keeps the list of invoice references on the XML export form, in a grid whose six columns are
' sized from the matching input text boxes. Users enter a date, number, commessa code, CUP and
' CIG, and Enter moves focus from box to box. On the CIG box, Enter inserts a validated row. Rows
' are deleted one at a time by clicking the image column at index 5, or all at once. Each change
' then calls ControllaErrori, and deletions also call CancellaAssociazioniNonCollegate. Selection
' is cleared constantly, so a selected row can only exist after a click on the delete column.
' ControllaSeEsisteUnaRigaSelezionata serves every grid on the form, looked up by name.
Imports System.Data.OleDb
Imports ActiveReports
Imports System.Drawing.Printing
Imports System.Linq
Imports System.Net.Mail
Imports Ionic.Zip
Imports System.Xml.Serialization
Imports Sollerix.OrdiniRicevuti

Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

#Region "FATTURE"
    ''' <summary>
    ''' Rebuilds the grid from scratch: it drops any data source, rows and columns, then inserts the
    ''' five text columns and the delete image column in a fixed order.
    ''' </summary>
    Sub DimensionaGrigliaFatture()
        ' LE DIMENSIONI DEVONO COINCIDERE CON QUELLE DELLE RELATIVE TEXTBOX DI INSERIMENTO !!!
        GrigliaFatture.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaFatture.DefaultCellStyle.ForeColor = Color.Black
        ' The grid stays hidden while its columns are removed and recreated, and is shown again
        ' only once all six are in place.
        GrigliaFatture.Visible = False
        GrigliaFatture.DataSource = Nothing
        GrigliaFatture.RowCount = 1
        GrigliaFatture.ColumnCount = 0
        GrigliaFatture.Refresh()

        Dim Colonna1 As New DataGridViewTextBoxColumn
        ' Each width is copied from the text box that feeds the column, so the headers line up
        ' with the input row above; the commessa column gets 3 extra pixels.
        Colonna1.HeaderText = "Data" : Colonna1.Width = DataFatture.Width
        Dim Colonna2 As New DataGridViewTextBoxColumn
        Colonna2.HeaderText = "N°" : Colonna2.Width = NumeroFatture.Width
        Dim Colonna3 As New DataGridViewTextBoxColumn
        Colonna3.HeaderText = "Codice Commessa / Convenzione" : Colonna3.Width = CodiceCommessaFatture.Width + 3
        Dim Colonna4 As New DataGridViewTextBoxColumn
        Colonna4.HeaderText = "Cod. CUP" : Colonna4.Width = CodiceCUPFatture.Width
        Dim Colonna5 As New DataGridViewTextBoxColumn
        Colonna5.HeaderText = "Cod. CIG" : Colonna5.Width = CodiceCIGFatture.Width
        Dim PulsanteCancella As New DataGridViewImageColumn
        PulsanteCancella.Image = PulsantePerImmagine.Image : PulsanteCancella.DataPropertyName = ""
        PulsanteCancella.HeaderText = "" : PulsanteCancella.Name = ""
        PulsanteCancella.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        PulsanteCancella.Width = CancellaTuttoFatture.Width

        ' The index order is relied on elsewhere: column 1 holds the number checked for
        ' duplicates, and column 5 is the delete button tested by the mouse and click handlers.
        GrigliaFatture.Columns.Insert(0, Colonna1)
        GrigliaFatture.Columns.Insert(1, Colonna2)
        GrigliaFatture.Columns.Insert(2, Colonna3)
        GrigliaFatture.Columns.Insert(3, Colonna4)
        GrigliaFatture.Columns.Insert(4, Colonna5)
        GrigliaFatture.Columns.Insert(5, PulsanteCancella)

        ' Sorting is turned off on every column, so rows stay in the order they were inserted.
        For i As Integer = 0 To GrigliaFatture.ColumnCount - 1
            GrigliaFatture.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaFatture.Visible = True

        GrigliaFatture.ClearSelection()
    End Sub
    ' GRIGLIA FATTURE - ANIMAZIONE =========================================================================================================================================================================
    Private Sub GrigliaFatture_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub GrigliaFatture_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs)
        ' A hand cursor appears only over the delete column at index 5, hinting that its cells act
        ' as buttons.
        If e.ColumnIndex = 5 Then Me.Cursor = Cursors.Hand Else Me.Cursor = Cursors.Default
    End Sub
    Private Sub GrigliaFatture_Click(sender As Object, e As EventArgs)
        ' Any runtime error in this handler is ignored and execution moves to the next statement,
        ' for example when there is no current row.
        On Error Resume Next

        Dim CurrentCell As Point = GrigliaFatture.CurrentCellAddress
        ' Deletion needs both the current cell in column 5 and a selected row. The selection
        ' handlers clear selection in every other column, so this pair means the user clicked the
        ' delete image.
        If CurrentCell.X = 5 And ControllaSeEsisteUnaRigaSelezionata(GrigliaFatture.Name.ToString) Then

            If MsgBox("Attenzione, eliminare la fattura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                GrigliaFatture.ClearSelection() ' NON è COME LO STESSO COMANDO NELLA "CANCELLATUTTO"
                Exit Sub
            End If

            ' Removing the row raises RowsRemoved, which refreshes the associations button before
            ' any association left without an invoice is cleaned up.
            GrigliaFatture.Rows.RemoveAt(GrigliaFatture.CurrentRow.Index)
            CancellaAssociazioniNonCollegate()
            ControllaErrori()
        End If
        GrigliaFatture.ClearSelection()
        On Error GoTo 0
    End Sub
    Private Sub CancellaTuttoFatture_Click(sender As Object, e As EventArgs)
        If MsgBox("Attenzione, eliminare tutte le fatture?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Setting RowCount to 0 removes every row in one step and also raises RowsRemoved.
        GrigliaFatture.RowCount = 0
        PulisciCampiFatture()
        CancellaAssociazioniNonCollegate()
        ControllaErrori()
        GrigliaFatture.ClearSelection() ' INSERISCO ANCHE QUESTO DOPO UN'ACCURATA ANALISI DEI RISULTATI
    End Sub
    Private Sub InserisciFatture_Click(sender As Object, e As EventArgs)
        ' Only the number is mandatory; an invalid date is blanked rather than rejected.
        If Trim(NumeroFatture.Text) = "" Then
            MsgBox("Valorizzare il numero fattura!", MsgBoxStyle.Critical)
            NumeroFatture.Focus()
            Exit Sub
        End If

        If Not IsDateCris(DataFatture.Text) Then DataFatture.Text = ""

        ' The duplicate check compares the trimmed number with each row's formatted column 1 text
        ' as exact strings, so "12" and "012" count as different invoices.
        For CC As Integer = 0 To GrigliaFatture.RowCount - 1
            If Trim(NumeroFatture.Text) = GrigliaFatture.Rows(CC).Cells(1).FormattedValue Then
                MsgBox("Riferimento fattura già inserito!", MsgBoxStyle.Critical)
                NumeroFatture.Focus()
                Exit Sub
            End If
        Next

        ' Rows.Add appends at the end and raises RowsAdded, so the new row is always at RowCount -
        ' 1. With 2 existing rows, index 2 is filled.
        GrigliaFatture.Rows.Add()
        GrigliaFatture.Rows(GrigliaFatture.RowCount - 1).Cells(0).Value = Trim(DataFatture.Text)
        GrigliaFatture.Rows(GrigliaFatture.RowCount - 1).Cells(1).Value = Trim(NumeroFatture.Text)
        GrigliaFatture.Rows(GrigliaFatture.RowCount - 1).Cells(2).Value = Trim(CodiceCommessaFatture.Text)
        GrigliaFatture.Rows(GrigliaFatture.RowCount - 1).Cells(3).Value = Trim(CodiceCUPFatture.Text)
        GrigliaFatture.Rows(GrigliaFatture.RowCount - 1).Cells(4).Value = Trim(CodiceCIGFatture.Text)

        ' After insertion the input boxes are cleared and focus goes back to the date box for the
        ' next entry.
        PulisciCampiFatture()
        ControllaErrori()
        DataFatture.Focus()
        GrigliaFatture.ClearSelection() ' AZZERARE SUBITO LE SELEZIONI DOPO L'AGGIUNTA
    End Sub
    Private Sub GrigliaFatture_DoubleClick(sender As Object, e As EventArgs) ' PER EVITARE LA SELEZIONE CHE FA NASCERE IL BLU
        GrigliaFatture.ClearSelection()
    End Sub
    Private Sub NumeroFatture_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Enter (character 13) moves focus to the next box; setting Handled for Enter suppresses
        ' the key's default processing.
        Select Case Asc(e.KeyChar)
            Case 13
                CodiceCommessaFatture.Focus()
        End Select
        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub
    Private Sub CodiceCommessaFatture_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 13
                CodiceCUPFatture.Focus()
        End Select
        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub
    Private Sub CodiceCUPFatture_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 13
                CodiceCIGFatture.Focus()
        End Select
        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub
    Private Sub CodiceCIGFatture_KeyPress(sender As Object, e As KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 13
                ' Enter in the last box acts like pressing the insert button, passing placeholder
                ' arguments that the handler does not read.
                InserisciFatture_Click("", AcceptButton)
        End Select
    End Sub
    Private Sub GrigliaFatture_MouseUp(sender As Object, e As MouseEventArgs)
        ' Keeps a highlight only while the current cell is in the delete column, which the click
        ' handler needs in order to find a selected row.
        If Not (GrigliaFatture.CurrentCellAddress.X = 5) Then GrigliaFatture.ClearSelection()
    End Sub
    Private Sub GrigliaFatture_SelectionChanged(sender As Object, e As EventArgs)
        If Not (GrigliaFatture.CurrentCellAddress.X = 5) Then GrigliaFatture.ClearSelection()
    End Sub
    Private Sub GrigliaFatture_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        AbilitaDisabilitaPulsanteAssociazioni() ' Può essere iniziale
    End Sub
    Private Sub GrigliaFatture_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs)
        AbilitaDisabilitaPulsanteAssociazioni() ' Può essere iniziale
    End Sub
    Private Sub DataFatture_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 13
                ' Enter first normalises the typed text into a date, then blanks it if it still is
                ' not a valid date, before moving on to the number box.
                DataFatture.Text = ConvertiInDataSenzaMsgbox(DataFatture.Text)
                If Not IsDateCris(DataFatture.Text) Then DataFatture.Text = ""
                NumeroFatture.Focus()
        End Select
        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter
    End Sub
    Private Sub DataFatture_DoubleClick(sender As Object, e As EventArgs)
        On Error Resume Next
        ' The global g_DataSelezionata passes the current text to the calendar dialog and carries
        ' its choice back; an empty result leaves the box unchanged.
        g_DataSelezionata = DataFatture.Text
        F_Calendario.ShowDialog()
        If Not g_DataSelezionata = "" Then
            DataFatture.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub
    Private Sub DataFatture_LostFocus(sender As Object, e As EventArgs)
        ' Leaving the box applies the same normalise-then-blank rule as Enter, so the box holds
        ' either a valid date or nothing.
        DataFatture.Text = ConvertiInDataSenzaMsgbox(DataFatture.Text)
        If Not IsDateCris(DataFatture.Text) Then DataFatture.Text = ""
    End Sub
    ''' <summary>
    ''' Returns True as soon as any row of the named grid is selected. It returns False for an empty
    ''' grid, for no selection, or for a name that matches none of the six cases.
    ''' </summary>
    Function ControllaSeEsisteUnaRigaSelezionata(ByVal NomeGriglia As String) As Boolean
        ControllaSeEsisteUnaRigaSelezionata = False
        Select Case NomeGriglia
            Case "GrigliaDDT"
                If GrigliaDDT.RowCount > 0 Then
                    For P As Integer = 0 To GrigliaDDT.RowCount - 1
                        If GrigliaDDT.Rows(P).Selected Then
                            ControllaSeEsisteUnaRigaSelezionata = True
                            Exit Function
                        End If
                    Next
                End If
            Case "GrigliaOrdini"
                If GrigliaOrdini.RowCount > 0 Then
                    For P As Integer = 0 To GrigliaOrdini.RowCount - 1
                        If GrigliaOrdini.Rows(P).Selected Then
                            ControllaSeEsisteUnaRigaSelezionata = True
                            Exit Function
                        End If
                    Next
                End If
            Case "GrigliaContratto"
                If GrigliaContratto.RowCount > 0 Then
                    For P As Integer = 0 To GrigliaContratto.RowCount - 1
                        If GrigliaContratto.Rows(P).Selected Then
                            ControllaSeEsisteUnaRigaSelezionata = True
                            Exit Function
                        End If
                    Next
                End If
            Case "GrigliaConvenzione"
                If GrigliaConvenzione.RowCount > 0 Then
                    For P As Integer = 0 To GrigliaConvenzione.RowCount - 1
                        If GrigliaConvenzione.Rows(P).Selected Then
                            ControllaSeEsisteUnaRigaSelezionata = True
                            Exit Function
                        End If
                    Next
                End If
            Case "GrigliaRicezione"
                If GrigliaRicezione.RowCount > 0 Then
                    For P As Integer = 0 To GrigliaRicezione.RowCount - 1
                        If GrigliaRicezione.Rows(P).Selected Then
                            ControllaSeEsisteUnaRigaSelezionata = True
                            Exit Function
                        End If
                    Next
                End If
            Case "GrigliaFatture"
                If GrigliaFatture.RowCount > 0 Then
                    For P As Integer = 0 To GrigliaFatture.RowCount - 1
                        If GrigliaFatture.Rows(P).Selected Then
                            ControllaSeEsisteUnaRigaSelezionata = True
                            Exit Function
                        End If
                    Next
                End If
        End Select
    End Function
#End Region
End Class
