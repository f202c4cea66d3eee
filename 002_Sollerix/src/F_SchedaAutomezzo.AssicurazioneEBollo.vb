' Keeps two kinds of maintenance rows for one vehicle, insurance and road tax ("Bollo"), in
' TabellaRigheAutomezziAziendali. Rows are told apart by TipoManutenzione and tied to the vehicle
' through the key in Indice, with an optional year filter taken from AnnoDiRiferimento. Each
' section rebuilds its grid from a query with a fixed column order, moves focus between entry
' boxes on Enter, and normalises dates and amounts when a box loses focus. Selecting a grid row
' copies its cells, including the hidden row key, into the entry boxes. Save and delete act on
' that key, then rebuild the grid and the summary grid and clear the boxes, in that order.
Imports System.Data.OleDb
Partial Public Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    ' ASSICURAZIONE
    Public Sub AggiornaGrigliaAssicurazione()
        ' Rebuilds the insurance grid from scratch on every call. Unbinding, shrinking to one row,
        ' dropping the current cell and setting ColumnCount to 0 remove the previous columns, so
        ' the inserts below do not stack on old ones.
        GrigliaAssicurazione.DataSource = Nothing
        GrigliaAssicurazione.RowCount = 1
        GrigliaAssicurazione.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaAssicurazione.ColumnCount = 0
        ' With auto-generation off, only the eight columns inserted below appear, even though the
        ' query returns every field of the table.
        GrigliaAssicurazione.AutoGenerateColumns = False

        ' Val turns an empty or non-numeric vehicle key into 0, so the query still runs and
        ' returns whatever rows carry IndiceAutomezzo 0.
        Dim Str As String = "Select * From TabellaRigheAutomezziAziendali Where IndiceAutomezzo = " & Val(Indice.Text) & " and TipoManutenzione = 'Assicurazione' "

        ' The year filter applies only to values from 1991 to 2049: "2023" adds "Year(Data) =
        ' 2023", while an empty box gives Val 0 and lists every year.
        If Val(AnnoDiRiferimento.Text) > 1990 And Val(AnnoDiRiferimento.Text) < 2050 Then
            Str = Str & " and Year(Data) = " & Val(AnnoDiRiferimento.Text) & " "
        End If

        Str = Str & " ORDER BY Data "

        Try
            Dim TabellaDaVisualizzare As New DataSet()
            Dim DaTabella As New OleDbDataAdapter(Str, ConnessioneDB)
            ' Any failure here or in the column setup below jumps to the Catch block.
            DaTabella.Fill(TabellaDaVisualizzare, "TabellaRigheAutomezziAziendali")

            'Indice
            Dim IndiceColonna As New DataGridViewTextBoxColumn()
            IndiceColonna.DataPropertyName = "Indice"
            IndiceColonna.HeaderText = "Indice"
            IndiceColonna.Name = "Indice"

            'IndiceAutomezzo
            Dim IndiceAutomezzoColonna As New DataGridViewTextBoxColumn()
            IndiceAutomezzoColonna.DataPropertyName = "IndiceAutomezzo"
            IndiceAutomezzoColonna.HeaderText = "IndiceAutomezzo"
            IndiceAutomezzoColonna.Name = "IndiceAutomezzo"

            '  Data
            Dim DataColonna As New DataGridViewTextBoxColumn()
            DataColonna.DataPropertyName = "Data"
            DataColonna.HeaderText = "Data"
            DataColonna.Name = "Data"
            ' Each column takes the width of its matching entry box, so the grid lines up under
            ' the input row.
            DataColonna.Width = DataAssicurazione.Width

            ' Tipologia
            Dim TipologiaColonna As New DataGridViewTextBoxColumn()
            TipologiaColonna.DataPropertyName = "TipologiaAssicurazione"
            TipologiaColonna.HeaderText = "Tipologia"
            TipologiaColonna.Name = "TipologiaAssicurazione"
            TipologiaColonna.Width = TipologiaAssicurazione.Width

            ' Compagnia
            Dim CompagniaColonna As New DataGridViewTextBoxColumn()
            CompagniaColonna.DataPropertyName = "CompagniaAssicurazione"
            CompagniaColonna.HeaderText = "Compagnia"
            CompagniaColonna.Name = "CompagniaAssicurazione"
            CompagniaColonna.Width = CompagniaAssicurazione.Width + 1

            ' Numero polizza
            Dim NumeroPolizzaColonna As New DataGridViewTextBoxColumn()
            NumeroPolizzaColonna.DataPropertyName = "NumeroPolizzaAssicurazione"
            NumeroPolizzaColonna.HeaderText = "N° Polizza"
            NumeroPolizzaColonna.Name = "NumeroPolizzaAssicurazione"
            NumeroPolizzaColonna.Width = NumeroPolizzaAssicurazione.Width + 1

            '  Imponibile
            Dim ImponibileColonna As New DataGridViewTextBoxColumn()
            ImponibileColonna.DataPropertyName = "Imponibile"
            ImponibileColonna.HeaderText = "Importo"
            ImponibileColonna.Name = "Imponibile"
            ImponibileColonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The amount is shown with g_FormatoValuta, and the click handler copies this
            ' formatted text back into ImportoAssicurazione.
            ImponibileColonna.DefaultCellStyle.Format = g_FormatoValuta
            ImponibileColonna.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ImponibileColonna.DefaultCellStyle.BackColor = Codice.BackColor
            ImponibileColonna.Width = ImportoAssicurazione.Width

            'Pulsanti
            Dim Pulsante As New DataGridViewImageColumn()
            ' This image column has no data property, so every row shows the same picture and the
            ' cell acts as a delete button.
            Pulsante.Image = PulsantePerImmagine.Image
            Pulsante.DataPropertyName = ""
            Pulsante.HeaderText = ""
            Pulsante.Name = ""
            Pulsante.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Pulsante.Width = 30

            ' The order sets the column indexes that other handlers use: cells 0 and 2 to 6 are
            ' read back by GrigliaAssicurazione_Click, and index 7 is checked as the delete
            ' button.
            GrigliaAssicurazione.Columns.Insert(0, IndiceColonna)
            GrigliaAssicurazione.Columns.Insert(1, IndiceAutomezzoColonna)
            GrigliaAssicurazione.Columns.Insert(2, DataColonna)
            GrigliaAssicurazione.Columns.Insert(3, TipologiaColonna)
            GrigliaAssicurazione.Columns.Insert(4, CompagniaColonna)
            GrigliaAssicurazione.Columns.Insert(5, NumeroPolizzaColonna)
            GrigliaAssicurazione.Columns.Insert(6, ImponibileColonna)
            GrigliaAssicurazione.Columns.Insert(7, Pulsante)
            ' Binding to the DefaultView of the filled table fills the preset columns by their
            ' DataPropertyName.
            GrigliaAssicurazione.DataSource = TabellaDaVisualizzare.Tables("TabellaRigheAutomezziAziendali").DefaultView

        Catch ex As Exception
            ' After an error the method returns before hiding the key columns, turning off sorting
            ' and scrolling.
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally

        End Try

        ' Indice and IndiceAutomezzo stay in the grid, hidden, so the row key can still be read
        ' from cell 0.
        GrigliaAssicurazione.Columns(0).Visible = False
        GrigliaAssicurazione.Columns(1).Visible = False

        ' Header clicks cannot reorder rows, so the grid keeps the date order from ORDER BY Data.
        For I = 0 To GrigliaAssicurazione.ColumnCount - 1
            GrigliaAssicurazione.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'POSIZIONAMENTO SULL'ULTIMA RIGA
        If GrigliaAssicurazione.RowCount > 2 Then
            ' Scrolls toward the newest dates: with 10 rows, row 8 becomes the first one shown.
            GrigliaAssicurazione.FirstDisplayedScrollingRowIndex = GrigliaAssicurazione.RowCount - 2
        End If

        ' Leaves no row selected after the rebuild, so the entry boxes are not filled from a row
        ' the user did not pick.
        GrigliaAssicurazione.ClearSelection()

    End Sub

    ''' <summary>
    ''' The date is passed to F_Calendario through the shared g_DataSelezionata, both in and out.
    ''' The box changes only if the dialog leaves a non-empty value, and any error in the process is
    ''' ignored.
    ''' </summary>
    Private Sub DataAssicurazione_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataAssicurazione.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataAssicurazione.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataAssicurazione.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub

    Private Sub DataAssicurazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataAssicurazione.LostFocus
        ' Text that IsDateCris rejects is blanked, so the save step's date check sees an empty
        ' field instead of a malformed one.
        DataAssicurazione.Text = ConvertiInDataSenzaMsgbox(DataAssicurazione.Text)
        If IsDateCris(DataAssicurazione.Text) = False Then
            DataAssicurazione.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus through the insurance entry chain: date, type, company, policy number,
    ''' then amount.
    ''' </summary>
    Private Sub DataAssicurazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataAssicurazione.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                TipologiaAssicurazione.Focus()
        End Select
        ' Marking character 13 as handled stops the Enter key from reaching the text box after
        ' focus has moved.
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    Private Sub TipologiaAssicurazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TipologiaAssicurazione.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                CompagniaAssicurazione.Focus()
        End Select
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    Private Sub CompagniaAssicurazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CompagniaAssicurazione.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                NumeroPolizzaAssicurazione.Focus()
        End Select
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    Private Sub NumeroPolizzaAssicurazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroPolizzaAssicurazione.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ImportoAssicurazione.Focus()
        End Select
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    ''' <summary>
    ''' On the amount box, Enter saves the entry and Escape calls PulisciCampi.
    ''' </summary>
    Private Sub ImportoAssicurazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoAssicurazione.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ' The save handler is called directly, and its sender and e arguments are not used
                ' inside it.
                InserisciAssicurazione_Click("", AcceptButton)
            Case Keys.Escape
                PulisciCampi()
        End Select

        ' Both '.' and ',' are typed as ',', so "12.50" typed on the keypad appears as "12,50".
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = ","
        End If

        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub
    Private Sub ImportoAssicurazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportoAssicurazione.LostFocus

        ' Reformats the entered amount through ConvertiInNumero and FormatNumber, using
        ' g_DecimaliValuta decimal places.
        ImportoAssicurazione.Text = FormatNumber(ConvertiInNumero(ImportoAssicurazione.Text), g_DecimaliValuta)

        ' A result that Val reads as 0 leaves the box empty.
        If Val(ImportoAssicurazione.Text) = 0 Then
            ImportoAssicurazione.Text = ""
        End If

    End Sub


    ''' <summary>
    ''' Saves the insurance entry. If IndiceAssicurazione matches an existing row, the user confirms
    ''' and that row is updated; otherwise a new row is inserted. Afterwards the grid and the
    ''' summary grid are rebuilt and the boxes cleared.
    ''' </summary>
    Private Sub InserisciAssicurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciAssicurazione.Click

        Dim CmdDB As New OleDbCommand
        Dim Rs As OleDbDataReader

        ' Without activation, the licence form is closed and then shown modally, and nothing is
        ' written.
        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        'CONTROLLO IMPORTO=0
        If ConvertiInNumero(ImportoAssicurazione.Text) = 0 Then
            MsgBox("Attenzione valorizzare l'importo dell'assicurazione!", MsgBoxStyle.Critical)
            ImportoAssicurazione.Focus()
            Exit Sub
        End If

        'CONTROLLO DATA VUOTA
        If IsDateCris(DataAssicurazione.Text) = False Then
            MsgBox("Attenzione inserire la data!", MsgBoxStyle.Critical)
            DataAssicurazione.Focus()
            Exit Sub
        End If

        ' IndiceAssicurazione holds the key of the row last loaded from the grid. When it is
        ' empty, Val gives 0 and the lookup matches only a row whose Indice is 0.
        g_Comando = "Select Indice FROM TabellaRigheAutomezziAziendali where indice = " & Val(IndiceAssicurazione.Text) & " "

        CmdDB.CommandText = g_Comando
        CmdDB.Connection = ConnessioneDB
        ' The reader runs on the shared ConnessioneDB, which the write command below also uses.
        Rs = CmdDB.ExecuteReader

        ' Answering No closes the reader before returning, so the connection is left free for
        ' later commands.
        If Rs.HasRows = True Then
            If MsgBox("Attenzione modificare il movimento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then
                Rs.Close()
                Exit Sub
            Else
                'HO SCELTO DI MODIFICARE ANCH SE IL MOVIMENTO ESISTE COMUNQUE
                g_Comando = "UPDATE TabellaRigheAutomezziAziendali SET "
                g_Comando = g_Comando & "IndiceAutomezzo = " & Val(Indice.Text) & ", "
                g_Comando = g_Comando & "TipoManutenzione = 'Assicurazione', "
                ' DateValue parses the box text into a Date. Concatenating it turns the date back
                ' into text in the current culture, inside quotes.
                g_Comando = g_Comando & "Data = '" & DateValue(DataAssicurazione.Text) & "', "
                g_Comando = g_Comando & "TipologiaAssicurazione = '" & ConvertiInStringa(TipologiaAssicurazione.Text) & "', "
                g_Comando = g_Comando & "CompagniaAssicurazione = '" & ConvertiInStringa(CompagniaAssicurazione.Text) & "', "
                g_Comando = g_Comando & "NumeroPolizzaAssicurazione = '" & ConvertiInStringa(NumeroPolizzaAssicurazione.Text) & "', "

                ' A zero amount is stored as Null rather than 0.
                If ConvertiInNumero(ImportoAssicurazione.Text) = 0 Then
                    g_Comando = g_Comando & "Imponibile = Null "
                Else
                    ' Str always writes a period as the decimal separator and a leading space for
                    ' positive values: 12,5 becomes " 12.5", which fits the SQL number syntax
                    ' whatever the locale.
                    g_Comando = g_Comando & "Imponibile = " & Str(ConvertiInNumero(ImportoAssicurazione.Text)) & " "
                End If

                g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceAssicurazione.Text) & " "
            End If
        Else
            ' INSERIMENTO
            g_Comando = "INSERT INTO TabellaRigheAutomezziAziendali (IndiceAutomezzo, TipoManutenzione, Data, TipologiaAssicurazione, CompagniaAssicurazione, NumeroPolizzaAssicurazione, Imponibile) "
            ' The values follow the column list above in order, with the maintenance type fixed to
            ' 'Assicurazione'.
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "'Assicurazione', "
            g_Comando = g_Comando & "'" & DateValue(DataAssicurazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipologiaAssicurazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CompagniaAssicurazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(NumeroPolizzaAssicurazione.Text) & "', "

            If ConvertiInNumero(ImportoAssicurazione.Text) = 0 Then
                g_Comando = g_Comando & "Null "
            Else
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(ImportoAssicurazione.Text)) & " "
            End If

            g_Comando = g_Comando & ")"
        End If

        ' The reader is closed before the same connection runs the UPDATE or INSERT.
        Rs.Close()

        CmdDB.CommandText = g_Comando
        CmdDB.Connection = ConnessioneDB
        ' No Try surrounds this call, so a database error propagates out of the handler.
        CmdDB.ExecuteNonQuery()
        CmdDB.Dispose()
        ' The insurance grid is rebuilt first, then the summary grid, and only then are the boxes
        ' cleared, so the next save starts with no row key.
        AggiornaGrigliaAssicurazione()
        AggiornaGrigliaRiepilogo()
        PulisciCampiAssicurazione()

        DataAssicurazione.Focus()
    End Sub


    ''' <summary>
    ''' Copies the current grid row into the entry boxes. A click on the button column, index 7,
    ''' deletes that row instead. Errors are skipped, for example when there is no current row.
    ''' </summary>
    Private Sub GrigliaAssicurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrigliaAssicurazione.Click
        On Error Resume Next  ' EVITA ERRORI SUL COMPORTAMENTO DELLA GRIGLIA

        ' The flag is set after a delete from the button column. Until the next mouse press clears
        ' it, clicks and selection changes only drop the selection.
        If NoGrigliaAssicurazioneClick Then
            GrigliaAssicurazione.ClearSelection()
            Exit Sub
        End If

        ' The cell indexes follow the insertion order in AggiornaGrigliaAssicurazione. Cell 0 is
        ' the hidden Indice that save and delete use.
        IndiceAssicurazione.Text = GrigliaAssicurazione.Rows(GrigliaAssicurazione.CurrentRow.Index).Cells(0).FormattedValue
        DataAssicurazione.Text = GrigliaAssicurazione.Rows(GrigliaAssicurazione.CurrentRow.Index).Cells(2).FormattedValue
        TipologiaAssicurazione.Text = GrigliaAssicurazione.Rows(GrigliaAssicurazione.CurrentRow.Index).Cells(3).FormattedValue
        CompagniaAssicurazione.Text = GrigliaAssicurazione.Rows(GrigliaAssicurazione.CurrentRow.Index).Cells(4).FormattedValue
        NumeroPolizzaAssicurazione.Text = GrigliaAssicurazione.Rows(GrigliaAssicurazione.CurrentRow.Index).Cells(5).FormattedValue
        ' FormattedValue brings the amount back in the g_FormatoValuta format, not as the raw
        ' number.
        ImportoAssicurazione.Text = GrigliaAssicurazione.Rows(GrigliaAssicurazione.CurrentRow.Index).Cells(6).FormattedValue

        NoGrigliaAssicurazioneClick = False
        Dim P As Point
        ' CurrentCellAddress.X is the column index of the current cell, and 7 is the image column
        ' inserted last.
        P = GrigliaAssicurazione.CurrentCellAddress
        If P.X = 7 Then
            CancellaAssicurazione()
            ' Set after CancellaAssicurazione has rebuilt the grid, so selection events that
            ' follow the delete do not load a row back into the boxes.
            NoGrigliaAssicurazioneClick = True
        End If
        On Error GoTo 0
    End Sub

    Private Sub GrigliaAssicurazione_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaAssicurazione.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The hand cursor appears only over the delete-button column, index 7.
    ''' </summary>
    Private Sub GrigliaAssicurazione_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaAssicurazione.CellMouseMove
        If e.ColumnIndex = 7 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Every mouse press clears the flag, so a real click on a row always loads it.
    ''' </summary>
    Private Sub GrigliaAssicurazione_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaAssicurazione.MouseDown
        NoGrigliaAssicurazioneClick = False
    End Sub


    Private Sub GrigliaAssicurazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaAssicurazione.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Escape
                PulisciCampiAssicurazione()
        End Select
    End Sub

    ''' <summary>
    ''' Keyboard moves through the rows load each row as if clicked, and an empty selection clears
    ''' the boxes.
    ''' </summary>
    Private Sub GrigliaAssicurazione_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaAssicurazione.SelectionChanged
        If GrigliaAssicurazione.SelectedRows.Count > 0 Then
            GrigliaAssicurazione_Click("", AcceptButton)
        Else
            PulisciCampiAssicurazione()
        End If
    End Sub

    ''' <summary>
    ''' Suppressing Enter keeps the grid from moving down a row. Delete removes the row whose key
    ''' was last loaded into IndiceAssicurazione.
    ''' </summary>
    Private Sub GrigliaAssicurazione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaAssicurazione.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Delete Then
            CancellaAssicurazione()
        End If
    End Sub

    Private Sub GrigliaAssicurazione_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaAssicurazione.ColumnHeaderMouseClick
        PulisciCampiAssicurazione()
    End Sub

    ''' <summary>
    ''' Deletes by the key in IndiceAssicurazione after asking the user, then follows the same
    ''' refresh order as a save. An empty or zero key stops with a message.
    ''' </summary>
    Public Sub CancellaAssicurazione()
        Dim CmdDB As New OleDbCommand
        If Val(IndiceAssicurazione.Text) = 0 Then
            MsgBox("Attenzione selezionare il movimento da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            If MsgBox("Attenzione cancellare il movimento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then
                ' Answering No also clears the boxes and the key, so the row has to be picked
                ' again.
                PulisciCampiAssicurazione()
                Exit Sub
            Else
                ' The row is removed by its Indice alone, whatever its type or vehicle.
                g_Comando = "DELETE from TabellaRigheAutomezziAziendali where indice = " & Val(IndiceAssicurazione.Text)
                CmdDB.CommandText = g_Comando
                CmdDB.Connection = ConnessioneDB
                CmdDB.ExecuteNonQuery()
                CmdDB.Dispose()
                AggiornaGrigliaAssicurazione()
                AggiornaGrigliaRiepilogo()
                PulisciCampiAssicurazione()
            End If
        End If
    End Sub

    Private Sub ResetCampiAssicurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCampiAssicurazione.Click
        PulisciCampiAssicurazione()
    End Sub

    ' BOLLO
    Public Sub PulisciCampiBollo()
        ' Blanking IndiceBollo together with the inputs drops the link to the last loaded road-tax
        ' row, and the grid selection is cleared too.
        IndiceBollo.Text = ""
        DataBollo.Text = ""
        NumeroIdentificativoBollo.Text = ""
        ImportoBollo.Text = ""
        GrigliaBollo.ClearSelection()
    End Sub
    ''' <summary>
    ''' Rebuilds the road-tax grid the same way as the insurance grid, but with six columns: the
    ''' image button here sits at index 5.
    ''' </summary>
    Public Sub AggiornaGrigliaBollo()

        GrigliaBollo.DataSource = Nothing
        GrigliaBollo.RowCount = 1
        GrigliaBollo.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaBollo.ColumnCount = 0
        GrigliaBollo.AutoGenerateColumns = False

        ' The same vehicle key and year rules apply as for insurance, with TipoManutenzione fixed
        ' to 'Bollo'.
        Dim Str As String = "Select * From TabellaRigheAutomezziAziendali Where IndiceAutomezzo = " & Val(Indice.Text) & " and TipoManutenzione = 'Bollo' "

        If Val(AnnoDiRiferimento.Text) > 1990 And Val(AnnoDiRiferimento.Text) < 2050 Then
            Str = Str & " and Year(Data) = " & Val(AnnoDiRiferimento.Text) & " "
        End If

        Str = Str & " ORDER BY Data "

        Try
            Dim TabellaDaVisualizzare As New DataSet()
            Dim DaTabella As New OleDbDataAdapter(Str, ConnessioneDB)
            DaTabella.Fill(TabellaDaVisualizzare, "TabellaRigheAutomezziAziendali")

            'Indice
            Dim IndiceColonna As New DataGridViewTextBoxColumn()
            IndiceColonna.DataPropertyName = "Indice"
            IndiceColonna.HeaderText = "Indice"
            IndiceColonna.Name = "Indice"

            'IndiceAutomezzo
            Dim IndiceAutomezzoColonna As New DataGridViewTextBoxColumn()
            IndiceAutomezzoColonna.DataPropertyName = "IndiceAutomezzo"
            IndiceAutomezzoColonna.HeaderText = "IndiceAutomezzo"
            IndiceAutomezzoColonna.Name = "IndiceAutomezzo"

            '  Data
            Dim DataColonna As New DataGridViewTextBoxColumn()
            DataColonna.DataPropertyName = "Data"
            DataColonna.HeaderText = "Data"
            DataColonna.Name = "Data"
            ' The date column takes its width from the insurance date box, not from DataBollo.
            DataColonna.Width = DataAssicurazione.Width

            ' NumeroIdentificativoBollo
            Dim NumeroIdentificativoBolloColonna As New DataGridViewTextBoxColumn()
            NumeroIdentificativoBolloColonna.DataPropertyName = "NumeroIdentificativoBollo"
            NumeroIdentificativoBolloColonna.HeaderText = "N° Identificativo"
            NumeroIdentificativoBolloColonna.Name = "NumeroIdentificativoBollo"
            NumeroIdentificativoBolloColonna.Width = NumeroIdentificativoBollo.Width

            '  Imponibile
            Dim ImponibileColonna As New DataGridViewTextBoxColumn()
            ImponibileColonna.DataPropertyName = "Imponibile"
            ImponibileColonna.HeaderText = "Importo"
            ImponibileColonna.Name = "Imponibile"
            ImponibileColonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ImponibileColonna.DefaultCellStyle.Format = g_FormatoValuta
            ImponibileColonna.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ImponibileColonna.DefaultCellStyle.BackColor = Codice.BackColor
            ImponibileColonna.Width = ImportoBollo.Width

            'Pulsanti
            Dim Pulsante As New DataGridViewImageColumn()
            Pulsante.Image = PulsantePerImmagine.Image
            Pulsante.DataPropertyName = ""
            Pulsante.HeaderText = ""
            Pulsante.Name = ""
            Pulsante.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Pulsante.Width = 30

            ' Indexes 0 and 1 are hidden below, and the image column, inserted last, lands at
            ' index 5.
            GrigliaBollo.Columns.Insert(0, IndiceColonna)
            GrigliaBollo.Columns.Insert(1, IndiceAutomezzoColonna)
            GrigliaBollo.Columns.Insert(2, DataColonna)
            GrigliaBollo.Columns.Insert(3, NumeroIdentificativoBolloColonna)
            GrigliaBollo.Columns.Insert(4, ImponibileColonna)
            GrigliaBollo.Columns.Insert(5, Pulsante)
            GrigliaBollo.DataSource = TabellaDaVisualizzare.Tables("TabellaRigheAutomezziAziendali").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally

        End Try

        GrigliaBollo.Columns(0).Visible = False
        GrigliaBollo.Columns(1).Visible = False

        For I = 0 To GrigliaBollo.ColumnCount - 1
            GrigliaBollo.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'POSIZIONAMENTO SULL'ULTIMA RIGA
        If GrigliaBollo.RowCount > 2 Then
            ' With 6 rows, row 4 becomes the first one shown.
            GrigliaBollo.FirstDisplayedScrollingRowIndex = GrigliaBollo.RowCount - 2
        End If

        GrigliaBollo.ClearSelection()

    End Sub

    ''' <summary>
    ''' Uses the same calendar exchange through g_DataSelezionata as the insurance date, and leaves
    ''' the box unchanged when the dialog returns an empty value.
    ''' </summary>
    Private Sub DataBollo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataBollo.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataBollo.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataBollo.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The text is first normalised by ConvertiInDataSenzaMsgbox, and anything IsDateCris still
    ''' rejects is cleared, so the box holds either a valid date or nothing.
    ''' </summary>
    Private Sub DataBollo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataBollo.LostFocus
        DataBollo.Text = ConvertiInDataSenzaMsgbox(DataBollo.Text)
        If IsDateCris(DataBollo.Text) = False Then
            DataBollo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Road-tax entry chain on Enter: date, then identification number, then amount.
    ''' </summary>
    Private Sub DataBollo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataBollo.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                NumeroIdentificativoBollo.Focus()
        End Select
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    Private Sub NumeroIdentificativoBollo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroIdentificativoBollo.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ImportoBollo.Focus()
        End Select
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    Private Sub ImportoBollo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoBollo.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ' Enter on the amount box saves the road-tax entry by calling the button handler
                ' directly.
                InserisciBollo_Click("", AcceptButton)
            Case Keys.Escape
                PulisciCampi()
        End Select

        ' Both '.' and ',' are typed as the ',' decimal separator, as in the insurance amount box.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = ","
        End If

        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub
    Private Sub ImportoBollo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportoBollo.LostFocus

        ' Uses the same reformatting as the insurance amount: ConvertiInNumero, then
        ' g_DecimaliValuta decimals, and a value that Val reads as 0 leaves the box empty.
        ImportoBollo.Text = FormatNumber(ConvertiInNumero(ImportoBollo.Text), g_DecimaliValuta)

        If Val(ImportoBollo.Text) = 0 Then
            ImportoBollo.Text = ""
        End If

    End Sub


End Class
