''' <summary>
''' The list of documents of F_ElencoDocumenti, from the rows its PreparaStampa wrote to TabellaStampa
''' (local print archive): Descrizione1 document, Descrizione2 customer, Descrizione3 reference,
''' Descrizione4..6 taxable, VAT and amount due. Landscape A4, like the grid it prints.
''' </summary>
Public Class StampaElencoDocumenti
    Inherits StampaColonneTabellaStampa

    Public Sub New()
        MyBase.New("Elenco documenti", New String() {"Documento", "Anagrafica", "Riferimento", "Imponibile", "Iva", "Dovuto"}, _
            New Single() {2.6!, 2.3!, 1.9!, 1.0!, 0.9!, 1.0!}, 3, True)
    End Sub

End Class
