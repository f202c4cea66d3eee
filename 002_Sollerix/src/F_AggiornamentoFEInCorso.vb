''' <summary>
''' Polls on a timer until FileFree accepts the FE database path, then reopens
''' F_InviaFatturaXML2CSolution and closes itself.
''' </summary>
Public Class F_AggiornamentoFEInCorso

    Private Sub F_AggiornamentoFEInCorso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ICONA
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "FE " + g_ChiChiamaFormInvio + " ..."

        'chiudo form F_InviaFatturaXML2CSolution se è aperta
        On Error Resume Next
        F_InviaFatturaXML2CSolution.Close()
        On Error GoTo 0

        Me.TimerAggiornamentoFE.Enabled = True
        Me.TimerAggiornamentoFE.Start()
    End Sub


    Private Sub TimerAggiornamentoFE_Tick(sender As Object, e As EventArgs) Handles TimerAggiornamentoFE.Tick
        ' On False the tick just exits, and the running timer retries on its next tick.
        If FileFree(g_PercorsoDBFESollerix) = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        F_InviaFatturaXML2CSolution.Show()
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub
End Class
