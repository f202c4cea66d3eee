Imports System.Data.OleDb

''' <summary>
''' The conditions (of sale, of warranty...) that can be attached to the print of a document
''' type: a name and a text, in TabellaCondizioniAllegate. F_OpzioniStampaDocumento picks one
''' per document type.
''' </summary>
Public Class F_CondizioniAllegate

    Private Sub F_CondizioniAllegate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        CaricaElenco()
    End Sub

    ''' <summary>
    ''' The columns are rebuilt by hand on every call. The first column holds the index, hidden from
    ''' view, which Elenco_CellClick reads.
    ''' </summary>
    Public Sub CaricaElenco()
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Elenco.Rows.Clear()
        Elenco.Columns.Clear()
        Elenco.Columns.Add("Indice", "Indice")
        Elenco.Columns.Add("Nome", "Nome")
        Elenco.Columns(0).Visible = False
        Elenco.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Comando.CommandText = "Select Indice, Nome FROM TabellaCondizioniAllegate ORDER BY Nome"
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            Elenco.Rows.Add(Lettore("Indice"), Lettore("Nome").ToString)
        End While
        Lettore.Close()
        Elenco.ClearSelection()
    End Sub

    ''' <summary>
    ''' The row is read again from the table by its index, because the grid holds only the index and
    ''' the name, not the Corpo text.
    ''' </summary>
    Private Sub Elenco_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Elenco.CellClick
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        If e.RowIndex < 0 Then Exit Sub
        Comando.CommandText = "Select Indice, Nome, Corpo FROM TabellaCondizioniAllegate WHERE Indice = ?"
        Comando.Parameters.AddWithValue("@Indice", CInt(Elenco.Rows(e.RowIndex).Cells(0).Value))
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        If Lettore.Read Then
            Indice.Text = Lettore("Indice").ToString
            Nome.Text = Lettore("Nome").ToString
            Corpo.Text = Lettore("Corpo").ToString
        End If
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' An empty Indice makes the next Salva insert a new row instead of updating one.
    ''' </summary>
    Private Sub Nuovo_Click(sender As Object, e As EventArgs) Handles Nuovo.Click
        Indice.Text = ""
        Nome.Text = ""
        Corpo.Text = ""
        Elenco.ClearSelection()
        Nome.Focus()
    End Sub

    Private Sub Salva_Click(sender As Object, e As EventArgs) Handles Salva.Click
        Dim Comando As New OleDbCommand
        ' A name made only of spaces counts as empty. The text of the conditions may be left
        ' empty.
        If Trim(Nome.Text) = "" Then
            MsgBox("Attenzione, inserire il nome delle condizioni!", MsgBoxStyle.Critical)
            Nome.Focus()
            Exit Sub
        End If
        ' Val of an empty Indice is 0, so the statement is an insert. The parameters are bound by
        ' position, in the order of the placeholders.
        If Val(Indice.Text) = 0 Then
            Comando.CommandText = "INSERT INTO TabellaCondizioniAllegate (Nome, Corpo) VALUES (?, ?)"
            Comando.Parameters.AddWithValue("@Nome", Trim(Nome.Text))
            Comando.Parameters.AddWithValue("@Corpo", Corpo.Text)
        Else
            Comando.CommandText = "UPDATE TabellaCondizioniAllegate SET Nome = ?, Corpo = ? WHERE Indice = ?"
            Comando.Parameters.AddWithValue("@Nome", Trim(Nome.Text))
            Comando.Parameters.AddWithValue("@Corpo", Corpo.Text)
            Comando.Parameters.AddWithValue("@Indice", CInt(Val(Indice.Text)))
        End If
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        If Not g_DisabilitaLogOperazioni Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Salvataggio condizioni allegate (" & Trim(Nome.Text) & ")", False)
        CaricaElenco()
    End Sub

    Private Sub Cancella_Click(sender As Object, e As EventArgs) Handles Cancella.Click
        Dim Comando As New OleDbCommand
        ' With no row selected, nothing happens and no message is shown.
        If Val(Indice.Text) = 0 Then Exit Sub
        If MsgBox("Cancellare le condizioni selezionate?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Comando.CommandText = "DELETE FROM TabellaCondizioniAllegate WHERE Indice = ?"
        Comando.Parameters.AddWithValue("@Indice", CInt(Val(Indice.Text)))
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        ' Reuses Nuovo_Click to empty the fields, so the deleted row's index is not used by a
        ' later save.
        Nuovo_Click(sender, e)
        CaricaElenco()
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Close()
    End Sub

End Class
