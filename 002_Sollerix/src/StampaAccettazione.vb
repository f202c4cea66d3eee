''' <summary>
''' The acceptance form of F_SchedaAssistenza: the ticket on screen as StampaSchedaRiparazione prints it, without lines and performed work, with the customer's signature for acceptance.
''' </summary>
Public Class StampaAccettazione
    Inherits StampaSchedaRiparazione

    Public Sub New()
        MyBase.New()
        Titolo = "Accettazione"
        StampaRighe = False
        StampaEffettuato = False
        TestoFirma = "Firma per accettazione"
    End Sub

End Class
