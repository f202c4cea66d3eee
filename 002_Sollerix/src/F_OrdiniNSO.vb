Imports System.Data.OleDb

''' <summary>
''' The NSO orders received for the company's e-invoice account, as the NSO downloader keeps them
''' in DBNSO.mdb (TabellaOrdiniRicevuti), newest first.
''' </summary>
Public Class F_OrdiniNSO

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_OrdiniNSO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        ' Uses a separate connection to the NSO database instead of ConnessioneDB, opened and
        ' closed within this handler.
        Dim Connessione As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBNSOSollerix & ";Jet OLEDB:Database Password=DB_PASSWORD")
        Dim Ordini As New DataTable("TabellaOrdiniRicevuti")
        Try
            Connessione.Open()
            Dim Comando As New OleDbCommand("Select * From TabellaOrdiniRicevuti Where CodiceUtente2C = ? ORDER BY DataOrdine DESC ", Connessione)
            ' Appending "" turns a Nothing code into an empty string, so the parameter always gets
            ' a string value.
            Comando.Parameters.AddWithValue("@CodiceUtente2C", g_CodiceCliente2CSolution & "")
            Dim Adattatore As New OleDbDataAdapter(Comando)
            Adattatore.Fill(Ordini)
        Catch ex As Exception
            MsgBox("Impossibile leggere gli ordini ricevuti:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on both paths, so the connection is closed whether or not the read succeeded.
            Connessione.Close()
        End Try
        Griglia.DataSource = Ordini
        ' Columns are matched by name, and any column not listed keeps its header unchanged.
        For Each Colonna As DataGridViewColumn In Griglia.Columns
            Select Case Colonna.Name
                Case "Indice", "CodiceUtente2C" : Colonna.Visible = False
                Case "NumeroOrdine" : Colonna.HeaderText = "Numero ordine"
                Case "DataOrdine" : Colonna.HeaderText = "Data ordine"
                Case "MittenteAcquirente" : Colonna.HeaderText = "Acquirente"
                Case "NomeFile" : Colonna.HeaderText = "File"
                Case "DataRicezione" : Colonna.HeaderText = "Data ricezione"
            End Select
        Next
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
