' Lets the user pick a row of TabellaAnagrafiche by copying that table into the local
' TabellaRicercaAnagrafiche and filtering the copy as they type. On load the local connection
' ConnessioneDBLSollerix is opened, the rows are copied either one by one from ConnessioneDB or
' with a single INSERT…SELECT, and AggiornaGriglia rebuilds the grid, which every key release in
' CampoRicerca rebuilds again. Selecting a grid row copies its Indice, Codice and RagioneSociale
' into three text fields. Double-click, Enter in the grid, or Enter in the search box with exactly
' one match then copies those fields into IndiceAnagraficaRicerca, CodiceAnagraficaRicerca and
' DenominazioneAnagraficaRicerca and closes the form, and closing empties the local table.
Imports System.Data.OleDb
Public Class F_CercaAnagrafica
    ''' <summary>
    ''' When True, Griglia_Click clears the selection instead of copying the row; the mouse-down
    ''' handler and each completed click set it back to False.
    ''' </summary>
    Dim NoGrigliaClick As Boolean

    Private Sub F_CercaAnagrafica_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Errors are ignored here so that a failing delete or connection close cannot stop the
        ' form from closing.
        On Error Resume Next
        ' Empties the local copy so the next load does not add rows on top of rows left from this
        ' one.
        CancellaAnagrafiche()
        ConnessioneDBLSollerix.Close()
        On Error GoTo 0
    End Sub

    Private Sub F_CercaAnagrafica_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        ' Every later step here runs on this connection, so it must be open before the copy and
        ' AggiornaGriglia; it stays open until FormClosing closes it.
        If ConnessioneDBLSollerix.State = System.Data.ConnectionState.Closed Then
            ConnessioneDBLSollerix.Open()
        End If

        ' g_ArchivioinCloud chooses how the local table is filled; both paths insert the same five
        ' columns.
        If g_ArchivioinCloud = True Then
            CaricaAnagraficheInDBLocaleDaCloud()
        Else
            CaricaAnagraficheInDBLocaleDaAccess()
        End If
        AggiornaGriglia()

    End Sub

    Sub CancellaAnagrafiche()

        Dim Comando As New OleDbCommand

        ' Only rows whose indice is greater than zero are removed.
        g_Comando = "DELETE from TabellaRicercaAnagrafiche where indice > 0 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBLSollerix
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' Reads from ConnessioneDB and inserts row by row on the local connection, with a separate
    ''' command object for each insert.
    ''' </summary>
    Sub CaricaAnagraficheInDBLocaleDaCloud()

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        Dim strSQL As String = "Select Indice, Codice, RagioneSociale, PartitaIva, Attiva from TabellaAnagrafiche "

        Comando.CommandText = strSQL
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        Try
            ' Each source row becomes one INSERT on the local connection, so the copy takes as
            ' long as the number of rows.
            If Lettore.HasRows Then
                Do While Lettore.Read
                    ' OleDb binds ? placeholders by position, not by name, so the AddWithValue
                    ' calls below must stay in the same order as this column list.
                    g_Comando = "INSERT INTO TabellaRicercaAnagrafiche (Indice, Codice, RagioneSociale, PartitaIva, Attiva)"
                    g_Comando += "VALUES (?, ?, ?, ?, ?)"

                    Dim ComandoInserimento As New OleDbCommand
                    ComandoInserimento.CommandText = g_Comando
                    ComandoInserimento.Connection = ConnessioneDBLSollerix
                    ComandoInserimento.Parameters.AddWithValue("@Indice", Lettore("Indice"))
                    ComandoInserimento.Parameters.AddWithValue("@Codice", CStr(Lettore("Codice")))
                    ComandoInserimento.Parameters.AddWithValue("@RagioneSociale", CStr(Lettore("RagioneSociale")))
                    ComandoInserimento.Parameters.AddWithValue("@PartitaIva", CStr(Lettore("PartitaIva")))
                    ComandoInserimento.Parameters.AddWithValue("@Attiva", Lettore("Attiva"))
                    ComandoInserimento.ExecuteNonQuery()
                    ComandoInserimento.Dispose()
                Loop
            End If
        Finally
            ' The Finally closes the reader even if an insert fails, but rows inserted before the
            ' failure stay in the local table.
            Lettore.Close()
            Comando.Dispose()
        End Try

    End Sub

    Sub CaricaAnagraficheInDBLocaleDaAccess()

        ' A single statement reads TabellaAnagrafiche from the file at DBPath through the IN
        ' clause and inserts it into the local table, so no row passes through this program.
        Dim sABC As String = "INSERT INTO TabellaRicercaAnagrafiche " _
                             & "SELECT Indice, Codice, RagioneSociale, PartitaIva, Attiva " _
                             & "From TabellaAnagrafiche IN '' " _
                             & "[MS Access;PWD=<DB_PASSWORD>;DATABASE=" & DBPath & "]"

        Dim sConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & g_PercorsoDBLSollerix & ";Jet OLEDB:Database Password=<DB_PASSWORD>"


        ' Uses its own connection to g_PercorsoDBLSollerix rather than ConnessioneDBLSollerix, and
        ' closes it in the Finally whether or not the insert succeeds.
        Dim oConn As New OleDbConnection(sConnectionString)
        Dim oCmd As New OleDbCommand(sABC, oConn)

        oConn.Open()
        Try
            oCmd.ExecuteNonQuery()
        Finally
            oConn.Close()
        End Try

    End Sub

    Sub AggiornaGriglia()
        ' Unbinds the grid and removes every column so that each call rebuilds them from scratch;
        ' with AutoGenerateColumns off, only the five columns defined below appear.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.AutoGenerateColumns = False

        Dim strSQL As String = "Select * from TabellaRicercaAnagrafiche where Attiva = 1 "

        ' The filter is added only when the trimmed text is not blank; a blank box shows every row
        ' with Attiva = 1.
        If Trim(CampoRicerca.Text) <> "" Then
            strSQL &= " and (Codice like ? " _
                    & "or RagioneSociale like ? " _
                    & "or PartitaIva like ?) "
        End If

        strSQL &= "Order By RagioneSociale "

        Try
            Dim myDataSet As New DataSet

            Dim cmd As New OleDbDataAdapter(strSQL, ConnessioneDBLSollerix)

            If Trim(CampoRicerca.Text) <> "" Then
                ' For example, typing ros gives %ros%, which matches any Codice, RagioneSociale or
                ' PartitaIva containing ros; the same value is bound to all three placeholders in
                ' their order.
                Dim Filtro As String = "%" & CampoRicerca.Text & "%"
                cmd.SelectCommand.Parameters.AddWithValue("@Codice", Filtro)
                cmd.SelectCommand.Parameters.AddWithValue("@RagioneSociale", Filtro)
                cmd.SelectCommand.Parameters.AddWithValue("@PartitaIva", Filtro)
            End If

            cmd.Fill(myDataSet, "TabellaRicercaAnagrafiche")

            'COLONNA NASCOsta (l'indice)
            Dim Colonna0 As New DataGridViewTextBoxColumn
            With Colonna0
                .DataPropertyName = "Indice"
                .HeaderText = "Indice"
                .Name = "Indice"
                .Width = 110
            End With
            Dim Colonna1 As New DataGridViewTextBoxColumn
            With Colonna1
                .DataPropertyName = "Codice"
                .HeaderText = "Codice"
                .Name = "Codice"
                .Width = 50
            End With
            Dim Colonna2 As New DataGridViewTextBoxColumn
            With Colonna2
                .DataPropertyName = "RagioneSociale"
                .HeaderText = "RagioneSociale"
                .Name = "RagioneSociale"
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With
            Dim Colonna3 As New DataGridViewTextBoxColumn
            With Colonna3
                .DataPropertyName = "PartitaIva"
                .HeaderText = "PartitaIva"
                .Name = "PartitaIva"
                .Width = 90
            End With
            Dim Colonna4 As New DataGridViewTextBoxColumn
            With Colonna4
                .DataPropertyName = "Attiva"
                .HeaderText = "A"
                .Name = "Attiva"
                .Width = 30
            End With
            ' The rest of the form reads cells by index, so these positions are fixed: 0 Indice, 1
            ' Codice, 2 RagioneSociale.
            Griglia.Columns.Insert(0, Colonna0)
            Griglia.Columns.Insert(1, Colonna1)
            Griglia.Columns.Insert(2, Colonna2)
            Griglia.Columns.Insert(3, Colonna3)
            Griglia.Columns.Insert(4, Colonna4)

            Griglia.DataSource = myDataSet.Tables("TabellaRicercaAnagrafiche").DefaultView

        Catch ex As Exception
            ' On failure the method returns before the Columns(n) lines below, which index the
            ' five columns and would otherwise fail.
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
        End Try

        ' Indice and Attiva are hidden but still bound, so Griglia_Click can read Indice from cell
        ' 0.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(4).Visible = False

        Griglia.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        Griglia.ClearSelection()
        Griglia.Visible = True
        ' The title shows the number of grid rows after the filter.
        Me.Text = "Cerca Anagrafica (" & Griglia.RowCount & ")"
    End Sub

    Sub PulisciCampi()
        On Error Resume Next
        Indice.Text = ""
        Codice.Text = ""
        RagioneSociale.Text = ""
        Griglia.ClearSelection()

        On Error GoTo 0
    End Sub

    Private Sub Griglia_DoubleClick(sender As Object, e As System.EventArgs) Handles Griglia.DoubleClick
        ' Double-click returns a result only when a nonzero Indice and a non-blank Codice have
        ' been filled in by a row selection.
        If Val(Indice.Text) <> 0 And Trim(Codice.Text) <> "" Then
            IndiceAnagraficaRicerca = Trim(Indice.Text)
            CodiceAnagraficaRicerca = Trim(Codice.Text)
            DenominazioneAnagraficaRicerca = Trim(RagioneSociale.Text)
            Close()
        End If

    End Sub

    Private Sub Griglia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim CAR As Short 'Recupera il carattere premuto

        'LE TRE OPERAZIONI SVOLTE SONO;
        'TESTO I CARATTERI AMMESSI
        'BACK SPACE
        'ESCAPE (AZZERA IL CAMPO)

        CAR = CShort(Asc(e.KeyChar))
        ' Escape clears the three fields and sends the user back to the search box.
        If CAR = 27 Then  'Escape pulisce
            PulisciCampi()
            CampoRicerca.Focus()
        End If

        'Tutti i numeri e caratteri
        If (CAR >= 48 And CAR <= 57) Or (CAR >= 65 And CAR <= 90) Or (CAR >= 97 And CAR <= 122) Then
            CampoRicerca.Text = CampoRicerca.Text & Chr(CAR)
            CampoRicerca.Focus() 'Mette il focus per il keyup dopo
            CampoRicerca.SelectionStart = CampoRicerca.Text.Length
        End If

        ' Backspace drops the last search character; the length check keeps Mid from being asked
        ' for a negative length.
        If CAR = 8 And CampoRicerca.Text.Length > 0 Then  'BackSpace
            CampoRicerca.Text = Mid(CampoRicerca.Text, 1, CampoRicerca.Text.Length - 1)
            CampoRicerca.Focus() 'Mette il focus per il keyup dopo
            CampoRicerca.SelectionStart = CampoRicerca.Text.Length
        End If

    End Sub

    Private Sub Griglia_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown
        NoGrigliaClick = False
    End Sub

    Private Sub Griglia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VUOLE  SCEGLIERE IL RECORD CHE STA AL VISTA CORRENTE
            e.SuppressKeyPress = True
            ' Unlike double-click, Enter returns whatever the fields hold, even if they are empty.
            IndiceAnagraficaRicerca = Trim(Indice.Text)
            CodiceAnagraficaRicerca = Trim(Codice.Text)
            DenominazioneAnagraficaRicerca = Trim(RagioneSociale.Text)
            Me.Close()
        End If
    End Sub

    Private Sub Griglia_SelectionChanged(sender As Object, e As System.EventArgs) Handles Griglia.SelectionChanged
        If Griglia.SelectedRows.Count > 0 Then
            ' Reuses the click handler to copy the current row into the fields; that handler does
            ' not read its arguments.
            Griglia_Click("", AcceptButton)
        Else
            PulisciCampi()
        End If

    End Sub

    Private Sub Griglia_Click(sender As Object, e As System.EventArgs) Handles Griglia.Click
        On Error Resume Next
        ' While AggiornaGriglia is rebuilding the columns, ColumnCount can be 0, and this check
        ' stops the copy until the grid is complete.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub
        If NoGrigliaClick Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        ' If CurrentRow is Nothing, the On Error Resume Next above skips these lines and leaves
        ' the fields as they were.
        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        Codice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue
        RagioneSociale.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(2).FormattedValue

        NoGrigliaClick = False
        On Error GoTo 0
    End Sub

    Private Sub CampoRicerca_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CampoRicerca.KeyDown
        ' The down arrow moves the focus into the grid so the user can choose a row with the
        ' keyboard.
        If e.KeyCode = Keys.Down Then Griglia.Focus()

        If e.KeyCode = Keys.Escape Then
            ' The first Escape clears the search and shows all rows again; a second Escape on the
            ' empty box closes the form without setting the result variables.
            If CampoRicerca.Text = "" Then
                PulisciCampi()
                Me.Close()
            Else
                CampoRicerca.Text = ""
                PulisciCampi()
                AggiornaGriglia()
            End If
        End If

        If e.KeyCode = Keys.Enter Then
            ' Enter picks a row only when the filter leaves exactly one, taking it from row 0
            ' without a selection.
            If Griglia.RowCount = 1 Then
                Indice.Text = Griglia.Rows(0).Cells(0).FormattedValue
                Codice.Text = Griglia.Rows(0).Cells(1).FormattedValue
                RagioneSociale.Text = Griglia.Rows(0).Cells(2).FormattedValue
                IndiceAnagraficaRicerca = Trim(Indice.Text)
                CodiceAnagraficaRicerca = Trim(Codice.Text)
                DenominazioneAnagraficaRicerca = Trim(RagioneSociale.Text)
                Me.Close()
            End If
        End If
    End Sub

    Private Sub CampoRicerca_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CampoRicerca.KeyUp
        ' Every key release refilters, including arrows and Escape, so each one runs a new query
        ' on the local table.
        AggiornaGriglia()
    End Sub
End Class
