''' <summary>
''' Notice shown by the main window's BackgroundWorkerCaricaDati after the configuration saved the
''' company images, while they are loaded again: it stays up for a moment, then closes itself.
''' </summary>
Public Class F_CaricaDati
    Inherits F_Attesa

    Public Sub New()
        MyBase.New()
        Me.Name = "F_CaricaDati"
        Me.Messaggio.Text = "Caricamento dati in corso, attendere..."
    End Sub

    Private Sub F_CaricaDati_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
        ' Shown on the main window's thread, through BeginInvoke: the pause holds that thread.
        System.Threading.Thread.Sleep(1500)
        Me.Close()
    End Sub

End Class
