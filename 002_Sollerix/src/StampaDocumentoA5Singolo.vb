''' <summary>
''' A sales document on one A5 sheet ("A5 - Semplificato" in F_Documenti): the layout of
''' StampaDocumento scaled to the A5 width.
''' </summary>
Public Class StampaDocumentoA5Singolo
    Inherits StampaDocumento

    Public Sub New()
        MyBase.New()
        ImpostaFormatoA5()
    End Sub

End Class
