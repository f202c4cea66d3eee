''' <summary>
''' The operations log: the rows that ScriviLog writes into TabellaLog, newest first, filtered by
''' the text typed in Cerca (user, computer or description).
''' </summary>
Public Class F_LogOperazioni

    Private Sub F_LogOperazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        AggiornaGriglia()
    End Sub

    Dim Dati As DataTable

    ''' <summary>
    ''' Reads the archive's TabellaLog and the rows of this archive that the current sessions still
    ''' keep in the local log database (ScriviLogSuDatabase moves them at the end of a session).
    ''' </summary>
    Sub AggiornaGriglia()
        Dim Riempi As New DataSet
        Dim Comando As New OleDb.OleDbCommand
        Dim NomeDatabase As String = ""

        Comando.CommandText = "Select DataEdOra, Utente, NomeComputer, Descrizione, [Release] From TabellaLog"
        Comando.Connection = ConnessioneDB
        Dim Recupero As New OleDb.OleDbDataAdapter(Comando)
        Recupero.Fill(Riempi, "TabellaLog")

        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                NomeDatabase = System.IO.Path.GetFileNameWithoutExtension(g_DBNome)
            Case "SQLServerLocale"
                NomeDatabase = g_NomeDatabaseSQLLocale
            Case "inCloud"
                NomeDatabase = g_NomeDataBaseinCloud
        End Select
        Try
            If ConnessioneDBLSollerix.State = ConnectionState.Closed Then ConnessioneDBLSollerix.Open()
            Dim ComandoLocale As New OleDb.OleDbCommand
            ComandoLocale.CommandText = "Select DataEdOra, Utente, NomeComputer, Descrizione, [Release] From TabellaLog Where NomeDatabase = ?"
            ComandoLocale.Parameters.AddWithValue("@NomeDatabase", NomeDatabase)
            ComandoLocale.Connection = ConnessioneDBLSollerix
            Dim RecuperoLocale As New OleDb.OleDbDataAdapter(ComandoLocale)
            RecuperoLocale.Fill(Riempi, "TabellaLog")
            ConnessioneDBLSollerix.Close()
        Catch ex As Exception
            ' Without the local log database only the archive's rows are shown.
        End Try

        Dati = Riempi.Tables("TabellaLog")
        Dati.DefaultView.Sort = "DataEdOra DESC"
        Griglia.DataSource = Dati.DefaultView
        Griglia.Columns("DataEdOra").HeaderText = "Data e ora"
        Griglia.Columns("DataEdOra").Width = 140
        Griglia.Columns("NomeComputer").HeaderText = "Computer"
        Griglia.Columns("Descrizione").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Filtra()
    End Sub

    ''' <summary>
    ''' Keeps the rows whose user, computer or description contains the text of Cerca.
    ''' </summary>
    Sub Filtra()
        If Dati Is Nothing Then Exit Sub
        Dim Testo As String = Trim(Cerca.Text).Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        If Testo = "" Then
            Dati.DefaultView.RowFilter = ""
        Else
            Dati.DefaultView.RowFilter = "Utente LIKE '*" & Testo & "*' OR NomeComputer LIKE '*" & Testo & "*' OR Descrizione LIKE '*" & Testo & "*'"
        End If
        LabelTotale.Text = "Operazioni: " & Dati.DefaultView.Count
        Griglia.ClearSelection()
    End Sub

    Private Sub Cerca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerca.TextChanged
        Filtra()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
