''' <summary>
''' The exit form of F_SchedaAssistenza: the ticket on screen as StampaSchedaRiparazione prints it, without lines, with the customer's signature for collection.
''' </summary>
Public Class StampaModuloUscita
    Inherits StampaSchedaRiparazione

    Public Sub New()
        MyBase.New()
        Titolo = "Modulo di uscita"
        StampaRighe = False
        StampaEffettuato = True
        TestoFirma = "Firma per ritiro"
    End Sub

End Class
