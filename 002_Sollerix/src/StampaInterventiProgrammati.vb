''' <summary>
''' The programmed maintenance visits of F_InterventiProgrammati, from the rows its PreparaStampa
''' wrote to TabellaStampa (local print archive): Descrizione1 customer, Descrizione2 c/o,
''' Descrizione3 description, Descrizione4 year - month.
''' </summary>
Public Class StampaInterventiProgrammati
    Inherits StampaColonneTabellaStampa

    Public Sub New()
        MyBase.New("Interventi programmati", New String() {"Ragione sociale", "c/o", "Descrizione", "Anno - Mese"}, _
            New Single() {2.4!, 1.4!, 2.5!, 0.97!}, 4, False)
    End Sub

End Class
