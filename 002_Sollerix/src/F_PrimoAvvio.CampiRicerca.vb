' Fills the Campo4 drop-down with the distinct values found in the articles table, and refreshes
' the under-stock grid whenever a search field changes. Each refresh follows the same steps: set
' AggiornareContenutiGroupBoxInfoAvvio, empty GrigliaSottoScorta, then call
' InserisciArticoliSottoScorta. The menu handlers open other forms. Two of them first close
' F_Documenti if it is showing.
Imports System.Data.OleDb

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the Campo4 item list from ConnessioneDB. Any runtime error jumps straight to
    ''' FineCaricamento, so a failed query leaves the list empty but keeps the user's text.
    ''' </summary>
    Sub CaricaCampo4()
        On Error GoTo FineCaricamento

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim CampoTemp As String

        ' The typed text is saved and written back so that clearing the items does not wipe the
        ' filter value the user entered.
        CampoTemp = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = CampoTemp
        ' GROUP BY with ORDER BY returns each non-empty value once, sorted. For example, rows "B",
        ' "A", "B", "" give the items "A", "B". The statement is also kept in the shared g_Comando
        ' field.
        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        If Lettore.HasRows Then
            Do Until Not Lettore.Read
                Campo4.Items.Add(Lettore("Campo4"))
            Loop
        End If
' Reached both after a normal read and after an error. Closing the reader here frees the
' connection, because an open OleDb reader blocks further commands on it.
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Backspace or Delete clears the whole field and reruns the search. Every other key is flagged
    ''' as handled instead. Campo2, Campo3 and Campo4 use the same pattern.
    ''' </summary>
    Private Sub Campo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1.Text = ""
            AggiornareContenutiGroupBoxInfoAvvio = True
            ' Setting RowCount to zero empties the grid, so the refill starts from no rows instead
            ' of adding to the old ones.
            GrigliaSottoScorta.RowCount = 0
            InserisciArticoliSottoScorta()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2.Text = ""
            AggiornareContenutiGroupBoxInfoAvvio = True
            GrigliaSottoScorta.RowCount = 0
            InserisciArticoliSottoScorta()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3.Text = ""
            AggiornareContenutiGroupBoxInfoAvvio = True
            GrigliaSottoScorta.RowCount = 0
            InserisciArticoliSottoScorta()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub Campo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4.Text = ""
            AggiornareContenutiGroupBoxInfoAvvio = True
            GrigliaSottoScorta.RowCount = 0
            InserisciArticoliSottoScorta()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Choosing an item from the list triggers the same reset-and-refill as clearing the field.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        AggiornareContenutiGroupBoxInfoAvvio = True
        GrigliaSottoScorta.RowCount = 0
        InserisciArticoliSottoScorta()
    End Sub

    Private Sub Campo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        AggiornareContenutiGroupBoxInfoAvvio = True
        GrigliaSottoScorta.RowCount = 0
        InserisciArticoliSottoScorta()
    End Sub

    Private Sub Campo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        AggiornareContenutiGroupBoxInfoAvvio = True
        GrigliaSottoScorta.RowCount = 0
        InserisciArticoliSottoScorta()
    End Sub

    Private Sub Campo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        AggiornareContenutiGroupBoxInfoAvvio = True
        GrigliaSottoScorta.RowCount = 0
        InserisciArticoliSottoScorta()
    End Sub

    ''' <summary>
    ''' The search reruns after every key release except Tab, so moving focus with Tab does not
    ''' cause a reload.
    ''' </summary>
    Private Sub Codice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Codice.KeyUp
        If Not e.KeyCode = Keys.Tab Then
            AggiornareContenutiGroupBoxInfoAvvio = True
            GrigliaSottoScorta.RowCount = 0
            InserisciArticoliSottoScorta()
        End If
    End Sub

    Private Sub Descrizione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Descrizione.KeyUp
        If Not e.KeyCode = Keys.Tab Then
            AggiornareContenutiGroupBoxInfoAvvio = True
            GrigliaSottoScorta.RowCount = 0
            InserisciArticoliSottoScorta()
        End If
    End Sub


    ''' <summary>
    ''' With Resume Next, a failure at any step is ignored and the remaining steps still run.
    ''' F_Documenti is closed first if it is visible. Setting WindowState to Normal restores the
    ''' target form if it was minimised.
    ''' </summary>
    Private Sub CreazioneMultiplaDocumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreazioneMultiplaDocumenti.Click

        On Error Resume Next
        If F_Documenti.Visible = True Then

            F_Documenti.Close()

        End If
        F_CreazioneMultiplaDocumenti.Show()
        F_CreazioneMultiplaDocumenti.WindowState = FormWindowState.Normal
        F_CreazioneMultiplaDocumenti.RagioneSociale.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same sequence as the handler above, but it opens F_InvioMultiploFatture and focuses its
    ''' RagioneSociale field.
    ''' </summary>
    Private Sub InvioMultiploFattureXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvioMultiploFattureXML.Click
        On Error Resume Next
        If F_Documenti.Visible = True Then
            F_Documenti.Close()
        End If

        F_InvioMultiploFatture.Show()
        F_InvioMultiploFatture.WindowState = FormWindowState.Normal

        F_InvioMultiploFatture.RagioneSociale.Focus()

        On Error GoTo 0
    End Sub

    Private Sub DuplicazioneDocumentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicazioneDocumentiToolStripMenuItem.Click
        F_DraneBexDuplicazioneDocumenti.Show()
    End Sub

    ''' <summary>
    ''' The wait cursor stays up only while the form is shown and its window state is restored to
    ''' Normal.
    ''' </summary>
    Private Sub LucidatriceLPL80108ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LucidatriceLPL80108ToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        F_LorvoTiaLPL80107.Show()
        F_LorvoTiaLPL80107.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
    End Sub

    Private Sub LucidatriceLPL80108StoricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LucidatriceLPL80108StoricoToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        F_LorvoTiaLPL80107_Storico.Show()
        F_LorvoTiaLPL80107_Storico.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
    End Sub

End Class
