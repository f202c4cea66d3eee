''' <summary>
''' A small table edited through a grid: on load the grid is read (AggiornaGriglia) and the fields
''' cleared (PulisciCampi). F_ContiPrimaNota and F_TipologieDiarioPresenze inherit it.
''' </summary>
Public MustInherit Class F_TabellaGriglia

    Public MustOverride Sub AggiornaGriglia()

    Public MustOverride Sub PulisciCampi()

    Private Sub F_TabellaGriglia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        AggiornaGriglia()
        PulisciCampi()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Protected Function Testo(ByVal Valore As Object) As String
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
