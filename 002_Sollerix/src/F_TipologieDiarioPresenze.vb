' Edits the diary types through a grid and a set of fields. AggiornaGriglia loads the table
' ordered by Ordinamento, and a click on a row copies it into the fields. Salva and Cancella write
' the change back, then refresh the grid and reset the fields. The hidden IndiceTipologia field
' decides the action: empty or zero means a new row, and any other value names the row to update
' or delete. NomeAttuale reads the name still saved in the database, so the "Ordinario" checks and
' the carrying of a rename compare against the stored name, not the edited text.
Imports System.Data.OleDb

''' <summary>
''' Types of the attendance diary (TabellaTipologieDiarioPresenze: Ordinamento, Tipologia,
''' Attiva). Diary rows refer to a type by its name, so a rename is carried into
''' TabellaDiarioPresenze and a used type cannot be deleted; "Ordinario" stays. On close the
''' in-memory copy VTipologieDiarioPresenze is reloaded for F_DiarioPresenze.
''' </summary>
Public Class F_TipologieDiarioPresenze

    Private Sub F_TipologieDiarioPresenze_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        CaricaVettoriTipologieDiarioPresenze()
    End Sub

    Public Overrides Sub AggiornaGriglia()
        Dim Comando As New OleDbCommand("Select Indice, Ordinamento, Tipologia, Attiva FROM TabellaTipologieDiarioPresenze ORDER BY Ordinamento", ConnessioneDB)
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Tipologie")
        Griglia.DataSource = ds.Tables("Tipologie").DefaultView
        ' Indice stays in the grid, only hidden, because Griglia_CellClick reads it back from the
        ' clicked row.
        Griglia.Columns("Indice").Visible = False
        Griglia.Columns("Ordinamento").HeaderText = "Ordine"
        Griglia.Columns("Ordinamento").Width = 60
        Griglia.Columns("Tipologia").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("Attiva").Width = 60
        Griglia.ClearSelection()
    End Sub

    Public Overrides Sub PulisciCampi()
        IndiceTipologia.Text = ""
        Dim Prossimo As New OleDbCommand("Select max(Ordinamento) FROM TabellaTipologieDiarioPresenze", ConnessioneDB)
        ' The next order is the current highest plus one, so with a highest Ordinamento of 7 a new
        ' type is proposed as 8; the user can still change it before saving.
        Ordinamento.Text = CStr(Val(Testo(Prossimo.ExecuteScalar())) + 1)
        Tipologia.Text = ""
        Attiva.Checked = True
        Griglia.ClearSelection()
    End Sub

    Private Sub Griglia_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellClick
        ' A click on the column header arrives with RowIndex -1 and must not load anything.
        If e.RowIndex < 0 Then Exit Sub
        Dim Riga As DataGridViewRow = Griglia.Rows(e.RowIndex)
        IndiceTipologia.Text = Testo(Riga.Cells("Indice").Value)
        Ordinamento.Text = Testo(Riga.Cells("Ordinamento").Value)
        Tipologia.Text = Testo(Riga.Cells("Tipologia").Value)
        ' Attiva is stored as a number, and any non-zero value counts as ticked.
        Attiva.Checked = (Val(Testo(Riga.Cells("Attiva").Value)) <> 0)
    End Sub

    Function NomeAttuale(ByVal Indice As Integer) As String
        Dim Comando As New OleDbCommand("Select Tipologia FROM TabellaTipologieDiarioPresenze where Indice = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Indice)
        Return Testo(Comando.ExecuteScalar())
    End Function

    Function TipologiaUtilizzata(ByVal Nome As String) As Boolean
        Dim Comando As New OleDbCommand("Select count(*) FROM TabellaDiarioPresenze where Tipologia = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Nome)
        ' Only the number of diary rows using the name matters here, not which ones.
        Return Val(Testo(Comando.ExecuteScalar())) > 0
    End Function

    Private Sub Salva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Salva.Click
        ' With no row selected the field is empty, Val gives 0, and Salva inserts instead of
        ' updating.
        Dim Indice As Integer = CInt(Val(IndiceTipologia.Text))
        If Trim(Tipologia.Text) = "" Then
            MsgBox("Attenzione valorizzare la tipologia!", MsgBoxStyle.Critical)
            Tipologia.Focus()
            Exit Sub
        End If
        ' The duplicate check ignores case and leaves out the row being edited, so "ferie" is
        ' refused when "Ferie" exists elsewhere, while saving a row under its own unchanged name
        ' passes.
        Dim Doppione As New OleDbCommand("Select count(*) FROM TabellaTipologieDiarioPresenze where Ucase(Tipologia) = ? and Indice <> ?", ConnessioneDB)
        Doppione.Parameters.AddWithValue("?", UCase(Trim(Tipologia.Text)))
        Doppione.Parameters.AddWithValue("?", Indice)
        If Val(Testo(Doppione.ExecuteScalar())) > 0 Then
            MsgBox("Attenzione la tipologia «" & Tipologia.Text & "» è già presente!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Comando.Connection = ConnessioneDB
        If Indice = 0 Then
            Comando.CommandText = "INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva) VALUES (?, ?, ?)"
            Comando.Parameters.AddWithValue("?", CInt(Val(Ordinamento.Text)))
            Comando.Parameters.AddWithValue("?", Trim(Tipologia.Text))
            ' Boolean.GetHashCode gives 1 for True and 0 for False, which matches the numeric
            ' Attiva that Griglia_CellClick reads.
            Comando.Parameters.AddWithValue("?", Attiva.Checked.GetHashCode)
            Comando.ExecuteNonQuery()
        Else
            ' The old name must be read before the UPDATE, because afterwards the table holds the
            ' new name and the diary rows could no longer be matched.
            Dim VecchioNome As String = NomeAttuale(Indice)
            ' Only a rename of "Ordinario" is refused; its order and active flag can still be
            ' changed.
            If VecchioNome = "Ordinario" And Trim(Tipologia.Text) <> "Ordinario" Then
                MsgBox("Attenzione la tipologia «Ordinario» non può essere rinominata!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Comando.CommandText = "UPDATE TabellaTipologieDiarioPresenze SET Ordinamento = ?, Tipologia = ?, Attiva = ? WHERE Indice = ?"
            Comando.Parameters.AddWithValue("?", CInt(Val(Ordinamento.Text)))
            Comando.Parameters.AddWithValue("?", Trim(Tipologia.Text))
            Comando.Parameters.AddWithValue("?", Attiva.Checked.GetHashCode)
            Comando.Parameters.AddWithValue("?", Indice)
            Comando.ExecuteNonQuery()
            ' The diary joins on the name: the rows of the old name follow the rename.
            If VecchioNome <> Trim(Tipologia.Text) Then
                Dim Rinomina As New OleDbCommand("UPDATE TabellaDiarioPresenze SET Tipologia = ? WHERE Tipologia = ?", ConnessioneDB)
                Rinomina.Parameters.AddWithValue("?", Trim(Tipologia.Text))
                Rinomina.Parameters.AddWithValue("?", VecchioNome)
                Rinomina.ExecuteNonQuery()
            End If
        End If
        ' The grid is refreshed before PulisciCampi, so the next proposed order already counts the
        ' row just saved.
        AggiornaGriglia()
        PulisciCampi()
    End Sub

    Private Sub Nuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuovo.Click
        PulisciCampi()
        Tipologia.Focus()
    End Sub

    Private Sub Cancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancella.Click
        Dim Indice As Integer = CInt(Val(IndiceTipologia.Text))
        If Indice = 0 Then
            MsgBox("Attenzione selezionare la tipologia da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim Nome As String = NomeAttuale(Indice)
        ' "Ordinario" is refused even when no diary row uses it, so it gets the same "in use"
        ' message.
        If Nome = "Ordinario" Or TipologiaUtilizzata(Nome) Then
            MsgBox("Attenzione la tipologia «" & Nome & "» è utilizzata, impossibile cancellarla!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The confirmation comes only after the checks have passed, so the user is never asked
        ' about a deletion that would be refused.
        If MsgBox("Attenzione cancellare la tipologia selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Comando As New OleDbCommand("DELETE FROM TabellaTipologieDiarioPresenze WHERE Indice = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Indice)
        Comando.ExecuteNonQuery()
        AggiornaGriglia()
        PulisciCampi()
    End Sub

End Class
