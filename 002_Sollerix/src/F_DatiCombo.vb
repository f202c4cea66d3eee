''' <summary>
''' Editor of the list of values that one combo offers. The caller sets g_RiferimentoCombo (the
''' key of the list in TabellaDatiCombo) and LabelTitolo, then calls ShowDialog; the list is saved
''' when the form closes, and the caller reloads its combo.
''' </summary>
Public Class F_DatiCombo

    ''' <summary>
    ''' The list is read as soon as the form loads, using the g_RiferimentoCombo the caller set
    ''' beforehand.
    ''' </summary>
    Private Sub F_DatiCombo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        CaricaValori()
    End Sub

    Sub CaricaValori()
        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader

        ' The grid is emptied first, so a reload does not duplicate rows.
        Griglia.Rows.Clear()
        Comando.CommandText = "Select Descrizione From TabellaDatiCombo Where RiferimentoCombo = ? ORDER BY NumeroRiga"
        Comando.Parameters.AddWithValue("@RiferimentoCombo", g_RiferimentoCombo)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        Do While Lettore.Read()
            ' NULL and empty descriptions are skipped. They never reach the grid, so the next save
            ' drops them.
            If Not IsDBNull(Lettore("Descrizione")) AndAlso CStr(Lettore("Descrizione")) <> "" Then
                Griglia.Rows.Add(CStr(Lettore("Descrizione")))
            End If
        Loop
        Lettore.Close()
        Comando.Dispose()
        ' The flag is reset after filling, so change events raised while loading do not count as
        ' edits.
        Modificato = False
    End Sub

    ''' <summary>
    ''' Rewrites the whole list: the rows of the grid, in their order, without empty ones.
    ''' </summary>
    Sub SalvaValori()
        Dim Comando As New OleDb.OleDbCommand
        Dim NumeroRiga As Integer = 0

        ' EndEdit commits a cell still being typed in, so its text is included.
        Griglia.EndEdit()
        Comando.Connection = ConnessioneDB
        ' The whole list is deleted and rewritten. NumeroRiga restarts from 1 in grid order, and
        ' CaricaValori sorts on it.
        Comando.CommandText = "DELETE FROM TabellaDatiCombo Where RiferimentoCombo = ?"
        Comando.Parameters.AddWithValue("@RiferimentoCombo", g_RiferimentoCombo)
        Comando.ExecuteNonQuery()

        For Each Riga As DataGridViewRow In Griglia.Rows
            If Riga.IsNewRow Then Continue For
            ' Blank rows are skipped before NumeroRiga is raised, so the stored numbers stay
            ' consecutive.
            Dim Valore As String = Trim(CStr(Riga.Cells(0).FormattedValue))
            If Valore = "" Then Continue For
            NumeroRiga += 1
            ' The command is reused, so the previous parameters must go before the three
            ' positional ones are added.
            Comando.Parameters.Clear()
            Comando.CommandText = "INSERT INTO TabellaDatiCombo (NumeroRiga, RiferimentoCombo, Descrizione) VALUES (?, ?, ?)"
            Comando.Parameters.AddWithValue("@NumeroRiga", NumeroRiga)
            Comando.Parameters.AddWithValue("@RiferimentoCombo", g_RiferimentoCombo)
            Comando.Parameters.AddWithValue("@Descrizione", Valore)
            Comando.ExecuteNonQuery()
        Next
        Comando.Dispose()
        Modificato = False
    End Sub

    ''' <summary>
    ''' The flag is set by any cell edit or row removal and cleared by load and save. FormClosing
    ''' asks to save only when it is set.
    ''' </summary>
    Dim Modificato As Boolean

    Private Sub Griglia_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellValueChanged
        Modificato = True
    End Sub

    Private Sub Griglia_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles Griglia.RowsRemoved
        Modificato = True
    End Sub

    Private Sub Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salva.Click
        ' SalvaValori clears Modificato, so the close that follows does not ask again.
        SalvaValori()
        Me.Close()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    Private Sub F_DatiCombo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Committing a pending edit here raises CellValueChanged, so that edit counts before the
        ' flag is checked.
        Griglia.EndEdit()
        If Modificato = True Then
            ' Answering No discards the changes, and the form closes either way.
            If MsgBox("Salvare le modifiche all'elenco?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then SalvaValori()
        End If
    End Sub

End Class
