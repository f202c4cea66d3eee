''' <summary>
''' Profit of the document open in F_Documenti: for each item line, its taxable amount against the
''' item's purchase price times the quantity; totals, profit and mark-up below.
''' </summary>
Public Class F_GuadagnoDocumento

    Private Sub F_GuadagnoDocumento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Vendita, Costo, TotaleVenditaRiga, CostoRiga, Qta As Double
        Dim Codice As String

        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        ' Clearing the columns first means each Load builds the same six columns, whatever the
        ' designer defined.
        Griglia.Columns.Clear()
        For Each Intestazione As String In New String() {"Codice", "Descrizione", "Q.tà", "Vendita", "Costo", "Guadagno"}
            Griglia.Columns.Add(Intestazione, Intestazione)
        Next
        Griglia.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' The loop stops at RowCount - 2, so the last row of Righe is never read; when Righe has
        ' one row or none, no lines are listed and every total is zero.
        For R As Integer = 0 To F_Documenti.Righe.RowCount - 2
            Codice = Trim(Convert.ToString(F_Documenti.Righe.Rows(R).Cells(F_Documenti.NumColCodice).FormattedValue))
            Qta = ConvertiInNumero(F_Documenti.Righe.Rows(R).Cells(F_Documenti.NumColQta).FormattedValue)
            ' The taxable amount of the line, VAT excluded whether or not prices include it.
            If F_Documenti.IvaInclusa.Checked Then
                TotaleVenditaRiga = ConvertiInNumero(F_Documenti.Righe.Rows(R).Cells(F_Documenti.NumColImponibile).FormattedValue)
            Else
                TotaleVenditaRiga = ConvertiInNumero(F_Documenti.Righe.Rows(R).Cells(F_Documenti.NumColPrezzoTotale).FormattedValue)
            End If
            ' A line with no code and no amount is skipped. A line with an amount but no code
            ' still adds to sales, with zero cost.
            If Codice = "" And TotaleVenditaRiga = 0 Then Continue For
            CostoRiga = 0
            ' The cost is the quantity times the item's purchase price, e.g. 3 × 4.50 gives 13.50.
            If Codice <> "" Then CostoRiga = Qta * ConvertiInNumeroPerDB(TrovaDatiArticolo(Codice, "PrezzoAcquisto"))
            Vendita += TotaleVenditaRiga
            Costo += CostoRiga
            Griglia.Rows.Add(Codice, F_Documenti.Righe.Rows(R).Cells(F_Documenti.NumColDescrizione).FormattedValue, FormatNumber(Qta, g_DecimaliQta),
                             FormatNumber(TotaleVenditaRiga, g_DecimaliValuta), FormatNumber(CostoRiga, g_DecimaliValuta), FormatNumber(TotaleVenditaRiga - CostoRiga, g_DecimaliValuta))
        Next

        TotaleVendita.Text = FormatNumber(Vendita, g_DecimaliValuta)
        TotaleCosto.Text = FormatNumber(Costo, g_DecimaliValuta)
        Guadagno.Text = FormatNumber(Vendita - Costo, g_DecimaliValuta)
        ' The mark-up is taken on cost: sales of 150 against a cost of 100 give 50.00. When the
        ' cost is zero, the field is left blank instead of dividing by zero.
        If Costo <> 0 Then Percentuale.Text = FormatNumber((Vendita - Costo) / Costo * 100, 2) Else Percentuale.Text = ""
        Griglia.ClearSelection()
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Close()
    End Sub

End Class
