Imports System.Data.OleDb

''' <summary>
''' The prices an item was sold at to a customer, newest first. Choosing a row hands its price,
''' discounts and price type back to the document through the g_Ultimo* globals.
''' </summary>
Public Class F_UltimiPrezziCliente

    Private Sub F_UltimiPrezziCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
    End Sub

    ''' <summary>
    ''' Lists the document lines of this customer with this item: date, document, quantity, price,
    ''' discounts and whether the price included VAT.
    ''' </summary>
    Public Sub InserisciRigheInGriglia()
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        ' Both rows and columns are cleared so repeated calls rebuild the grid instead of adding
        ' duplicate columns.
        Griglia.Rows.Clear()
        Griglia.Columns.Clear()
        ' Conferma_Click reads cells 3 to 7 by position, so this header order must stay in step
        ' with it.
        For Each Intestazione As String In New String() {"Data", "Documento", "Q.tà", "Prezzo", "Sconto", "Sc. 1", "Sc. 2", "Tipo prezzo"}
            Griglia.Columns.Add(Intestazione, Intestazione)
        Next
        Griglia.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' Zero-price lines are left out. Rows are sorted newest date first, and within a date by
        ' the higher row index.
        g_Comando = "Select TabellaRighe.DataDocumento, TabellaRighe.TipoDocumento, TabellaRighe.NumeroDocumento, TabellaRighe.SerieDocumento, TabellaRighe.Qta, TabellaRighe.PrezzoUnitario, TabellaRighe.ScontoTEXT, TabellaRighe.Sconto1, TabellaRighe.Sconto2, TabellaDocumenti.IvaInclusa " &
                    "FROM TabellaRighe INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaRighe.IndiceDocumento " &
                    "WHERE TabellaRighe.Codice = ? and TabellaDocumenti.CodiceAnagrafica = ? and TabellaRighe.PrezzoUnitario <> 0 " &
                    "ORDER BY TabellaRighe.DataDocumento DESC, TabellaRighe.Indice DESC"
        ' OleDb binds parameters by position, not by name, so these must be added in the same
        ' order as the question marks.
        Comando.Parameters.AddWithValue("@Codice", CodiceArticolo.Text)
        Comando.Parameters.AddWithValue("@CodiceAnagrafica", CodiceAnagrafica.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            ' The document text joins the series straight after the number, with no separator.
            ' IvaInclusa counts as VAT-inclusive whether it is stored as a number or a Boolean:
            ' "1" and "True" give Ivato, and anything else gives Imponibile.
            Griglia.Rows.Add(FormatDateTime(Lettore("DataDocumento"), DateFormat.ShortDate),
                             Lettore("TipoDocumento") & " N° " & Lettore("NumeroDocumento") & Lettore("SerieDocumento").ToString,
                             FormatNumber(ConvertiInNumero(Lettore("Qta").ToString), g_DecimaliQta),
                             FormatNumber(ConvertiInNumero(Lettore("PrezzoUnitario").ToString), g_DecimaliPrezzo),
                             Lettore("ScontoTEXT").ToString, Lettore("Sconto1").ToString, Lettore("Sconto2").ToString,
                             IIf(Val(Lettore("IvaInclusa").ToString) = 1 Or Lettore("IvaInclusa").ToString = "True", "Ivato", "Imponibile"))
        End While
        Lettore.Close()
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' This also handles a double-click on the grid. The price sent back is parsed from the
    ''' formatted cell text, so it keeps only g_DecimaliPrezzo decimals.
    ''' </summary>
    Private Sub Conferma_Click(sender As Object, e As EventArgs) Handles Conferma.Click, Griglia.DoubleClick
        ' With no current row, no globals change and the form stays open.
        If Griglia.CurrentRow Is Nothing Then Exit Sub
        Dim Riga As DataGridViewRow = Griglia.CurrentRow
        g_UltimoPrezzoArticolo = ConvertiInNumero(Riga.Cells(3).FormattedValue)
        g_UltimoScontoTEXTArticolo = Convert.ToString(Riga.Cells(4).FormattedValue)
        g_UltimoSconto1PrezzoArticolo = ConvertiInNumero(Riga.Cells(5).FormattedValue)
        g_UltimoSconto2PrezzoArticolo = ConvertiInNumero(Riga.Cells(6).FormattedValue)
        g_UltimoTipoPrezzoArticolo = Convert.ToString(Riga.Cells(7).FormattedValue)
        Close()
    End Sub

    Private Sub Griglia_KeyDown(sender As Object, e As KeyEventArgs) Handles Griglia.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press stops the grid from also handling Enter before the current
            ' row is read.
            e.SuppressKeyPress = True
            Conferma_Click(sender, e)
        End If
        ' Escape, like Annulla, closes without writing the g_Ultimo* globals, so they keep their
        ' earlier values.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub Annulla_Click(sender As Object, e As EventArgs) Handles Annulla.Click
        Close()
    End Sub

End Class
