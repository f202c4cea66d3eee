Partial Public Class F_MovimentiMagazzino
    Inherits System.Windows.Forms.Form

    Private Sub Campo2_TextChanged(sender As Object, e As EventArgs)
        ' The label acts as a placeholder over the field, shown only while it is empty and not
        ' focused, so it never covers text being typed.
        If Campo2.Text = "" And Not Campo2.Focused Then LabelCampo2.Visible = True Else LabelCampo2.Visible = False
        ' Any filter edit allows a refresh and blocks the stock check until the grid matches the
        ' filters again.
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

    ''' <summary>
    ''' The label covers the field, so a click on it must hide it and move focus to the field.
    ''' </summary>
    Private Sub LabelCampo3_Click(sender As Object, e As EventArgs)
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub

    Private Sub Campo3_GotFocus(sender As Object, e As EventArgs)
        LabelCampo3.Visible = False
        ' Existing text is selected so that typing replaces the old filter.
        If Campo3.Text <> "" Then Campo3.SelectAll()
    End Sub

    Private Sub Campo3_LostFocus(sender As Object, e As EventArgs)
        If Campo3.Text = "" Then LabelCampo3.Visible = True Else LabelCampo3.Visible = False
    End Sub

    Private Sub Campo3_TextChanged(sender As Object, e As EventArgs)
        If Campo3.Text = "" And Not Campo3.Focused Then LabelCampo3.Visible = True Else LabelCampo3.Visible = False
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

    Private Sub LabelCampo4_Click(sender As Object, e As EventArgs)
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub

    Private Sub Campo4_GotFocus(sender As Object, e As EventArgs)
        LabelCampo4.Visible = False
        If Campo4.Text <> "" Then Campo4.SelectAll()
    End Sub

    Private Sub Campo4_LostFocus(sender As Object, e As EventArgs)
        If Campo4.Text = "" Then LabelCampo4.Visible = True Else LabelCampo4.Visible = False
    End Sub

    Private Sub Campo4_TextChanged(sender As Object, e As EventArgs)
        If Campo4.Text = "" And Not Campo4.Focused Then LabelCampo4.Visible = True Else LabelCampo4.Visible = False
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub


    ''' <summary>
    ''' Toggling lot data changes what the grid shows, so it follows the same refresh rule as the
    ''' filters.
    ''' </summary>
    Private Sub VisualizzaDatiLotto_MouseUp(sender As Object, e As MouseEventArgs)
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub


    Private Sub VerticaleToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' This check comes before the connection opens, so an empty grid opens no connection.
        If Griglia.RowCount = 0 Then
            MsgBox("Nessun dato da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Disposes any preview still open; the error from there being none is ignored.
        On Error Resume Next 'Chiude la form se già aperta
        F_AnteprimaDiStampa.Dispose()
        On Error GoTo -1

        ConnessioneDBLSollerix.Open()

        ' The report name is set before PreparaStampa and the preview run.
        g_ReportStampa = "StampaMovimentiMagazzino"

        Me.Cursor = Cursors.WaitCursor
        PreparaStampa()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default

        ConnessioneDBLSollerix.Close()
    End Sub

    Private Sub OrizzontaleToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Griglia.RowCount = 0 Then
            MsgBox("Nessun dato da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        On Error Resume Next 'Chiude la form se già aperta
        F_AnteprimaDiStampa.Dispose()
        On Error GoTo -1

        ConnessioneDBLSollerix.Open()

        g_ReportStampa = "StampaMovimentiMagazzinoO"

        Me.Cursor = Cursors.WaitCursor
        PreparaStampaOrizzontale()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default

        ConnessioneDBLSollerix.Close()
    End Sub

    Private Sub Doc_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Both lists must hold their items in the same order, because they are matched by index.
        CodiceDocumento.SelectedIndex = Doc.SelectedIndex
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

End Class
