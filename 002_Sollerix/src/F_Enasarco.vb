''' <summary>
''' Enasarco pension contributions of the documents (TabellaDocumenti.TotaleEnasarco, EnasarcoPagato).
''' The list, totals, "Pagata" switch and print are those of F_ImportiDocumentiDaPagare; the print
''' (StampaEnasarco) reads Dal, Al, Anagrafica and the six totals here.
''' </summary>
Public Class F_Enasarco
    Inherits F_ImportiDocumentiDaPagare

    Public Sub New()
        MyBase.New()
        Me.Name = "F_Enasarco"
        Me.Text = "Sollerix    -    Enasarco"
    End Sub

    Protected Overrides ReadOnly Property ColonnaImporto As String
        Get
            Return "TotaleEnasarco"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColonnaPagata As String
        Get
            Return "EnasarcoPagato"
        End Get
    End Property

    Protected Overrides ReadOnly Property NomeImporto As String
        Get
            Return "Enasarco"
        End Get
    End Property

    Protected Overrides ReadOnly Property Report As String
        Get
            Return "StampaEnasarco"
        End Get
    End Property

End Class
