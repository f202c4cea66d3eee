''' <summary>
''' Input box shared by many forms: the caller sets Titolo, ValoreProposto and AbilitaPasswordChar,
''' then calls ShowDialog. The typed value comes back in g_PasswordValore ("" when cancelled).
''' </summary>
Public Class F_Password

    ' The default instance is reused without Dispose, so each showing starts from the caller's
    ' settings and from an empty result.
    Private Sub F_Password_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        g_PasswordValore = ""
        AbilitaPasswordChar_CheckedChanged(sender, e)
        ValoreProposto.Focus()
        ValoreProposto.SelectAll()
    End Sub

    Private Sub AbilitaPasswordChar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AbilitaPasswordChar.CheckedChanged
        If AbilitaPasswordChar.Checked = True Then
            ValoreProposto.PasswordChar = "*"c
        Else
            ValoreProposto.PasswordChar = Nothing
        End If
    End Sub

    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        g_PasswordValore = ValoreProposto.Text
        Me.Close()
    End Sub

    Private Sub Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annulla.Click
        g_PasswordValore = ""
        Me.Close()
    End Sub

End Class
