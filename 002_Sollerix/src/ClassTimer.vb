''' <summary>
''' A balloon shown over a form at the given point for a number of milliseconds, with a title.
''' </summary>
Public Class ClassTimer
    Private ReadOnly Suggerimento As New ToolTip

    Public Sub New(ByVal Titolo As String, ByVal Testo As String, ByVal Modulo As Form, ByVal X As Integer, ByVal Y As Integer, ByVal Durata As Integer)
        Suggerimento.IsBalloon = True
        Suggerimento.ToolTipTitle = Titolo
        Suggerimento.Show(Testo, Modulo, X, Y, Durata)
    End Sub
End Class
