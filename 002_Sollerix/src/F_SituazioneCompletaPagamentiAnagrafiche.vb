Imports System.Data.OleDb

''' <summary>
''' Statement of account per customer or supplier: the due dates up to Al (all, or of one agent),
''' summed per counterparty into amount, paid and still to pay. The print
''' StampaEstrattoContoClientiFornitori reads Al and Agente here and its rows from TabellaStampa
''' of DBLSollerix: a bold row per counterparty (Descrizione10 = 1), then its due dates; Descrizione2-5
''' are the report's Avere, Dare, Residuo and Pagato columns, Descrizione6 = "si" colours a due date.
''' </summary>
Public Class F_SituazioneCompletaPagamentiAnagrafiche

    ''' <summary>
    ''' True while Load fills the Agente list, so that the SelectedIndexChanged events raised by
    ''' clearing and adding items do not run AggiornaGriglia on a half-built filter; Load clears it
    ''' and then refreshes once.
    ''' </summary>
    Dim Caricamento As Boolean = True
    ''' <summary>
    ''' The due dates read by the last AggiornaGriglia, kept so that Stampa_Click can list each
    ''' counterparty's own rows under its summary row; it is Nothing until the first refresh.
    ''' </summary>
    Dim Dettaglio As DataTable

    Private Sub F_SituazioneCompletaPagamentiAnagrafiche_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        ' Defaulting Al to today makes the first view cover every due date up to today.
        Al.Text = Today.ToShortDateString
        Agente.Items.Clear()
        ' The empty first item means no agent filter, because AggiornaGriglia adds the Agente
        ' condition only for non-empty text.
        Agente.Items.Add("")
        ' Group by gives each agent once, and due dates with no agent are left out of the list;
        ' the reader is closed before AggiornaGriglia uses the same connection.
        Dim Comando As New OleDbCommand("Select Agente FROM TabellaScadenze where Agente <> '' group by Agente order by Agente", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Agente.Items.Add(Testo(Lettore("Agente")))
        End While
        Lettore.Close()
        Caricamento = False
        AggiornaGriglia()
    End Sub

    Sub AggiornaGriglia()
        If Caricamento Then Exit Sub
        Dim Comando As New OleDbCommand
        ' Indice > 0 is a base condition so that every later filter can simply be appended as "
        ' and ...".
        Dim Sql As String = "Select Indice, IndiceAnagrafica, Anagrafica, Data, Riferimento, Avere, Dare, TotaleImportoPagato, Saldata FROM TabellaScadenze WHERE Indice > 0 "
        ' An empty or invalid Al drops the date condition, so every due date is read; parameters
        ' bind by position, so they are added in the same order as their ? placeholders.
        If IsDateCris(Al.Text) Then
            Sql &= " and Data <= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Al.Text)
        End If
        If Agente.Text <> "" Then
            Sql &= " and Agente = ? "
            Comando.Parameters.AddWithValue("?", Agente.Text)
        End If
        ' Customers' due dates are credits (Avere), suppliers' are debits (Dare).
        If SoloClienti.Checked Then Sql &= " and Avere <> 0 "
        ' With neither option checked, both customers' and suppliers' due dates are read.
        If SoloFornitori.Checked Then Sql &= " and Dare <> 0 "
        ' Ordering by Anagrafica makes the summary rows below appear alphabetically, since each
        ' one is created at its counterparty's first due date.
        Sql &= " ORDER BY Anagrafica, Data "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Scadenze")
        Dettaglio = ds.Tables("Scadenze")

        ' One row per distinct Anagrafica, built by scanning the due dates once and looking up the
        ' row already made for that name.
        Dim Riepilogo As New DataTable
        Riepilogo.Columns.Add("Anagrafica", GetType(String))
        Riepilogo.Columns.Add("Crediti", GetType(Double))
        Riepilogo.Columns.Add("Debiti", GetType(Double))
        Riepilogo.Columns.Add("Pagato", GetType(Double))
        Riepilogo.Columns.Add("DaSaldare", GetType(Double))
        Dim TotaleDaSaldare As Double
        For Each R As DataRow In Dettaglio.Rows
            Dim Nome As String = Testo(R("Anagrafica"))
            ' Single quotes are doubled so a name such as Bar L'Ape becomes 'Bar L''Ape' and does
            ' not break the filter expression.
            Dim Trovate() As DataRow = Riepilogo.Select("Anagrafica = '" & Nome.Replace("'", "''") & "'")
            Dim Riga As DataRow
            ' A new counterparty row starts at zero in every amount, so the sums below never add
            ' to DBNull.
            If Trovate.Length = 0 Then
                Riga = Riepilogo.NewRow()
                Riga("Anagrafica") = Nome
                Riga("Crediti") = 0 : Riga("Debiti") = 0 : Riga("Pagato") = 0 : Riga("DaSaldare") = 0
                Riepilogo.Rows.Add(Riga)
            Else
                Riga = Trovate(0)
            End If
            ' Worked case: Avere 500, Dare 0, TotaleImportoPagato 200, Saldata 0 gives Pagato 200
            ' and adds 300 to DaSaldare; with Saldata = 1 Pagato becomes 500 whatever was
            ' recorded, and DaSaldare gains 0.
            Dim Importo As Double = Numero(R("Avere")) + Numero(R("Dare"))
            Dim Pagato As Double = IIf(Numero(R("Saldata")) = 1, Importo, Numero(R("TotaleImportoPagato")))
            Riga("Crediti") = Riga("Crediti") + Numero(R("Avere"))
            Riga("Debiti") = Riga("Debiti") + Numero(R("Dare"))
            Riga("Pagato") = Riga("Pagato") + Pagato
            Riga("DaSaldare") = Riga("DaSaldare") + Importo - Pagato
            ' Summed over every due date, so the total equals the sum of the DaSaldare column.
            TotaleDaSaldare += Importo - Pagato
        Next
        ' The grid columns are generated from Riepilogo on each binding, so the header and format
        ' settings below are reapplied on every refresh.
        Griglia.DataSource = Riepilogo.DefaultView
        Griglia.Columns("Anagrafica").HeaderText = "Cliente / Fornitore"
        Griglia.Columns("Anagrafica").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("DaSaldare").HeaderText = "Da saldare"
        For Each Nome As String In New String() {"Crediti", "Debiti", "Pagato", "DaSaldare"}
            Griglia.Columns(Nome).DefaultCellStyle.Format = g_FormatoValuta
            Griglia.Columns(Nome).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Griglia.Columns(Nome).Width = 120
        Next
        Griglia.ClearSelection()
        Totali.Text = "Anagrafiche: " & Riepilogo.Rows.Count & "   -   Totale da saldare: " & FormatNumber(TotaleDaSaldare, g_DecimaliValuta) & " €"
    End Sub

    Private Sub Filtri_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tutti.CheckedChanged, SoloClienti.CheckedChanged, Agente.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aggiorna.Click
        ' An entry that still is not a date after ConvertiInData is cleared, which means no date
        ' limit on the refresh.
        Al.Text = ConvertiInData(Al.Text)
        If IsDateCris(Al.Text) = False Then Al.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        ' TabellaStampa is emptied and refilled for each print; the Finally closes the connection
        ' even when an insert fails.
        ConnessioneDBLSollerix.Open()
        Try
            Dim Svuota As New OleDbCommand("DELETE FROM TabellaStampa", ConnessioneDBLSollerix)
            Svuota.ExecuteNonQuery()
            ' The print follows the grid's rows in their current order; for each counterparty, a
            ' bold row (Grassetto 1) carries its totals, with DaSaldare passed before Pagato.
            For Each Riga As DataGridViewRow In Griglia.Rows
                Dim Nome As String = Testo(Riga.Cells("Anagrafica").Value)
                ScriviRigaStampa(Nome, FormatNumber(Numero(Riga.Cells("Crediti").Value), g_DecimaliValuta), FormatNumber(Numero(Riga.Cells("Debiti").Value), g_DecimaliValuta),
                    FormatNumber(Numero(Riga.Cells("DaSaldare").Value), g_DecimaliValuta), FormatNumber(Numero(Riga.Cells("Pagato").Value), g_DecimaliValuta), "", "1", 1)
                ' The detail rows come from Dettaglio under the same escaped name, and Pagato is
                ' recomputed with the rule AggiornaGriglia uses, so the detail amounts add up to
                ' the summary row.
                For Each R As DataRow In Dettaglio.Select("Anagrafica = '" & Nome.Replace("'", "''") & "'")
                    Dim Importo As Double = Numero(R("Avere")) + Numero(R("Dare"))
                    Dim Pagato As Double = IIf(Numero(R("Saldata")) = 1, Importo, Numero(R("TotaleImportoPagato")))
                    ' Date and reference share Descrizione1, and detail rows are written with
                    ' Grassetto 0.
                    ScriviRigaStampa(CDate(R("Data")).ToShortDateString & "  " & Testo(R("Riferimento")), FormatNumber(Numero(R("Avere")), g_DecimaliValuta), FormatNumber(Numero(R("Dare")), g_DecimaliValuta),
                        FormatNumber(Importo - Pagato, g_DecimaliValuta), FormatNumber(Pagato, g_DecimaliValuta), "si", "0", 0)
                Next
            Next
            ' g_ReportStampa tells the preview form which report to show from the rows just
            ' written.
            g_ReportStampa = "StampaEstrattoContoClientiFornitori"
            Me.Cursor = Cursors.WaitCursor
            F_AnteprimaDiStampa.Show()
        Finally
            Me.Cursor = Cursors.Default
            ConnessioneDBLSollerix.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one TabellaStampa row; ConnessioneDBLSollerix must already be open, as Stampa_Click
    ''' ensures, and values are added in the column-list order because OleDb binds ? by position.
    ''' </summary>
    Sub ScriviRigaStampa(ByVal D1 As String, ByVal D2 As String, ByVal D3 As String, ByVal D4 As String, ByVal D5 As String, ByVal D6 As String, ByVal D10 As String, ByVal Grassetto As Integer)
        Dim Comando As New OleDbCommand("INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5, Descrizione6, Descrizione10, Grassetto) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", ConnessioneDBLSollerix)
        For Each Valore As Object In New Object() {D1, D2, D3, D4, D5, D6, D10, Grassetto}
            Comando.Parameters.AddWithValue("?", Valore)
        Next
        Comando.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Nothing and DBNull count as 0, so empty Avere, Dare or paid amounts do not break the sums;
    ''' any other value goes through CDbl.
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
