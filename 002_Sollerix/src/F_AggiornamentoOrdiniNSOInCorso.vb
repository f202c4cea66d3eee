''' <summary>
''' Polls on a timer until FileFree accepts the NSO database path, then reopens F_OrdiniNSO and
''' closes itself.
''' </summary>
Public Class F_AggiornamentoOrdiniNSOInCorso

    Private Sub F_AggiornamentoOrdiniNSOInCorso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ICONA
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "NSO ..."

        'chiudo form F_OrdiniNSO se è aperta
        On Error Resume Next
        F_OrdiniNSO.Close()
        On Error GoTo 0

        Me.TimerAggiornamentoNSO.Enabled = True
        Me.TimerAggiornamentoNSO.Start()
    End Sub


    Private Sub TimerAggiornamentoNSO_Tick(sender As Object, e As EventArgs) Handles TimerAggiornamentoNSO.Tick
        ' On False the tick returns, and the timer repeats the check on its next tick.
        If FileFree(g_PercorsoDBNSOSollerix) = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        F_OrdiniNSO.Show()
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub
End Class
