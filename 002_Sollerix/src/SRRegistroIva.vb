''' <summary>
''' Subreport of StampaRegistroIva: the register entries that F_RegistroIva wrote to TabellaStampa
''' (PreparaStampaRegistroVenditeAcquisti): document, VAT code, taxable amount, VAT and its
''' chargeability, one row per VAT line.
''' </summary>
Public Class SRRegistroIva
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private Imponibile As DataDynamics.ActiveReports.TextBox
    Private Imposta As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Opened in ReportStart and set as DataSource, so it stays open while the detail rows are
    ''' bound; ReportEnd closes it.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Height = 0.25!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!

        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelDocumento", "Documento", 0, 0, 4.0!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelCodiceIva", "Iva", 4.0!, 0, 0.6!))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelImponibile", "Imponibile", 4.6!, 0, 1.0!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelImposta", "Imposta", 5.6!, 0, 1.0!, "font-size: 8pt; font-weight: bold; text-align: right"))
        Me.GroupHeader1.Controls.Add(EtichettaStampa("LabelEsigibilita", "Es.", 6.65!, 0, 0.35!))
        Me.GroupHeader1.Controls.Add(LineaStampa("Line1", 0.22!, 7.0!))

        Me.Detail1.Controls.Add(CampoStampa("Documento", "Descrizione1", 0, 0, 4.0!))
        Me.Detail1.Controls.Add(CampoStampa("CodiceIva", "Descrizione2", 4.0!, 0, 0.6!))
        Me.Imponibile = CampoStampa("Imponibile", "Descrizione3", 4.6!, 0, 1.0!, "font-size: 8pt; text-align: right")
        Me.Imposta = CampoStampa("Imposta", "Descrizione4", 5.6!, 0, 1.0!, "font-size: 8pt; text-align: right")
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Imponibile, Me.Imposta})
        Me.Detail1.Controls.Add(CampoStampa("Esigibilita", "Descrizione5", 6.65!, 0, 0.35!))

        Me.MasterReport = False
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub

    Private Sub SRRegistroIva_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Rows come in Indice order, which is the order in which they were written to
        ' TabellaStampa.
        reader = LettoreStampa("Select * FROM TabellaStampa ORDER BY Indice", ConnessioneDBLSollerix)
        Me.DataSource = reader
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' The amounts arrive as text. Each is parsed and printed again with g_DecimaliValuta
        ' decimals, so a stored 100 with two decimals gains two zero decimals.
        Imponibile.Text = FormatNumber(ConvertiInNumero(Imponibile.Text), g_DecimaliValuta)
        Imposta.Text = FormatNumber(ConvertiInNumero(Imposta.Text), g_DecimaliValuta)
    End Sub

    Private Sub SRRegistroIva_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
