Imports System.Data.OleDb

''' <summary>
''' Turnover per customer or supplier ("elenco clienti e fornitori"): taxable amount, VAT and
''' total of the documents that create a credit or a debit, summed per CodiceAnagrafica between
''' Dal and Al, above ImportoMinimo. The grid's column order (code, name, VAT number, tax code,
''' taxable, VAT, total) is the one StampaElencoClientiFornitori sorts by; a click on a header
''' saves the sort in TabellaOrdinamentoGriglia. TipoStampa is "Elenco" for the compact print,
''' "Dettagliata" for the print with the documents of each one.
''' </summary>
Public Class F_ElencoClientiFornitori

    ''' <summary>
    ''' Stampa assigns this just before the preview opens, so it holds the kind of the last print
    ''' requested: "Elenco" or "Dettagliata".
    ''' </summary>
    Public TipoStampa As String = "Elenco"
    ''' <summary>
    ''' Starts True, so AggiornaGriglia does nothing while Load is setting the defaults. Setting
    ''' Tipologia.Text can raise SelectedIndexChanged, and without this guard that would run a query
    ''' too early.
    ''' </summary>
    Dim Caricamento As Boolean = True

    Private Sub F_ElencoClientiFornitori_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        Tipologia.Text = "Clienti"
        ' Dal and Al default to the first and last day of the current year.
        Dal.Text = DateSerial(Year(Today), 1, 1).ToShortDateString
        Al.Text = DateSerial(Year(Today), 12, 31).ToShortDateString
        Caricamento = False
        ' The grid loads only after Caricamento is cleared. ControllaFiltri is not needed here
        ' because the dates above are valid.
        AggiornaGriglia()
    End Sub

    Function ControllaFiltri() As Boolean
        ' Each field goes through ConvertiInData and is cleared if IsDateCris still rejects it. An
        ' unreadable date therefore becomes an open bound, not an error.
        Dal.Text = ConvertiInData(Dal.Text) : If IsDateCris(Dal.Text) = False Then Dal.Text = ""
        Al.Text = ConvertiInData(Al.Text) : If IsDateCris(Al.Text) = False Then Al.Text = ""
        ' The order is checked only when both fields hold dates. One date or none always passes.
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            If CDate(Al.Text) < CDate(Dal.Text) Then
                MsgBox("Attenzione la data finale è precedente alla data iniziale!", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If
        Return True
    End Function

    Sub AggiornaGriglia()
        If Caricamento Then Exit Sub
        Dim Comando As New OleDbCommand
        ' The INNER JOIN keeps only documents whose CodiceDocumento has a parameter row. Only
        ' CodiceAnagrafica is grouped, so First() picks one name, VAT number and tax code per
        ' code.
        Dim Sql As String = "Select TabellaDocumenti.CodiceAnagrafica, First(TabellaDocumenti.RagioneSociale) as RagioneSociale, First(TabellaDocumenti.PartitaIva) as PartitaIva, First(TabellaDocumenti.CodiceFiscale) as CodiceFiscale, " &
            "sum(TabellaDocumenti.TotaleImponibileAssoluto) as Imponibile, sum(TabellaDocumenti.TotaleIvaAssoluto) as Iva, sum(TabellaDocumenti.TotaleDocumentoAssoluto) as Totale " &
            "FROM TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento " &
            "WHERE (TabellaDocumenti.PartitaIva <> '' or TabellaDocumenti.CodiceFiscale <> '') and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        ' Any Tipologia text other than these two adds no DocumentoDaTerzi condition, so customers
        ' and suppliers are both listed.
        If Tipologia.Text = "Clienti" Then Sql &= " and TabellaParametriDocumenti.DocumentoDaTerzi = 0 "
        If Tipologia.Text = "Fornitori" Then Sql &= " and TabellaParametriDocumenti.DocumentoDaTerzi = 1 "
        If IsDateCris(Dal.Text) Then
            ' OLE DB placeholders are positional, so the Adds must follow the order of the "?"
            ' marks: Dal, Al, then ImportoMinimo. Filling only Al and ImportoMinimo gives [Al,
            ' ImportoMinimo].
            Sql &= " and TabellaDocumenti.DataDocumento >= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Dal.Text)
        End If
        If IsDateCris(Al.Text) Then
            Sql &= " and TabellaDocumenti.DataDocumento <= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Al.Text)
        End If
        Sql &= " Group By TabellaDocumenti.CodiceAnagrafica "
        ' HAVING tests the grouped taxable sum. With ImportoMinimo 1000, a code with documents of
        ' 600 and 500 (1100) stays and one totalling 900 drops. A value read as 0 or less adds no
        ' condition.
        If ConvertiInNumero(ImportoMinimo.Text) > 0 Then
            Sql &= " HAVING sum(TabellaDocumenti.TotaleImponibileAssoluto) >= ? "
            Comando.Parameters.AddWithValue("?", ConvertiInNumero(ImportoMinimo.Text))
        End If
        ' This is only the initial order. The saved header sort below can reorder the view.
        Sql &= " ORDER BY First(TabellaDocumenti.RagioneSociale) "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Elenco")
        ' Columns are generated from the query aliases, so every name used in Columns(...) must
        ' match an alias in the SELECT.
        Griglia.DataSource = ds.Tables("Elenco").DefaultView
        Griglia.Columns("CodiceAnagrafica").HeaderText = "Codice"
        Griglia.Columns("RagioneSociale").HeaderText = "Ragione Sociale"
        Griglia.Columns("RagioneSociale").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("PartitaIva").HeaderText = "Partita Iva"
        Griglia.Columns("CodiceFiscale").HeaderText = "Codice Fiscale"
        ' The totals are summed from the grid rows and skip DBNull cells. Two rows with Imponibile
        ' 1100 and 900 give T(0) = 2000.
        Dim T(2) As Double
        Dim Nomi() As String = {"Imponibile", "Iva", "Totale"}
        For n As Integer = 0 To 2
            Griglia.Columns(Nomi(n)).DefaultCellStyle.Format = g_FormatoValuta
            Griglia.Columns(Nomi(n)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For Each Riga As DataGridViewRow In Griglia.Rows
                If Not IsDBNull(Riga.Cells(Nomi(n)).Value) Then T(n) += CDbl(Riga.Cells(Nomi(n)).Value)
            Next
        Next
        ' The saved header sort is shown the same way the print applies it.
        Dim Colonna As Integer = CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Colonna")
        ' Ordinamento 1 means descending and any other value ascending. This is the same coding
        ' the header click writes.
        If Colonna < Griglia.ColumnCount Then
            Griglia.Sort(Griglia.Columns(Colonna), IIf(CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Ordinamento") = 1, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
        End If
        ' RowCount is read after binding, so it counts grouped codes.
        Totali.Text = "Anagrafiche: " & Griglia.RowCount & "   -   Imponibile: " & FormatNumber(T(0), g_DecimaliValuta) & "   Iva: " & FormatNumber(T(1), g_DecimaliValuta) & "   Totale: " & FormatNumber(T(2), g_DecimaliValuta)
        Griglia.ClearSelection()
    End Sub

    Private Sub Griglia_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        ' Ordine stores 1 for descending and 0 otherwise, the values AggiornaGriglia reads back.
        Dim Ordine As Integer = IIf(Griglia.SortOrder = SortOrder.Descending, 1, 0)
        ' One saved row is kept per form and grid name, and this count chooses between INSERT and
        ' UPDATE.
        Dim Esiste As New OleDbCommand("Select count(*) FROM TabellaOrdinamentoGriglia WHERE Form = ? and Griglia = ?", ConnessioneDB)
        Esiste.Parameters.AddWithValue("?", Me.Name)
        Esiste.Parameters.AddWithValue("?", Griglia.Name)
        Dim Comando As New OleDbCommand
        Comando.Connection = ConnessioneDB
        ' Testo turns Nothing or DBNull into "", and Val of that is 0, so a missing count also
        ' leads to INSERT.
        If Val(Testo(Esiste.ExecuteScalar())) = 0 Then
            Comando.CommandText = "INSERT INTO TabellaOrdinamentoGriglia (Colonna, NomeColonnaDB, Ordinamento, Form, Griglia) VALUES (?, ?, ?, ?, ?)"
        Else
            Comando.CommandText = "UPDATE TabellaOrdinamentoGriglia SET Colonna = ?, NomeColonnaDB = ?, Ordinamento = ? WHERE Form = ? and Griglia = ?"
        End If
        ' The two statements take their values in the same order: Colonna, NomeColonnaDB,
        ' Ordinamento, Form, Griglia. One set of Adds therefore serves both.
        Comando.Parameters.AddWithValue("?", e.ColumnIndex)
        Comando.Parameters.AddWithValue("?", Griglia.Columns(e.ColumnIndex).DataPropertyName)
        Comando.Parameters.AddWithValue("?", Ordine)
        Comando.Parameters.AddWithValue("?", Me.Name)
        Comando.Parameters.AddWithValue("?", Griglia.Name)
        Comando.ExecuteNonQuery()
    End Sub

    Private Sub Tipologia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tipologia.SelectedIndexChanged
        ' This skips ControllaFiltri, so the dates are not normalized here. AggiornaGriglia
        ' applies only the text that IsDateCris accepts.
        AggiornaGriglia()
    End Sub

    Private Sub Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aggiorna.Click
        ' A reversed date range stops the refresh after the warning.
        If ControllaFiltri() Then AggiornaGriglia()
    End Sub

    Private Sub StampaElenco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StampaElenco.Click
        Stampa("Elenco")
    End Sub

    Private Sub StampaDettagliata_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StampaDettagliata.Click
        Stampa("Dettagliata")
    End Sub

    Sub Stampa(ByVal Tipo As String)
        ' An invalid range blocks the print. TipoStampa and g_ReportStampa are set before the
        ' preview form is shown.
        If ControllaFiltri() = False Then Exit Sub
        TipoStampa = Tipo
        g_ReportStampa = "StampaElencoClientiFornitori"
        ' The wait cursor covers only the call that shows the preview.
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Private Function Testo(ByVal Valore As Object) As String
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
