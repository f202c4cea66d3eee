''' <summary>
''' Notice shown by F_SelezioneDatabase (from its BackgroundWorker1) while it tests the connection
''' to a SQL Server; F_SelezioneDatabase closes it when the test ends.
''' </summary>
Public Class F_TestConnessioneSQL
    Inherits F_Attesa

    Public Sub New()
        MyBase.New()
        Me.Name = "F_TestConnessioneSQL"
        Me.Messaggio.Text = "Test di connessione al server in corso, attendere..."
    End Sub

    Private Sub F_TestConnessioneSQL_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub

End Class
