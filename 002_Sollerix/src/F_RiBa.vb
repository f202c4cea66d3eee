Imports System.Data.OleDb

''' <summary>
''' Bank receipts (TabellaRiba, one row per RiBa due date written by the documents). The user
''' picks the own bank (TabellaBanche: CodiceBanca, Banca, Iban), filters by due date and ticks the
''' receipts to present: the tick is RibaSelezionata. "Stampa" prints the ticked ones
''' (StampaRiba reads Dal, Al, CodiceBanca, Banca, Iban, NascondiEsportateStampate and Data) and
''' then marks them EsportataStampata = 1, after which a document no longer rebuilds them.
''' </summary>
Public Class F_RiBa

    Dim Caricamento As Boolean = True

    Private Sub F_RiBa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        CodiceBanca.Items.Clear()
        CodiceBanca.Items.Add("")
        Dim Comando As New OleDbCommand("Select Codice FROM TabellaBanche where Attiva = 1 order by Codice", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            CodiceBanca.Items.Add(Testo(Lettore("Codice")))
        End While
        Lettore.Close()
        Data.Text = Today.ToShortDateString
        Caricamento = False
        AggiornaElenco()
    End Sub

    Private Sub CodiceBanca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceBanca.SelectedIndexChanged
        Banca.Text = TrovaDatiBancaPropriaDaCodice(CodiceBanca.Text, "Banca")
        Iban.Text = TrovaDatiBancaPropriaDaCodice(CodiceBanca.Text, "Iban")
        AggiornaElenco()
    End Sub

    Private Sub NascondiEsportateStampate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NascondiEsportateStampate.CheckedChanged
        AggiornaElenco()
    End Sub

    ''' <summary>
    ''' Lists the receipts with the same filters the print uses, with RibaSelezionata as a tick.
    ''' </summary>
    Public Overrides Sub AggiornaElenco()
        If Caricamento Then Exit Sub
        Dim Comando As New OleDbCommand
        Dim Sql As String = "Select Indice, RibaSelezionata, DataScadenza, RagioneSociale, RiferimentoDocumento, NumeroScadenza, ImportoScadenza, BancaCliente, IbanBancaCliente, CodiceBancaPropria, EsportataStampata FROM TabellaRiba WHERE Indice > 0 "
        If IsDateCris(Dal.Text) Then
            Sql &= " and DataScadenza >= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Dal.Text)
        End If
        If IsDateCris(Al.Text) Then
            Sql &= " and DataScadenza <= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Al.Text)
        End If
        If CodiceBanca.Text <> "" Then
            Sql &= " and CodiceBancaPropria = ? "
            Comando.Parameters.AddWithValue("?", CodiceBanca.Text)
        End If
        If NascondiEsportateStampate.Checked Then Sql &= " and (EsportataStampata = 0 or isnull(EsportataStampata)) "
        Sql &= " ORDER BY DataScadenza "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "TabellaRiba")

        Griglia.DataSource = Nothing
        Griglia.Columns.Clear()
        Griglia.AutoGenerateColumns = True
        Griglia.DataSource = ds.Tables("TabellaRiba").DefaultView
        Griglia.Columns("Indice").Visible = False
        Griglia.Columns("EsportataStampata").Visible = False
        Griglia.Columns("RibaSelezionata").Visible = False
        ' The tick column mirrors RibaSelezionata and writes it back at once.
        Dim Spunta As New DataGridViewCheckBoxColumn
        Spunta.Name = "Seleziona"
        Spunta.HeaderText = "Sel."
        Spunta.Width = 40
        Griglia.Columns.Insert(0, Spunta)
        For Each Colonna As DataGridViewColumn In Griglia.Columns
            Colonna.ReadOnly = (Colonna.Name <> "Seleziona")
        Next
        Griglia.Columns("DataScadenza").HeaderText = "Scadenza"
        Griglia.Columns("DataScadenza").DefaultCellStyle.Format = "d"
        Griglia.Columns("RagioneSociale").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("RiferimentoDocumento").HeaderText = "Documento"
        Griglia.Columns("NumeroScadenza").HeaderText = "Rata"
        Griglia.Columns("ImportoScadenza").HeaderText = "Importo"
        Griglia.Columns("ImportoScadenza").DefaultCellStyle.Format = g_FormatoValuta
        Griglia.Columns("ImportoScadenza").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Griglia.Columns("CodiceBancaPropria").HeaderText = "Banca propria"
        For Each Riga As DataGridViewRow In Griglia.Rows
            Riga.Cells("Seleziona").Value = (Val(Testo(Riga.Cells("RibaSelezionata").Value)) = 1)
        Next
        Griglia.ClearSelection()
        CalcolaTotale()
    End Sub

    Sub CalcolaTotale()
        Dim Totale As Double = 0
        Dim Numero As Integer = 0
        For Each Riga As DataGridViewRow In Griglia.Rows
            If Riga.Cells("Seleziona").Value = True Then
                Totale += ConvertiInNumero(Testo(Riga.Cells("ImportoScadenza").Value))
                Numero += 1
            End If
        Next
        TotaleSelezionate.Text = "RiBa selezionate: " & Numero & "  -  Totale: " & FormatNumber(Totale, g_DecimaliValuta) & " €"
    End Sub

    Sub ImpostaSelezione(ByVal Indice As Integer, ByVal Selezionata As Boolean)
        Dim Comando As New OleDbCommand("UPDATE TabellaRiba SET RibaSelezionata = ? WHERE Indice = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Selezionata.GetHashCode)
        Comando.Parameters.AddWithValue("?", Indice)
        Comando.ExecuteNonQuery()
    End Sub

    Private Sub Griglia_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If Griglia.Columns(e.ColumnIndex).Name <> "Seleziona" Then Exit Sub
        Griglia.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Dim Riga As DataGridViewRow = Griglia.Rows(e.RowIndex)
        ImpostaSelezione(CInt(Riga.Cells("Indice").Value), Riga.Cells("Seleziona").Value = True)
        CalcolaTotale()
    End Sub

    Private Sub SelezionaTutte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelezionaTutte.Click
        For Each Riga As DataGridViewRow In Griglia.Rows
            Riga.Cells("Seleziona").Value = True
            ImpostaSelezione(CInt(Riga.Cells("Indice").Value), True)
        Next
        CalcolaTotale()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        Dim Conta As New OleDbCommand("Select count(*) FROM TabellaRiba WHERE RibaSelezionata = 1", ConnessioneDB)
        If Val(Testo(Conta.ExecuteScalar())) = 0 Then
            MsgBox("Attenzione selezionare le RiBa da stampare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Data.Text = ConvertiInData(Data.Text)
        g_ReportStampa = "StampaRiba"
        F_AnteprimaDiStampa.Show()
        ' The printed receipts are marked, and they leave the selection.
        Dim Segna As New OleDbCommand("UPDATE TabellaRiba SET EsportataStampata = 1, RibaSelezionata = 0 WHERE RibaSelezionata = 1", ConnessioneDB)
        Segna.ExecuteNonQuery()
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Stampa RiBa", False)
        AggiornaElenco()
    End Sub

End Class
