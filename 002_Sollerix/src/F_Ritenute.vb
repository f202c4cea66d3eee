''' <summary>
''' Withholding taxes of the documents (TabellaDocumenti.TotaleRitenuta, RitenutaPagata).
''' The list, totals, "Pagata" switch and print are those of F_ImportiDocumentiDaPagare; the print
''' (StampaRitenuteDAcconto) reads Dal, Al, Anagrafica and the six totals here.
''' </summary>
Public Class F_Ritenute
    Inherits F_ImportiDocumentiDaPagare

    Public Sub New()
        MyBase.New()
        Me.Name = "F_Ritenute"
        Me.Text = "Sollerix    -    Ritenute d'acconto"
    End Sub

    Protected Overrides ReadOnly Property ColonnaImporto As String
        Get
            Return "TotaleRitenuta"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColonnaPagata As String
        Get
            Return "RitenutaPagata"
        End Get
    End Property

    Protected Overrides ReadOnly Property NomeImporto As String
        Get
            Return "Ritenuta"
        End Get
    End Property

    Protected Overrides ReadOnly Property Report As String
        Get
            Return "StampaRitenuteDAcconto"
        End Get
    End Property

End Class
