''' <summary>
''' Shows the explanation that the caller has put in g_TestoInformazioni.
''' </summary>
Public Class F_Informazioni

    ' The default instance is reused, so the text is read on every showing.
    Private Sub F_Informazioni_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Testo.Text = Replace(Replace(g_TestoInformazioni, vbCrLf, vbLf), vbLf, vbCrLf)
        Testo.SelectionLength = 0
        Chiudi.Focus()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
