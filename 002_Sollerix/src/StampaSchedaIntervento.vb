''' <summary>
''' The intervention sheet of F_SchedaAssistenza: the ticket on screen as StampaSchedaRiparazione prints it, with the lines and the customer's signature.
''' </summary>
Public Class StampaSchedaIntervento
    Inherits StampaSchedaRiparazione

    Public Sub New()
        MyBase.New()
        Titolo = "Scheda intervento"
        StampaRighe = True
        StampaEffettuato = True
        TestoFirma = "Firma del cliente"
    End Sub

End Class
