''' <summary>
''' Subreport of StampaCommessa: the due dates linked to the job order shown in F_Commessa, either the
''' settled ones (SRCommesseScadenzeSaldate) or those not yet settled (SRCommesseScadenzeDaSaldare).
''' </summary>
Public Class SRCommesseScadenze
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private DataScadenza As DataDynamics.ActiveReports.TextBox
    Private Dare As DataDynamics.ActiveReports.TextBox
    Private Avere As DataDynamics.ActiveReports.TextBox
    Private ResiduoDaPagare As DataDynamics.ActiveReports.TextBox
    Dim reader As OleDb.OleDbDataReader
    ''' <summary>
    ''' Set once by the constructor: SRCommesseScadenzeSaldate passes True and
    ''' SRCommesseScadenzeDaSaldare passes False. ReportStart reads it to build the filter.
    ''' </summary>
    Dim Saldate As Boolean

    Public Sub New(ByVal Saldate As Boolean)
        MyBase.New()
        ' Assigned before InitializeComponent and well before ReportStart, which is the only place
        ' it is read.
        Me.Saldate = Saldate
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.2!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!

        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelData", "Scadenza", 0, 0, 0.8!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelAnagrafica", "Anagrafica", 0.8!, 0, 2.0!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelDescrizione", "Descrizione", 2.8!, 0, 1.6!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelDare", "Dare", 4.4!, 0, 0.85!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelAvere", "Avere", 5.25!, 0, 0.85!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelResiduo", "Residuo", 6.1!, 0, 0.9!, "font-size: 8pt; font-weight: bold; text-align: right"))

        Me.DataScadenza = CampoStampa("DataScadenza", "Data", 0, 0, 0.8!)
        Me.Detail1.Controls.Add(Me.DataScadenza)
        Me.Detail1.Controls.Add(CampoStampa("Anagrafica", "Anagrafica", 0.8!, 0, 2.0!))
        Me.Detail1.Controls.Add(CampoStampa("Descrizione", "Descrizione255", 2.8!, 0, 1.6!))
        Me.Dare = CampoStampa("Dare", "Dare", 4.4!, 0, 0.85!, "font-size: 8pt; text-align: right")
        Me.Avere = CampoStampa("Avere", "Avere", 5.25!, 0, 0.85!, "font-size: 8pt; text-align: right")
        Me.ResiduoDaPagare = CampoStampa("ResiduoDaPagare", "ResiduoDaPagare", 6.1!, 0, 0.9!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Dare, Me.Avere, Me.ResiduoDaPagare})

        Me.MasterReport = False
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub

    Private Sub SRCommesseScadenze_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Only the fixed condition is spliced into the SQL, and the job order goes in as a
        ' parameter. False keeps rows whose Saldata differs from 1, but in SQL a NULL Saldata
        ' matches neither branch.
        reader = LettoreStampa("Select * from TabellaScadenze where IndiceCommessa = ? and " & If(Saldate, "Saldata = 1", "Saldata <> 1") & " ORDER BY Data, Indice", ConnessioneDB, CInt(Val(F_Commessa.IndiceCommessa.Text)))
        Me.DataSource = reader
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        If IsDate(DataScadenza.Text) Then DataScadenza.Text = FormatDateTime(DataScadenza.Text, DateFormat.ShortDate)
        ' Amounts of zero print blank, so each row shows only its own side.
        For Each Importo As DataDynamics.ActiveReports.TextBox In New DataDynamics.ActiveReports.TextBox() {Dare, Avere, ResiduoDaPagare}
            ' Example: Dare 0, Avere 150 and ResiduoDaPagare 150 print as blank, 150.00 € and
            ' 150.00 € with two decimals.
            If ConvertiInNumero(Importo.Text) = 0 Then Importo.Text = "" Else Importo.Text = FormatNumber(ConvertiInNumero(Importo.Text), g_DecimaliValuta) & " €"
        Next
    End Sub

    Private Sub SRCommesseScadenze_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
