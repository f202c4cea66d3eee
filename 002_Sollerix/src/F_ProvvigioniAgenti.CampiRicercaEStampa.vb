' Shows a placeholder label over the CodiceFiscale, Comune and Provincia text boxes whenever a box
' is empty and not focused, and hides it otherwise. Clicking a Comune or Provincia label hides it
' and moves focus into its box, whose GotFocus handler hides the label again and selects any
' existing text. The two print menu items share one flow: they refuse an empty grid, set
' TipoStampa and g_ReportStampa, then open F_AnteprimaDiStampa. The two commands differ only in
' the TipoStampa value.
Partial Public Class F_ProvvigioniAgenti
    Inherits System.Windows.Forms.Form

    Private Sub CodiceFiscale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscale.LostFocus
        If CodiceFiscale.Text = "" Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    Private Sub CodiceFiscale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscale.TextChanged
        ' The Focused test keeps the label hidden while the user is deleting text inside the box,
        ' so it reappears only when the text becomes empty while focus is elsewhere, or later
        ' through LostFocus.
        If CodiceFiscale.Text = "" And CodiceFiscale.Focused = False Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hiding the label here is repeated by Comune_GotFocus, but doing it first removes the label
    ''' even if Focus does not succeed.
    ''' </summary>
    Private Sub LabelComune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelComune.Click
        LabelComune.Visible = False
        Comune.Focus()
    End Sub

    Private Sub Comune_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comune.GotFocus
        LabelComune.Visible = False
        ' Selecting the whole value on entry means the first keystroke replaces it; an empty box
        ' is left alone since there is nothing to select.
        If Comune.Text <> "" Then
            Comune.SelectAll()
        End If
    End Sub

    Private Sub Comune_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comune.LostFocus
        If Comune.Text = "" Then
            LabelComune.Visible = True
        Else
            LabelComune.Visible = False
        End If
    End Sub

    Private Sub Comune_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comune.TextChanged
        If Comune.Text = "" And Comune.Focused = False Then
            LabelComune.Visible = True
        Else
            LabelComune.Visible = False
        End If
    End Sub

    Private Sub LabelProvincia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelProvincia.Click
        LabelProvincia.Visible = False
        Provincia.Focus()
    End Sub

    Private Sub Provincia_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Provincia.GotFocus
        LabelProvincia.Visible = False
        If Provincia.Text <> "" Then
            Provincia.SelectAll()
        End If
    End Sub

    Private Sub Provincia_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Provincia.LostFocus
        If Provincia.Text = "" Then
            LabelProvincia.Visible = True
        Else
            LabelProvincia.Visible = False
        End If
    End Sub

    Private Sub Provincia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Provincia.TextChanged
        If Provincia.Text = "" And Provincia.Focused = False Then
            LabelProvincia.Visible = True
        Else
            LabelProvincia.Visible = False
        End If
    End Sub

    Private Sub StampaElencoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaElencoToolStripMenuItem.Click
        ' With no rows in Griglia the preview is never opened, and TipoStampa and g_ReportStampa
        ' keep whatever values they had before.
        If Griglia.RowCount = 0 Then
            MsgBox("Nessuna provvigione da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Both print commands assign the same g_ReportStampa, so this string is the only thing
        ' that separates the normal listing from the detailed one. It is set before the preview
        ' form is shown.
        TipoStampa = "Normale" 'Provvigioni normale', altrimenti è 'Provvigioni dettagliata'
        g_ReportStampa = "StampaProvvigioniAgenti"

        ' Show is non-modal, so the wait cursor covers only the time taken to display the preview
        ' and is restored as soon as Show returns.
        Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub DettagliataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DettagliataToolStripMenuItem.Click
        If Griglia.RowCount = 0 Then
            MsgBox("Nessuna provvigione da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        TipoStampa = "Dettagliata" 'Provvigioni dettagliata', altrimenti è 'Provvigioni normale'
        g_ReportStampa = "StampaProvvigioniAgenti"

        Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Cursor = Cursors.Default
    End Sub

End Class
