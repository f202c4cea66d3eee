''' <summary>
''' Subreport of StampaCommessa: the due dates (not yet settled) linked to the job order shown in F_Commessa.
''' </summary>
Public Class SRCommesseScadenzeDaSaldare
    Inherits SRCommesseScadenze

    Public Sub New()
        MyBase.New(False)
    End Sub

End Class
