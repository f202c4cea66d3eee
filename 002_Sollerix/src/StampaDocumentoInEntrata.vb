''' <summary>
''' A document received from a supplier (F_Documenti with DaTerzi ticked): the layout of
''' StampaDocumento with the supplier as the other party.
''' </summary>
Public Class StampaDocumentoInEntrata
    Inherits StampaDocumento

    Public Sub New()
        MyBase.New()
        DocumentoInEntrata = True
    End Sub

End Class
