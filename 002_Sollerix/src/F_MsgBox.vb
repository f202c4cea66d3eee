''' <summary>
''' Shows a small message window with the application's icon and title. It closes when its timer
''' ticks or when the user clicks the group box or the message label.
''' </summary>
Public Class F_MsgBox

    Private Sub F_MsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then ' SE CI SONO DELLE ICONA DELLE FORM
            Me.Icon = g_IconaForm               ' AGGIUNGE L'ICONA A QUESTA FORM
        End If
        Me.Text = "Sollerix"
    End Sub

    Private Sub GroupBox1_Click(sender As Object, e As EventArgs) Handles GroupBox1.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub LMessaggio_Click(sender As Object, e As EventArgs) Handles LMessaggio.Click
        Me.Close()
    End Sub
End Class
