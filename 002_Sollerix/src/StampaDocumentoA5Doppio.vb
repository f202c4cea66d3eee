''' <summary>
''' A sales document in A5 printed twice ("A5 - Semplificato doppio" in F_Documenti): the pages of
''' the A5 document followed by the pages of a second copy.
''' </summary>
Public Class StampaDocumentoA5Doppio
    Inherits StampaDocumentoA5Singolo

    Private Sub StampaDocumentoA5Doppio_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        Dim Copia As New StampaDocumentoA5Singolo
        Copia.Run()
        Dim f As Integer
        For f = 0 To Copia.Document.Pages.Count - 1
            Me.Document.Pages.Add(Copia.Document.Pages(f))
        Next
    End Sub

End Class
