''' <summary>
''' Subreport of StampaCommessa: the due dates (settled) linked to the job order shown in F_Commessa.
''' </summary>
Public Class SRCommesseScadenzeSaldate
    Inherits SRCommesseScadenze

    Public Sub New()
        MyBase.New(True)
    End Sub

End Class
