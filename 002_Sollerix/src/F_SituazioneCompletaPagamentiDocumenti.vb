Imports System.Data.OleDb

''' <summary>
''' Payment situation of the documents: every due date (TabellaScadenze) of the period (Anno, and
''' Mese or Trimestre) with what was paid and what is left, credits (Avere) and debits (Dare) apart,
''' for all or one customer/supplier (RagioneSociale, its code in CodiceRagioneSociale). Documents
''' and due dates set g_AggiornaF_SituazionePagamentiDocumenti when they change while this form is
''' open, and it reloads on Activated. The print StampaSituazionePagamenti reads the filters and
''' the six totals here and its rows from TabellaStampa of DBLSollerix ("Documento" rows with
''' their "Scadenza" rows below; Descrizione7-9 colour the amounts, Descrizione10 = 1 when paid).
''' </summary>
Public Class F_SituazioneCompletaPagamentiDocumenti

    ''' <summary>
    ''' True during Load, so that filling Anno and RagioneSociale and setting Anno.Text do not
    ''' trigger refreshes before the lists are complete.
    ''' </summary>
    Dim Caricamento As Boolean = True

    Private Sub F_SituazioneCompletaPagamentiDocumenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        Anno.Items.Clear()
        ' From the year after the current one down to ten years back, twelve years in all.
        For a As Integer = Year(Today) + 1 To Year(Today) - 10 Step -1
            Anno.Items.Add(CStr(a))
        Next
        Anno.Text = CStr(Year(Today))
        RagioneSociale.Items.Clear()
        RagioneSociale.Items.Add("")
        ' Only counterparties that have due dates are offered, after an empty item that means all
        ' of them.
        Dim Comando As New OleDbCommand("Select Anagrafica FROM TabellaScadenze where Anagrafica <> '' group by Anagrafica order by Anagrafica", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            RagioneSociale.Items.Add(Testo(Lettore("Anagrafica")))
        End While
        Lettore.Close()
        Caricamento = False
        AggiornaGriglia()
    End Sub

    Private Sub F_SituazioneCompletaPagamentiDocumenti_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The flag is reset before refreshing, so each change set elsewhere causes exactly one
        ' reload when the form is next activated.
        If g_AggiornaF_SituazionePagamentiDocumenti Then
            g_AggiornaF_SituazionePagamentiDocumenti = False
            AggiornaGriglia()
        End If
    End Sub

    Sub AggiornaGriglia()
        If Caricamento Then Exit Sub
        Dim Comando As New OleDbCommand
        Dim Sql As String = "Select TabellaScadenze.Indice, TabellaScadenze.IndiceDocumentoAssociato, TabellaScadenze.Riferimento, TabellaScadenze.Data, TabellaScadenze.Anagrafica, " &
            "TabellaScadenze.Avere, TabellaScadenze.Dare, TabellaScadenze.TotaleImportoPagato, TabellaScadenze.ResiduoDaPagare, TabellaScadenze.Saldata " &
            "FROM TabellaScadenze WHERE TabellaScadenze.Indice > 0 "
        ' The whole year is the default; Mese index 1-12 selects that month, and Trimestre index n
        ' starts at month (n-1)*3+1, so index 3 gives July 1 to September 30; adding months and
        ' subtracting a day yields the right month end, such as February 29 in a leap year.
        Dim Dal As Date = DateSerial(Val(Anno.Text), 1, 1)
        Dim Al As Date = DateSerial(Val(Anno.Text), 12, 31)
        If Mese.SelectedIndex > 0 Then
            Dal = DateSerial(Val(Anno.Text), Mese.SelectedIndex, 1)
            Al = Dal.AddMonths(1).AddDays(-1)
        ElseIf Trimestre.SelectedIndex > 0 Then
            Dal = DateSerial(Val(Anno.Text), (Trimestre.SelectedIndex - 1) * 3 + 1, 1)
            Al = Dal.AddMonths(3).AddDays(-1)
        End If
        ' Both bounds are inclusive; the parameters are added as Dal, Al and then the name, in
        ' placeholder order.
        Sql &= " and TabellaScadenze.Data >= ? and TabellaScadenze.Data <= ? "
        Comando.Parameters.Add("?", OleDbType.Date).Value = Dal
        Comando.Parameters.Add("?", OleDbType.Date).Value = Al
        If RagioneSociale.Text <> "" Then
            Sql &= " and TabellaScadenze.Anagrafica = ? "
            Comando.Parameters.AddWithValue("?", RagioneSociale.Text)
        End If
        ' A due date with a null Saldata counts as not settled, while "Saldate" keeps only Saldata
        ' = 1 and "Tutti" adds no condition.
        If DaSaldare.Checked Then Sql &= " and (TabellaScadenze.Saldata = 0 or isnull(TabellaScadenze.Saldata)) "
        If Saldate.Checked Then Sql &= " and TabellaScadenze.Saldata = 1 "
        ' Ordering by document keeps each document's due dates next to each other, which lets
        ' Stampa_Click write one Documento heading per run.
        Sql &= " ORDER BY TabellaScadenze.IndiceDocumentoAssociato, TabellaScadenze.Data "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Scadenze")

        ' Paid and residual per due date: a settled one is wholly paid.
        Dim Tabella As DataTable = ds.Tables("Scadenze")
        ' The computed columns are added to the filled table itself, so the grid shows them and
        ' Stampa_Click reads them by name; ResiduoDaPagare is read but not used for Residuo.
        Tabella.Columns.Add("Importo", GetType(Double))
        Tabella.Columns.Add("Pagato", GetType(Double))
        Tabella.Columns.Add("Residuo", GetType(Double))
        Dim TA, SA, TD, SD As Double
        For Each R As DataRow In Tabella.Rows
            Dim Avere As Double = Numero(R("Avere"))
            Dim Dare As Double = Numero(R("Dare"))
            Dim Importo As Double = Avere + Dare
            Dim Pagato As Double
            If Numero(R("Saldata")) = 1 Then Pagato = Importo Else Pagato = Numero(R("TotaleImportoPagato"))
            R("Importo") = Importo
            R("Pagato") = Pagato
            R("Residuo") = Importo - Pagato
            ' In a single-line If, every statement after Then is conditional; worked case: Avere
            ' 1000, Saldata 0, paid 400 adds 1000 to TA and 400 to SA, leaving 600 to collect, and
            ' a row with both Avere and Dare non-zero adds its Pagato to both SA and SD.
            If Avere <> 0 Then TA += Avere : SA += Pagato
            If Dare <> 0 Then TD += Dare : SD += Pagato
        Next
        Griglia.DataSource = Tabella.DefaultView
        ' Hidden columns stay in the grid, so Stampa_Click can still read IndiceDocumentoAssociato
        ' from them.
        For Each Nome As String In New String() {"Indice", "IndiceDocumentoAssociato", "TotaleImportoPagato", "ResiduoDaPagare", "Saldata"}
            Griglia.Columns(Nome).Visible = False
        Next
        Griglia.Columns("Riferimento").HeaderText = "Documento"
        Griglia.Columns("Riferimento").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("Data").HeaderText = "Scadenza"
        Griglia.Columns("Data").DefaultCellStyle.Format = "d"
        Griglia.Columns("Anagrafica").HeaderText = "Cliente / Fornitore"
        Griglia.Columns("Anagrafica").Width = 200
        For Each Nome As String In New String() {"Avere", "Dare", "Importo", "Pagato", "Residuo"}
            Griglia.Columns(Nome).DefaultCellStyle.Format = g_FormatoValuta
            Griglia.Columns(Nome).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' Importo is hidden since Avere and Dare already show the amount, but the print still
        ' reads it.
        Griglia.Columns("Importo").Visible = False
        Griglia.Columns("Pagato").DefaultCellStyle.ForeColor = Color.Green
        Griglia.Columns("Residuo").DefaultCellStyle.ForeColor = Color.Red
        Griglia.ClearSelection()

        ' The three amounts to settle are always the total less what was paid, per side.
        TotaleAvere.Text = FormatNumber(TA, g_DecimaliValuta)
        SaldatoAvere.Text = FormatNumber(SA, g_DecimaliValuta)
        DaSaldareAvere.Text = FormatNumber(TA - SA, g_DecimaliValuta)
        TotaleDare.Text = FormatNumber(TD, g_DecimaliValuta)
        SaldatoDare.Text = FormatNumber(SD, g_DecimaliValuta)
        DaSaldareDare.Text = FormatNumber(TD - SD, g_DecimaliValuta)
    End Sub

    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        ' The code is cleared first, so it stays empty when no name is chosen or no record
        ' matches; ExecuteScalar returns Nothing when there is no row, and Testo turns that into
        ' "".
        CodiceRagioneSociale.Text = ""
        If RagioneSociale.Text <> "" Then
            Dim Comando As New OleDbCommand("Select Codice FROM TabellaAnagrafiche WHERE RagioneSociale = ?", ConnessioneDB)
            Comando.Parameters.AddWithValue("?", RagioneSociale.Text)
            CodiceRagioneSociale.Text = Testo(Comando.ExecuteScalar())
        End If
        AggiornaGriglia()
    End Sub

    Private Sub Filtri_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anno.SelectedIndexChanged, Mese.SelectedIndexChanged, Trimestre.SelectedIndexChanged, Tutti.CheckedChanged, DaSaldare.CheckedChanged
        ' A month and a quarter exclude each other.
        If sender Is Mese And Mese.SelectedIndex > 0 Then Trimestre.SelectedIndex = 0
        If sender Is Trimestre And Trimestre.SelectedIndex > 0 Then Mese.SelectedIndex = 0
        AggiornaGriglia()
    End Sub

    Private Sub Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aggiorna.Click
        AggiornaGriglia()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        ConnessioneDBLSollerix.Open()
        Try
            Dim Svuota As New OleDbCommand("DELETE FROM TabellaStampa", ConnessioneDBLSollerix)
            Svuota.ExecuteNonQuery()
            ' The first grid row always gets a heading, because each key contains "|" and so never
            ' equals Nothing, which compares as "".
            Dim DocumentoPrecedente As String = Nothing
            For Each Riga As DataGridViewRow In Griglia.Rows
                ' Index and reference together make the key, so two documents sharing a reference
                ' stay apart; a heading is written whenever the key changes between consecutive
                ' grid rows.
                Dim Documento As String = Testo(Riga.Cells("IndiceDocumentoAssociato").Value) & "|" & Testo(Riga.Cells("Riferimento").Value)
                If Documento <> DocumentoPrecedente Then
                    ScriviRigaStampa("Documento", Testo(Riga.Cells("Riferimento").Value), Testo(Riga.Cells("Anagrafica").Value), "", "", "", "", "", "", "", 1)
                    DocumentoPrecedente = Documento
                End If
                ' A due date counts as paid only when its residual is exactly 0, and this sets
                ' Descrizione10.
                Dim Pagata As Boolean = (Numero(Riga.Cells("Residuo").Value) = 0)
                ' FormattedValue gives the date as the grid shows it (format "d"); the side is
                ' Avere when Avere is non-zero, otherwise Dare, and Gray, Green and Red colour the
                ' amount, paid and residual.
                ScriviRigaStampa("Scadenza", Testo(Riga.Cells("Data").FormattedValue), IIf(Numero(Riga.Cells("Avere").Value) <> 0, "Avere", "Dare"),
                    FormatNumber(Numero(Riga.Cells("Importo").Value), g_DecimaliValuta), FormatNumber(Numero(Riga.Cells("Pagato").Value), g_DecimaliValuta), FormatNumber(Numero(Riga.Cells("Residuo").Value), g_DecimaliValuta),
                    "Gray", "Green", "Red", IIf(Pagata, "1", "0"), 0)
            Next
            g_ReportStampa = "StampaSituazionePagamenti"
            Me.Cursor = Cursors.WaitCursor
            F_AnteprimaDiStampa.Show()
        Finally
            Me.Cursor = Cursors.Default
            ConnessioneDBLSollerix.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Values are added in the column-list order because OleDb binds ? by position; the connection
    ''' must already be open.
    ''' </summary>
    Sub ScriviRigaStampa(ByVal D1 As String, ByVal D2 As String, ByVal D3 As String, ByVal D4 As String, ByVal D5 As String, ByVal D6 As String, ByVal D7 As String, ByVal D8 As String, ByVal D9 As String, ByVal D10 As String, ByVal Grassetto As Integer)
        Dim Comando As New OleDbCommand("INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5, Descrizione6, Descrizione7, Descrizione8, Descrizione9, Descrizione10, Grassetto) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", ConnessioneDBLSollerix)
        For Each Valore As Object In New Object() {D1, D2, D3, D4, D5, D6, D7, D8, D9, D10, Grassetto}
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Comando.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Nothing and DBNull count as 0, so empty amounts and a null Saldata read as zero.
    ''' </summary>
    Private Function Numero(ByVal Valore As Object) As Double
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return 0
        Return CDbl(Valore)
    End Function

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Private Function Testo(ByVal Valore As Object) As String
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
