''' <summary>
''' Modal notice shown from a BackgroundWorker while a form talks to the archive on the web server.
''' The form that did the work raises g_ChiudiFormComunicazioneDatabaseWeb, and this closes.
''' </summary>
Public Class F_ComunicazioneDataBaseWeb
    Inherits F_Attesa

    Public Sub New()
        MyBase.New()
        Me.Name = "F_ComunicazioneDataBaseWeb"
        Me.Messaggio.Text = "Comunicazione con il database web in corso, attendere..."
    End Sub

    Private Sub F_ComunicazioneDataBaseWeb_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then TimerControllo.Start()
    End Sub

    Private Sub TimerControllo_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerControllo.Tick
        If g_ChiudiFormComunicazioneDatabaseWeb = True Then
            TimerControllo.Stop()
            g_ChiudiFormComunicazioneDatabaseWeb = False
            Me.Close()
        End If
    End Sub

End Class
