''' <summary>
''' Subreport of StampaProvvigioniAgenti (detailed print): the lines of the document whose index the
''' master puts in Parameters("IndiceDocumento"), with each line's commission.
''' </summary>
Public Class SRProvvigioniAgenti
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private Totale As DataDynamics.ActiveReports.TextBox
    Private ProvvigioneAgente As DataDynamics.ActiveReports.TextBox
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim Parametro As New DataDynamics.ActiveReports.Parameter
        Parametro.Key = "IndiceDocumento"
        Parametro.Type = DataDynamics.ActiveReports.Parameter.DataType.String
        Parametro.DefaultValue = "0"
        Me.Parameters.AddRange(New DataDynamics.ActiveReports.Parameter() {Parametro})

        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.2!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!

        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelCodice", "Codice", 0, 0, 1.0!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelDescrizione", "Descrizione", 1.0!, 0, 3.0!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelQta", "Q.tà", 4.0!, 0, 0.6!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelTotale", "Totale", 4.6!, 0, 0.9!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelPercentuale", "%", 5.5!, 0, 0.5!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelProvvigione", "Provvigione", 6.0!, 0, 0.9!, "font-size: 8pt; font-weight: bold; text-align: right"))

        Me.Detail1.Controls.Add(CampoStampa("Codice", "Codice", 0, 0, 1.0!))
        Me.Detail1.Controls.Add(CampoStampa("Descrizione", "Descrizione", 1.0!, 0, 3.0!))
        Me.Detail1.Controls.Add(CampoStampa("Qta", "Qta", 4.0!, 0, 0.6!, "font-size: 8pt; text-align: right"))
        Me.Totale = CampoStampa("Totale", "Totale", 4.6!, 0, 0.9!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.Add(Me.Totale)
        Me.Detail1.Controls.Add(CampoStampa("PercentualeProvvigioneAgente", "PercentualeProvvigioneAgente", 5.5!, 0, 0.5!, "font-size: 8pt; text-align: right"))
        Me.ProvvigioneAgente = CampoStampa("ProvvigioneAgente", "ProvvigioneAgente", 6.0!, 0, 0.9!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.Add(Me.ProvvigioneAgente)

        Me.MasterReport = False
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub

    Private Sub SRProvvigioniAgenti_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' If the master never sets the parameter, its default "0" makes Val return 0 and the query
        ' match IndiceDocumento 0. Lines keep their entry order by Indice.
        reader = LettoreStampa("Select * from TabellaRighe where IndiceDocumento = ? ORDER BY Indice", ConnessioneDB, CInt(Val(Me.Parameters("IndiceDocumento").Value)))
        Me.DataSource = reader
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Both amounts arrive raw from their fields and are rewritten with g_DecimaliValuta
        ' decimals and a euro sign, e.g. 7.5 as 7.50 € when two decimals are set.
        Totale.Text = FormatNumber(ConvertiInNumero(Totale.Text), g_DecimaliValuta) & " €"
        ProvvigioneAgente.Text = FormatNumber(ConvertiInNumero(ProvvigioneAgente.Text), g_DecimaliValuta) & " €"
    End Sub

    Private Sub SRProvvigioniAgenti_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Closes the reader opened in ReportStart, and is skipped when none was assigned.
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
