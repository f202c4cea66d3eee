''' <summary>
''' The list of documents of F_ElencoDocumenti, from the rows its PreparaStampa wrote to TabellaStampa
''' (local print archive): Descrizione1 document, Descrizione2 customer, Descrizione3 reference,
''' Descrizione4..6 taxable, VAT and amount due.
''' </summary>
Public Class StampaElencoDocumenti
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    Dim reader As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Height = 1.1!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.2!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 5.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 5.0!)
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, _
            EtichettaStampa("Titolo", "Elenco documenti", 0, 0.62!, 4.0!, "font-size: 11pt; font-weight: bold"), _
            EtichettaStampa("LabelDocumento", "Documento", 0, 0.88!, 2.6!), EtichettaStampa("LabelAnagrafica", "Anagrafica", 2.6!, 0.88!, 2.3!), EtichettaStampa("LabelRiferimento", "Riferimento", 4.9!, 0.88!, 1.9!), _
            EtichettaStampa("LabelImponibile", "Imponibile", 6.8!, 0.88!, 1.0!, "font-size: 8pt; font-weight: bold; text-align: right"), EtichettaStampa("LabelIva", "Iva", 7.8!, 0.88!, 0.9!, "font-size: 8pt; font-weight: bold; text-align: right"), _
            EtichettaStampa("LabelDovuto", "Dovuto", 8.7!, 0.88!, 1.0!, "font-size: 8pt; font-weight: bold; text-align: right"), LineaStampa("LineaColonne", 1.08!, 9.7!)})

        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {CampoStampa("Descrizione1", "Descrizione1", 0, 0, 2.6!), CampoStampa("Descrizione2", "Descrizione2", 2.6!, 0, 2.3!), _
            CampoStampa("Descrizione3", "Descrizione3", 4.9!, 0, 1.9!), CampoStampa("Descrizione4", "Descrizione4", 6.8!, 0, 1.0!, "font-size: 8pt; text-align: right"), _
            CampoStampa("Descrizione5", "Descrizione5", 7.8!, 0, 0.9!, "font-size: 8pt; text-align: right"), CampoStampa("Descrizione6", "Descrizione6", 8.7!, 0, 1.0!, "font-size: 8pt; text-align: right")})

        Dim Pagine As New DataDynamics.ActiveReports.ReportInfo
        Pagine.Name = "Pagine"
        Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        Pagine.Left = 7.7!
        Pagine.Width = 2.0!
        Pagine.Style = "font-size: 7pt; text-align: right"
        Me.PageFooter1.Controls.Add(Pagine)

        ' Landscape A4, like the grid it prints.
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.27!
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Margins.Bottom = 0.4!
        Me.PrintWidth = 9.7!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    Private Sub StampaElencoDocumenti_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        reader = LettoreStampa("Select * FROM TabellaStampa ORDER BY Indice", ConnessioneDBLSollerix)
        Me.DataSource = reader
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub StampaElencoDocumenti_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
