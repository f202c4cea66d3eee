' Calls PosizionaTotali from the Resize handler each time the form's size changes.
Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form

    Private Sub F_StatisticheNEW_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        PosizionaTotali()

    End Sub


End Class
