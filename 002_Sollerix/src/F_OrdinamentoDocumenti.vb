Imports System.Data.OleDb

''' <summary>
''' Order of the document types in the main window's "new document" menus: outgoing documents
''' (g_OrdinamentoDocumentiAvvio "Uscita", column Ordinamento) or incoming ones ("Ingresso",
''' column OrdinamentoIngresso) of TabellaTipiDiDocumenti.
''' </summary>
Public Class F_OrdinamentoDocumenti

    ''' <summary>
    ''' One of two fixed column names, chosen at load. It is joined into the ORDER BY of the load
    ''' query and the SET of the save query, so reading and writing use the same column.
    ''' </summary>
    Dim ColonnaOrdinamento As String
    ''' <summary>
    ''' 1 for incoming and 0 for outgoing documents. It filters the document types shown and decides
    ''' which menu is reloaded on save.
    ''' </summary>
    Dim DocumentiDaTerzi As Integer

    Private Sub F_OrdinamentoDocumenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        ' Any value other than "Ingresso" is treated as outgoing.
        If g_OrdinamentoDocumentiAvvio = "Ingresso" Then
            ColonnaOrdinamento = "OrdinamentoIngresso"
            DocumentiDaTerzi = 1
        Else
            ColonnaOrdinamento = "Ordinamento"
            DocumentiDaTerzi = 0
        End If

        Griglia.Rows.Clear()
        Griglia.Columns.Clear()
        Griglia.Columns.Add("Codice", "Codice")
        Griglia.Columns.Add("Documento", "Documento")
        Griglia.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Lists only active types whose parameters row has the matching DocumentoDaTerzi, in their
        ' current stored order.
        Comando.CommandText = "Select Codice, Documento FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = ? ORDER BY " & ColonnaOrdinamento
        Comando.Parameters.AddWithValue("@DocumentoDaTerzi", DocumentiDaTerzi)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            Griglia.Rows.Add(Lettore("Codice").ToString, Lettore("Documento").ToString)
        End While
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Moves the current row up (Verso -1) or down (+1). For example, with the current row at index
    ''' 2 and Verso -1, the row is removed and reinserted at index 1. On the first or last row the
    ''' move would fall outside the grid, so nothing happens.
    ''' </summary>
    Private Sub Sposta(ByVal Verso As Integer)
        If Griglia.CurrentRow Is Nothing Then Exit Sub
        Dim Da As Integer = Griglia.CurrentRow.Index
        Dim A As Integer = Da + Verso
        If A < 0 Or A > Griglia.RowCount - 1 Then Exit Sub
        Dim Riga As DataGridViewRow = Griglia.Rows(Da)
        Griglia.Rows.RemoveAt(Da)
        Griglia.Rows.Insert(A, Riga)
        ' The current cell follows the moved row, so repeated clicks keep moving the same row.
        Griglia.CurrentCell = Griglia.Rows(A).Cells(0)
    End Sub

    Private Sub Su_Click(sender As Object, e As EventArgs) Handles Su.Click
        Sposta(-1)
    End Sub

    Private Sub Giu_Click(sender As Object, e As EventArgs) Handles Giu.Click
        Sposta(1)
    End Sub

    Private Sub Salva_Click(sender As Object, e As EventArgs) Handles Salva.Click
        Dim Comando As New OleDbCommand
        Comando.Connection = ConnessioneDB
        Comando.CommandText = "UPDATE TabellaTipiDiDocumenti SET " & ColonnaOrdinamento & " = ? WHERE Codice = ?"
        ' Each row gets its 1-based grid position, so three rows are saved as 1, 2 and 3.
        ' Parameters are cleared on each pass because the same command is reused.
        For R As Integer = 0 To Griglia.RowCount - 1
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@Ordinamento", R + 1)
            Comando.Parameters.AddWithValue("@Codice", Convert.ToString(Griglia.Rows(R).Cells(0).Value))
            Comando.ExecuteNonQuery()
        Next
        Comando.Dispose()
        If DocumentiDaTerzi = 1 Then F_PrimoAvvio.CaricaDocumentiIngressoInMenu() Else F_PrimoAvvio.CaricaDocumentiInMenu()
        Close()
    End Sub

    ''' <summary>
    ''' Closes without saving, so any reordering done in the grid is discarded.
    ''' </summary>
    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Close()
    End Sub

End Class
