''' <summary>
''' Subreport of StampaCommessa: the documents linked to the job order shown in F_Commessa.
''' </summary>
Public Class SRCommesseDocumenti
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private DataDocumento As DataDynamics.ActiveReports.TextBox
    Private TotaleDocumento As DataDynamics.ActiveReports.TextBox
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.2!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!

        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelData", "Data", 0, 0, 0.8!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelDocumento", "Documento", 0.8!, 0, 2.0!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelNumero", "Numero", 2.8!, 0, 0.7!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelRagioneSociale", "Ragione sociale", 3.5!, 0, 2.5!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelTotale", "Totale", 6.0!, 0, 1.0!, "font-size: 8pt; font-weight: bold; text-align: right"))

        Me.DataDocumento = CampoStampa("DataDocumento", "DataDocumento", 0, 0, 0.8!)
        Me.Detail1.Controls.Add(Me.DataDocumento)
        Me.Detail1.Controls.Add(CampoStampa("TipoDocumento", "TipoDocumento", 0.8!, 0, 2.0!))
        Me.Detail1.Controls.Add(CampoStampa("NumeroDocumento", "NumeroDocumento", 2.8!, 0, 0.7!))
        Me.Detail1.Controls.Add(CampoStampa("RagioneSociale", "RagioneSociale", 3.5!, 0, 2.5!))
        Me.TotaleDocumento = CampoStampa("TotaleDocumento", "TotaleDocumento", 6.0!, 0, 1.0!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.Add(Me.TotaleDocumento)

        Me.MasterReport = False
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub

    Private Sub SRCommesseDocumenti_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Val turns the form's index text into a number, so empty or non-numeric text queries job
        ' order 0. Documents sort by date, then number.
        reader = LettoreStampa("Select * from TabellaDocumenti where IndiceCommessa = ? ORDER BY DataDocumento, NumeroDocumento", ConnessioneDB, CInt(Val(F_Commessa.IndiceCommessa.Text)))
        Me.DataSource = reader
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' IsDate guards the conversion, so a missing date stays as it is. A valid one loses any
        ' time part in short-date form.
        If IsDate(DataDocumento.Text) Then DataDocumento.Text = FormatDateTime(DataDocumento.Text, DateFormat.ShortDate)
        TotaleDocumento.Text = FormatNumber(ConvertiInNumero(TotaleDocumento.Text), g_DecimaliValuta) & " €"
    End Sub

    Private Sub SRCommesseDocumenti_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' The Nothing check covers a ReportStart that failed before the reader was assigned.
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
