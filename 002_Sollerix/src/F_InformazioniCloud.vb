' Form that applies the shared icon and raises itself above centre on load, and whose link
' handlers open web pages through the path returned by ChromeInstallato when non-empty, otherwise
' through the default handler.
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.FunzioniGenerali

Public Class F_InformazioniCloud
    
    Private Sub F_InformazioniCloud_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Icona form documenti.
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        '...allineamento form al centro dello schermo...
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height / 2) - (Me.Height / 2) - 50)
    End Sub

    Private Sub InfoCloudCode_Click(sender As Object, e As EventArgs) Handles InfoCloudCode.Click
        ' A failing Process.Start is skipped silently instead of raising.
        On Error Resume Next
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.gestionalecloud.example/it/cloud")
        Else
            Process.Start("https://www.gestionalecloud.example/it/cloud")
        End If
        On Error GoTo 0
    End Sub

    Private Sub OttieniCloudCode_Click(sender As Object, e As EventArgs) Handles OttieniCloudCode.Click
        On Error Resume Next
        ' A blank code or a set test flag leads to the request page; otherwise the trimmed code is
        ' escaped so spaces or slashes stay inside one path segment.
        If Trim(F_SelezioneDatabase.CloudCode.Text) <> "" And g_DatabaseInCloudTEST = False Then
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), "https://www.gestionalecloud.example/acquisto/index/attivazione/" & Uri.EscapeDataString(Trim(F_SelezioneDatabase.CloudCode.Text)) & "/cod/SollerixCloud")
            Else
                Process.Start("https://www.gestionalecloud.example/acquisto/index/attivazione/" & Uri.EscapeDataString(Trim(F_SelezioneDatabase.CloudCode.Text)) & "/cod/SollerixCloud")
            End If
        Else
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), "https://www.gestionalecloud.example/it/richiestacloud")
            Else
                Process.Start("https://www.gestionalecloud.example/it/richiestacloud")
            End If
        End If

        ' Runs even when the launch failed, because errors are being resumed.
        Me.Close()
        On Error GoTo 0
    End Sub

End Class
