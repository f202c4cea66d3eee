Imports System.Data.OleDb

''' <summary>
''' Accounts of the cash book (TabellaContiPrimaNota): name, opening balance and its date. Opened
''' modally by F_PrimaNota (ApriTabellaConti), which reloads its accounts and totals afterwards.
''' An account used by a movement cannot be deleted; deleting one blanks it in payments and banks.
''' </summary>
Public Class F_ContiPrimaNota

    ''' <summary>
    ''' Reloads the grid sorted by account name. Indice is kept as a hidden column so
    ''' Griglia_CellClick can copy it into IndiceConto. SaldoIniziale is shown with g_FormatoValuta
    ''' and aligned right, DataSaldo with the short date format "d". ClearSelection leaves no row
    ''' highlighted after a reload.
    ''' </summary>
    Public Overrides Sub AggiornaGriglia()
        Dim Comando As New OleDbCommand("Select Indice, Conto, SaldoIniziale, DataSaldo FROM TabellaContiPrimaNota ORDER BY Conto", ConnessioneDB)
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "TabellaContiPrimaNota")
        Griglia.DataSource = ds.Tables("TabellaContiPrimaNota").DefaultView
        Griglia.Columns("Indice").Visible = False
        Griglia.Columns("Conto").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("SaldoIniziale").HeaderText = "Saldo iniziale"
        Griglia.Columns("SaldoIniziale").DefaultCellStyle.Format = g_FormatoValuta
        Griglia.Columns("SaldoIniziale").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Griglia.Columns("DataSaldo").HeaderText = "Data saldo"
        Griglia.Columns("DataSaldo").DefaultCellStyle.Format = "d"
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' An empty IndiceConto gives Val 0. Salva_Click then inserts a new account, and Cancella_Click
    ''' refuses because nothing is selected.
    ''' </summary>
    Public Overrides Sub PulisciCampi()
        IndiceConto.Text = ""
        NomeConto.Text = ""
        SaldoInizialeConto.Text = ""
        DataSaldoConto.Text = ""
        Griglia.ClearSelection()
        NomeConto.Focus()
    End Sub

    Private Sub Griglia_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellClick
        ' Clicks on the header row have RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim Riga As DataGridViewRow = Griglia.Rows(e.RowIndex)
        IndiceConto.Text = Testo(Riga.Cells("Indice").Value)
        NomeConto.Text = Testo(Riga.Cells("Conto").Value)
        ' A null balance or date shows as an empty box. A balance is shown with g_DecimaliValuta
        ' decimals.
        If IsDBNull(Riga.Cells("SaldoIniziale").Value) Then SaldoInizialeConto.Text = "" Else SaldoInizialeConto.Text = FormatNumber(Riga.Cells("SaldoIniziale").Value, g_DecimaliValuta)
        If IsDBNull(Riga.Cells("DataSaldo").Value) Then DataSaldoConto.Text = "" Else DataSaldoConto.Text = FormatDateTime(Riga.Cells("DataSaldo").Value, DateFormat.ShortDate)
    End Sub

    Private Sub DataSaldoConto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataSaldoConto.LostFocus
        ' The text is normalised by ConvertiInData when the box loses focus. If the result fails
        ' IsDateCris the box is emptied, so Salva_Click stores a null date.
        DataSaldoConto.Text = ConvertiInData(DataSaldoConto.Text)
        If IsDateCris(DataSaldoConto.Text) = False Then DataSaldoConto.Text = ""
    End Sub

    ''' <summary>
    ''' True when a cash-book movement uses the account (movements refer to it by name).
    ''' </summary>
    Function ContoUtilizzato(ByVal Nome As String) As Boolean
        Dim Comando As New OleDbCommand("Select count(*) FROM TabellaPrimaNota where Conto = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Nome)
        ' The count is turned into text and read with Val, so any count above 0 means the account
        ' is used. The match is on the exact stored name.
        Return Val(Testo(Comando.ExecuteScalar())) > 0
    End Function

    Private Sub Salva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Salva.Click
        Dim Comando As New OleDbCommand
        If Trim(NomeConto.Text) = "" Then
            MsgBox("Attenzione valorizzare il nome del conto!", MsgBoxStyle.Critical)
            NomeConto.Focus()
            Exit Sub
        End If
        ' Names are compared uppercased and trimmed, and the record being edited is excluded.
        ' Saving "cassa" while "CASSA" exists under another Indice is refused.
        Dim Controllo As New OleDbCommand("Select count(*) FROM TabellaContiPrimaNota where Ucase(Conto) = ? and Indice <> ?", ConnessioneDB)
        Controllo.Parameters.AddWithValue("?", UCase(Trim(NomeConto.Text)))
        Controllo.Parameters.AddWithValue("?", CInt(Val(IndiceConto.Text)))
        If Val(Testo(Controllo.ExecuteScalar())) > 0 Then
            MsgBox("Attenzione il conto: «" & NomeConto.Text & "» è già presente!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' A balance that converts to 0, including an empty box, is stored as null rather than 0,
        ' and is shown empty again on the next click.
        Dim Saldo As Object = DBNull.Value
        If ConvertiInNumero(SaldoInizialeConto.Text) <> 0 Then Saldo = ConvertiInNumero(SaldoInizialeConto.Text)
        Dim DataSaldo As Object = DBNull.Value
        If IsDateCris(DataSaldoConto.Text) Then DataSaldo = CDate(DataSaldoConto.Text)

        ' IndiceConto 0 inserts a new account; any other value updates the row with that Indice.
        If Val(IndiceConto.Text) = 0 Then
            Comando.CommandText = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo) VALUES (?, ?, ?)"
        Else
            Comando.CommandText = "UPDATE TabellaContiPrimaNota SET Conto = ?, SaldoIniziale = ?, DataSaldo = ? WHERE Indice = ?"
        End If
        ' OLE DB parameters are matched by position, so their order must follow the ?
        ' placeholders. The Indice is added last, and only for the UPDATE.
        Comando.Parameters.AddWithValue("?", Trim(NomeConto.Text))
        Comando.Parameters.AddWithValue("?", Saldo)
        ' The date parameter gets an explicit type instead of one inferred from a value that may
        ' be DBNull.Value.
        Comando.Parameters.Add("?", OleDbType.Date).Value = DataSaldo
        If Val(IndiceConto.Text) <> 0 Then Comando.Parameters.AddWithValue("?", CInt(Val(IndiceConto.Text)))
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()

        ' IndiceConto is read again here to choose the log text, so this must run before
        ' PulisciCampi clears it.
        If g_DisabilitaLogOperazioni = False Then
            If Val(IndiceConto.Text) = 0 Then
                ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Creazione conto di prima nota (Conto: " & NomeConto.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Modifica conto di prima nota (Conto: " & NomeConto.Text & ")", False)
            End If
        End If
        ' The grid is refreshed first, then the fields are cleared, leaving the form ready for a
        ' new account.
        AggiornaGriglia()
        PulisciCampi()
    End Sub

    Private Sub Nuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuovo.Click
        PulisciCampi()
    End Sub

    Private Sub Cancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancella.Click
        ' Only an account loaded through a grid click has a non-zero IndiceConto.
        If Val(IndiceConto.Text) = 0 Then
            MsgBox("Attenzione selezionare il conto da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Usage is checked before the user is asked to confirm, so a used account never reaches
        ' the confirmation question.
        If ContoUtilizzato(NomeConto.Text) Then
            MsgBox("Attenzione il conto: «" & NomeConto.Text & "» è stato utilizzato, impossibile cancellarlo!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox("Attenzione cancellare il conto selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' NomeConto still holds the name at this point, because PulisciCampi runs only at the end.
        ' The blanking loop below relies on that.
        Dim Comando As New OleDbCommand("DELETE FROM TabellaContiPrimaNota WHERE Indice = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", CInt(Val(IndiceConto.Text)))
        Comando.ExecuteNonQuery()
        ' Payments and banks refer to the account by name: they lose it.
        For Each Tabella As String In New String() {"TabellaPagamenti", "TabellaBanche"}
            Dim Svuota As New OleDbCommand("UPDATE " & Tabella & " SET Conto = '' WHERE Conto = ?", ConnessioneDB)
            Svuota.Parameters.AddWithValue("?", NomeConto.Text)
            Svuota.ExecuteNonQuery()
        Next
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Cancellazione conto di prima nota (Conto: " & NomeConto.Text & ")", False)
        End If
        AggiornaGriglia()
        PulisciCampi()
    End Sub

End Class
