' Stores, edits and deletes maintenance rows for the vehicle whose key is in Indice, and builds a
' per-year cost summary for it. Every write is built into the shared g_Comando string and run on
' ConnessioneDB. After a save or delete, AggiornaGriglia reloads the list and
' PulisciCampiManutenzioni empties the inputs. IndiceManutenzione holds the key of the row loaded
' from the grid; a zero or empty value makes a save an insert and blocks deletion. NoGrigliaClick
' is shared by the grid's Click and MouseDown handlers so that selection changes after a deletion
' from the grid do not reload a row.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the input fields as a maintenance row. It looks up the key in IndiceManutenzione and
    ''' updates that row after confirmation if it exists; otherwise it inserts a new row linked to
    ''' the vehicle in Indice. The activation, type and date checks all run before any database
    ''' access.
    ''' </summary>
    Private Sub Inserisci_Click(sender As Object, e As EventArgs) Handles Inserisci.Click
        Dim Comando As New OleDbCommand, Lettore As OleDbDataReader

        ' When the program is not activated, the license form is closed and shown again modally,
        ' and nothing is saved.
        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If Trim(TipoManutenzione.Text) = "" Then
            MsgBox("Attenzione la tipologia di manutenzione deve essere selezionata!", MsgBoxStyle.Critical)
            TipoManutenzione.Focus()
            Exit Sub
        End If

        If IsDateCris(Data.Text) = False Then
            MsgBox("Attenzione inserire la data!", MsgBoxStyle.Critical)
            Data.Focus()
            Exit Sub
        End If

        ' Val gives 0 for empty or non-numeric text. A cleared IndiceManutenzione therefore
        ' queries Indice = 0, finds no row and takes the INSERT branch. For example, "" becomes 0
        ' and leads to an insert, while "57" with row 57 present leads to an update.
        g_Comando = "Select Indice FROM TabellaRigheAutomezziAziendali where indice = " & Val(IndiceManutenzione.Text) & " "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            ' Answering No closes the reader before leaving, so no open reader stays on the shared
            ' connection.
            If MsgBox("Attenzione modificare la manutenzione selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Lettore.Close()
                Exit Sub
            End If

            g_Comando = "UPDATE TabellaRigheAutomezziAziendali SET "
            g_Comando = g_Comando & "IndiceAutomezzo = " & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "TipoManutenzione = '" & ConvertiInStringa(TipoManutenzione.Text) & "', "
            ' The date is concatenated as the string form of DateValue, so its text follows the
            ' current regional date format.
            g_Comando = g_Comando & "Data = '" & DateValue(Data.Text) & "', "
            g_Comando = g_Comando & "DescrizioneManutenzione = '" & ConvertiInStringa(DescrizioneManutenzione.Text) & "', "
            g_Comando = g_Comando & "Autofficina = '" & ConvertiInStringa(Autofficina.Text) & "', "
            g_Comando = g_Comando & "DocumentoDiRiferimento = '" & ConvertiInStringa(DocumentoDiRiferimento.Text) & "', "

            ' A numeric value of zero is written as Null, not 0, and the same rule applies to
            ' Litri and Imponibile. After saving, a zero cannot be told apart from an empty field.
            If ConvertiInNumero(Km.Text) = 0 Then
                g_Comando = g_Comando & "Km = Null, "
            Else
                g_Comando = g_Comando & "Km = " & Val(ConvertiInNumero(Km.Text)) & ", "
            End If

            If ConvertiInNumero(Litri.Text) = 0 Then
                g_Comando = g_Comando & "Litri = Null, "
            Else
                ' Str always uses a period as the decimal separator and adds a leading space for
                ' positive numbers. For example, 12.5 becomes " 12.5", so the SQL literal does not
                ' depend on a regional decimal comma.
                g_Comando = g_Comando & "Litri = " & Str(ConvertiInNumero(Litri.Text)) & ", "
            End If

            If ConvertiInNumero(Imponibile.Text) = 0 Then
                ' Imponibile is the last SET item, so neither of its branches adds a comma before
                ' WHERE.
                g_Comando = g_Comando & "Imponibile = Null "
            Else
                g_Comando = g_Comando & "Imponibile = " & Str(ConvertiInNumero(Imponibile.Text)) & " "
            End If

            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceManutenzione.Text) & " "

            ' The log entry is written before the command runs, and only when logging is not
            ' disabled.
            If g_DisabilitaLogOperazioni = False Then
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Modifica manutenzione automezzo (" & Codice.Text & " - " & Descrizione.Text & " - Tipo Manutenzione: " & TipoManutenzione.Text & " - Data: " & Data.Text & " - " & DescrizioneManutenzione.Text & ")", False)
            End If

        Else
            ' The column list must stay in the same order as the VALUES built below. The Indice
            ' key is not supplied here.
            g_Comando = "INSERT INTO TabellaRigheAutomezziAziendali (IndiceAutomezzo, TipoManutenzione, Data, DescrizioneManutenzione, Autofficina, DocumentoDiRiferimento, Km, Litri, Imponibile) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoManutenzione.Text) & "', "
            g_Comando = g_Comando & "'" & DateValue(Data.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizioneManutenzione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Autofficina.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DocumentoDiRiferimento.Text) & "', "

            If ConvertiInNumero(Km.Text) = 0 Then
                g_Comando = g_Comando & "Null, "
            Else
                g_Comando = g_Comando & "" & Val(ConvertiInNumero(Km.Text)) & ", "
            End If

            If ConvertiInNumero(Litri.Text) = 0 Then
                g_Comando = g_Comando & "Null, "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Litri.Text)) & ", "
            End If

            ' This mirrors the update branch: zero becomes Null, and the last value has no comma
            ' before the closing parenthesis.
            If ConvertiInNumero(Imponibile.Text) = 0 Then
                g_Comando = g_Comando & "Null "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Imponibile.Text)) & " "
            End If

            g_Comando = g_Comando & ")"
            If g_DisabilitaLogOperazioni = False Then
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Creazione manutenzione automezzo (" & Codice.Text & " - " & Descrizione.Text & " - Tipo Manutenzione: " & TipoManutenzione.Text & " - Data: " & Data.Text & " - " & DescrizioneManutenzione.Text & ")", False)
            End If

        End If

        ' The reader must be closed before ExecuteNonQuery, because ADO.NET refuses to run a
        ' command on a connection that still has an open reader.
        Lettore.Close()
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Clearing the fields after the reload empties IndiceManutenzione, so the next save is an
        ' insert unless a row is picked again.
        AggiornaGriglia()
        PulisciCampiManutenzioni()
        TipoManutenzione.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the row whose key is in IndiceManutenzione after confirmation, logs the deletion,
    ''' removes the row's attachments and refreshes the list. It is reached from the Delete key and
    ''' from a click on grid column 12.
    ''' </summary>
    Sub CancellaManutenzione()
        Dim Comando As New OleDbCommand

        ' A zero or non-numeric key means no row has been loaded from the grid.
        If Val(IndiceManutenzione.Text) = 0 Then
            MsgBox("Attenzione selezionare la manutenzione da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare la manutenzione selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Comando = "DELETE from TabellaRigheAutomezziAziendali where indice = " & Val(IndiceManutenzione.Text) & ""

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        ' The log can still quote the deleted row's fields because they are cleared only at the
        ' end of this method.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Cancellazione manutenzione automezzo (" & Codice.Text & " - " & Descrizione.Text & " - Tipo Manutenzione: " & TipoManutenzione.Text & " - Data: " & Data.Text & " - " & DescrizioneManutenzione.Text & ")", False)
        End If

        ' Attachments are removed after the row is deleted, and the grid is reloaded only after
        ' that.
        CancellaAllegatiManutenzione()

        AggiornaGriglia()

        PulisciCampiManutenzioni()

    End Sub

    ''' <summary>
    ''' Sets the column 3 image of every row from column 13: a value above zero gets
    ''' ImmagineAllegato, anything else gets the blank image. For example, "2" shows the icon, while
    ''' "" or "0" shows the blank image. Because of On Error Resume Next, a failing row is skipped
    ''' and the loop goes on.
    ''' </summary>
    Public Sub InserisciImmagineAllegato()
        On Error Resume Next

        Dim i As Integer

        For i = 0 To Griglia.RowCount - 1
            If Val(Griglia.Rows(i).Cells(13).FormattedValue) > 0 Then
                Griglia.Rows(i).Cells(3).Value = ImmagineAllegato.Image
            Else
                Griglia.Rows(i).Cells(3).Value = ImmagineAllegatoBianca.Image
            End If
        Next

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Copies cells 0 and 4 to 11 of the current row into the inputs, so a following save updates
    ''' that row. The handler exits when nothing is selected or the grid has at most one column.
    ''' </summary>
    Private Sub Griglia_Click(sender As Object, e As EventArgs) Handles Griglia.Click
        On Error Resume Next

        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount() <= 1 Then
            Exit Sub
        End If

        ' NoGrigliaClick is set right after a deletion from the grid. Until MouseDown resets it,
        ' calls that arrive here, for example from SelectionChanged, clear the selection instead
        ' of loading a row.
        If NoGrigliaClick = True Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        IndiceManutenzione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        TipoManutenzione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(4).FormattedValue
        Data.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).FormattedValue
        DescrizioneManutenzione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(6).FormattedValue
        Autofficina.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(7).FormattedValue
        DocumentoDiRiferimento.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(8).FormattedValue
        Km.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(9).FormattedValue
        Litri.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(10).FormattedValue
        Imponibile.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(11).FormattedValue

        NoGrigliaClick = False
        ' Deletion needs both column 12 and the grid itself as sender. SelectionChanged passes ""
        ' as sender, so moving onto column 12 with the keyboard only loads the row.
        If Griglia.CurrentCellAddress.X() = 12 AndAlso sender Is Griglia Then
            CancellaManutenzione()
            NoGrigliaClick = True
        End If
        On Error GoTo 0

    End Sub

    Private Sub Griglia_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Griglia_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' Columns 12 and 2 are the ones that act on a click: 12 deletes through Griglia_Click and
        ' 2 opens attachments through Griglia_MouseUp.
        If e.ColumnIndex = 12 Or e.ColumnIndex = 2 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Griglia_MouseDown(sender As Object, e As MouseEventArgs) Handles Griglia.MouseDown
        ' MouseDown fires before Click, so every real mouse click loads its row again even after a
        ' deletion.
        NoGrigliaClick = False
    End Sub

    Private Sub Griglia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Griglia.KeyPress
        Dim KeyAscii As Short

        KeyAscii = Asc(e.KeyChar)

        ' Se viene premuto esc
        If KeyAscii = 27 Then
            ' Clearing the fields empties IndiceManutenzione, so the next save creates a new row.
            PulisciCampiManutenzioni()
        End If

    End Sub

    Private Sub Griglia_SelectionChanged(sender As Object, e As EventArgs) Handles Griglia.SelectionChanged
        If Griglia.SelectedRows.Count > 0 Then
            ' Every selection change, including keyboard moves, reloads the inputs; an empty
            ' selection clears them instead.
            Griglia_Click("", AcceptButton)
        Else
            PulisciCampiManutenzioni()
        End If
    End Sub

    Private Sub Griglia_KeyDown(sender As Object, e As KeyEventArgs) Handles Griglia.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing Enter keeps the grid from moving to the next row, which would change the
            ' selection and reload the fields.
            e.SuppressKeyPress = True
        End If

        If e.KeyCode = Keys.Delete Then
            ' The row deleted is the one loaded in IndiceManutenzione, and only after
            ' confirmation.
            CancellaManutenzione()
        End If

    End Sub

    Private Sub Griglia_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        ' A header click clears the loaded row, so a following save creates a new entry.
        PulisciCampiManutenzioni()
    End Sub

    Private Sub Griglia_MouseUp(sender As Object, e As MouseEventArgs) Handles Griglia.MouseUp
        ' A release over column 2 opens F_Allegati modally for the loaded maintenance, with
        ' g_ChiChiamaFinestraAllegati telling it who called. The list is reloaded after the dialog
        ' closes.
        If Griglia.CurrentCellAddress.X() = 2 Then
            If Val(IndiceManutenzione.Text) > 0 Then
                g_ChiChiamaFinestraAllegati = "Manutenzione Automezzi Aziendali"
                F_Allegati.ShowDialog()
                AggiornaGriglia()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the summary grid from nothing. It adds four unsortable columns, and Tipologia takes
    ''' the width left after 230 fixed pixels (60+85+85) plus 20 more. For example, a grid 600 wide
    ''' gives Tipologia 350.
    ''' </summary>
    Sub DimensionaGrigliaRiepilogo()
        Dim ColonnaAnno As New DataGridViewTextBoxColumn
        Dim ColonnaTipologia As New DataGridViewTextBoxColumn
        Dim ColonnaCosti As New DataGridViewTextBoxColumn
        Dim ColonnaTotali As New DataGridViewTextBoxColumn

        ' DataSource is detached first, because a bound DataGridView does not allow its rows and
        ' columns to be set directly.
        GrigliaRiepilogo.DataSource = Nothing
        GrigliaRiepilogo.RowCount = 1
        GrigliaRiepilogo.ColumnCount = 0

        ColonnaAnno.HeaderText = "Anno"
        ColonnaAnno.Width = 60

        ColonnaTipologia.HeaderText = "Tipologia"
        ColonnaTipologia.Width = GrigliaRiepilogo.Width - 20 - 230

        ColonnaCosti.HeaderText = "Costi"
        ColonnaCosti.Width = 85
        ColonnaCosti.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaCosti.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaCosti.DefaultCellStyle.Format = g_FormatoValuta

        ColonnaTotali.HeaderText = "Totali"
        ColonnaTotali.Width = 85
        ColonnaTotali.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaTotali.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaTotali.DefaultCellStyle.Format = g_FormatoValuta

        GrigliaRiepilogo.Columns.Insert(0, ColonnaAnno)
        GrigliaRiepilogo.Columns.Insert(1, ColonnaTipologia)
        GrigliaRiepilogo.Columns.Insert(2, ColonnaCosti)
        GrigliaRiepilogo.Columns.Insert(3, ColonnaTotali)

        Dim Col As Integer

        For Col = 0 To GrigliaRiepilogo.ColumnCount - 1
            GrigliaRiepilogo.Columns(Col).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaRiepilogo.ClearSelection()

    End Sub

    ''' <summary>
    ''' Sums Imponibile per maintenance type and year for the current vehicle in year order. After
    ''' each year it adds a dashed line, a subtotal and an empty row, then ends with a bold grand
    ''' total. For example, rows (2022,A,100), (2022,B,50), (2023,A,80) give a 2022 subtotal of 150,
    ''' a 2023 subtotal of 80 and a grand total of 230.
    ''' </summary>
    Sub AggiornaGrigliaRiepilogo()
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim AnnoPrecedente As String

        Dim TotaleTipologia As Double
        Dim TotaleGenerale As Double

        DimensionaGrigliaRiepilogo()

        ' With no vehicle loaded, only the headers stay.
        If Val(Indice.Text) = 0 Then
            Exit Sub
        End If

        g_Comando = "Select SUM(Imponibile) as Imponibile, First(year(Data)) as Anno, First(TipoManutenzione) as TipoManutenzione FROM TabellaRigheAutomezziAziendali WHERE IndiceAutomezzo = " & Val(Indice.Text) & " group by TipoManutenzione, Year(Data) ORDER BY Year(Data) "

        ' The query uses First and Year; for a cloud archive it is passed through
        ' TraduciQueryPerSQL before running.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()

        TotaleTipologia = 0
        TotaleGenerale = 0
        AnnoPrecedente = ""

        If Lettore.HasRows = True Then
            Do While Lettore.Read()

                ' AnnoPrecedente is empty on the first row, so no subtotal comes before the first
                ' year. Val compares the stored year as a number.
                If AnnoPrecedente <> "" And Val(AnnoPrecedente) <> Lettore("Anno") Then
                    GrigliaRiepilogo.Rows.Add()
                    GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(2).Value = "------------------"
                    GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(3).Value = "------------------"

                    GrigliaRiepilogo.Rows.Add()
                    ' The year subtotal goes in both the Costi and Totali columns, followed by an
                    ' empty spacer row.
                    GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(2).Value = TotaleTipologia
                    GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(3).Value = TotaleTipologia
                    GrigliaRiepilogo.Rows.Add()

                    TotaleTipologia = 0
                End If

                GrigliaRiepilogo.Rows.Add()
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(0).Value = Lettore("Anno")
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(1).Value = Lettore("TipoManutenzione")
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(2).Value = Lettore("Imponibile")

                AnnoPrecedente = Lettore("Anno")

                ' SUM yields Null when every Imponibile in a group is Null, which is how saved
                ' zeros are stored. Such groups add nothing to either total and show an empty
                ' cost.
                If IsDBNull(Lettore("Imponibile")) = False Then
                    TotaleTipologia = TotaleTipologia + Lettore("Imponibile")
                End If

                If IsDBNull(Lettore("Imponibile")) = False Then
                    TotaleGenerale = TotaleGenerale + Lettore("Imponibile")
                End If

            Loop
        End If

        Lettore.Close()

        ' The last year's subtotal is written after the loop. With no rows at all, this still adds
        ' dashes and a subtotal of 0.
        GrigliaRiepilogo.Rows.Add()
        GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(2).Value = "------------------"
        GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(3).Value = "------------------"
        GrigliaRiepilogo.Rows.Add()
        GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(2).Value = TotaleTipologia
        GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(3).Value = TotaleTipologia

        ' The grand total is added only when positive. FormatNumber turns it into text with
        ' g_DecimaliValuta decimals, so the column's number format does not apply to that cell.
        If TotaleGenerale > 0 Then
            GrigliaRiepilogo.Rows.Add()
            GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(3).Value = "------------------"
            GrigliaRiepilogo.Rows.Add()
            GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 1).Cells(3).Value = FormatNumber(TotaleGenerale, g_DecimaliValuta)
            GrigliaRiepilogo.Item(3, GrigliaRiepilogo.RowCount - 1).Style.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)

        End If

        ' Scrolling near the end keeps the totals in view.
        If GrigliaRiepilogo.RowCount > 2 Then
            GrigliaRiepilogo.FirstDisplayedScrollingRowIndex = GrigliaRiepilogo.RowCount - 2
        End If
        GrigliaRiepilogo.ClearSelection()

    End Sub

    ''' <summary>
    ''' The summary is display-only, so any mouse release or selection change clears the selection.
    ''' </summary>
    Private Sub GrigliaRiepilogo_MouseUp(sender As Object, e As MouseEventArgs) Handles GrigliaRiepilogo.MouseUp
        GrigliaRiepilogo.ClearSelection()
    End Sub

    Private Sub GrigliaRiepilogo_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaRiepilogo.SelectionChanged
        GrigliaRiepilogo.ClearSelection()
    End Sub

    ''' <summary>
    ''' Empties every insurance input, including IndiceAssicurazione, and clears the insurance grid
    ''' selection.
    ''' </summary>
    Public Sub PulisciCampiAssicurazione()

        IndiceAssicurazione.Text = ""
        DataAssicurazione.Text = ""
        TipologiaAssicurazione.Text = ""
        CompagniaAssicurazione.Text = ""
        NumeroPolizzaAssicurazione.Text = ""
        ImportoAssicurazione.Text = ""
        GrigliaAssicurazione.ClearSelection()

    End Sub

End Class
