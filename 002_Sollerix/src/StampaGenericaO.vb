''' <summary>
''' Landscape twin of StampaGenericaV: prints the lines that the caller wrote to TabellaStampa on the
''' working archive (Descrizione, Grassetto), for the wide grids of F_ElencoInterventiRiparazioni,
''' F_MovimentiArticolo and F_ElencoSchedeProduzione. The lines are padded into columns, so they
''' print in a fixed-width font, 6.5 pt: a movements line of 197 characters fits the width.
''' </summary>
Public Class StampaGenericaO
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private Intestazione_Righe As DataDynamics.ActiveReports.TextBox
    Private txtDescrizione1 As DataDynamics.ActiveReports.TextBox
    Private txtGrassetto1 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Reader opened in ReportStart and bound as DataSource; it stays open while the detail rows
    ''' format and is closed in ReportEnd.
    ''' </summary>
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
        Me.PageHeader1.Height = 0.75!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Height = 0.16!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Height = 0.25!

        Me.Intestazione_RagioneSociale = CampoStampa("Intestazione_RagioneSociale", "", 0, 0, 6.0!, "font-size: 12pt; font-weight: bold")
        Me.Intestazione_Righe = CampoStampa("Intestazione_Righe", "", 0, 0.25!, 6.0!)
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Righe, LineaStampa("LineaIntestazione", 0.68!, 10.69!)})

        Me.txtDescrizione1 = CampoStampa("txtDescrizione1", "Descrizione", 0, 0, 10.69!, "font-family: Courier New; font-size: 6.5pt")
        Me.txtDescrizione1.Height = 0.16!
        Me.txtGrassetto1 = CampoStampa("txtGrassetto1", "Grassetto", 0, 0, 0.1!)
        Me.txtGrassetto1.Visible = False
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtDescrizione1, Me.txtGrassetto1})

        Dim Pagine As New DataDynamics.ActiveReports.ReportInfo
        Pagine.Name = "Pagine"
        Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        Pagine.Left = 8.69!
        Pagine.Width = 2.0!
        Pagine.Style = "font-size: 7pt; text-align: right"
        Me.PageFooter1.Controls.Add(Pagine)

        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.27!
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Margins.Bottom = 0.4!
        Me.PrintWidth = 10.69!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub

    Private Sub StampaGenericaO_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' No filter here: every row the caller wrote to TabellaStampa prints, in Indice order, so
        ' the caller sets the line order through the Indice it writes.
        reader = LettoreStampa("Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice", ConnessioneDB)
        Me.DataSource = reader
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        ' Runs for each page header, so the letterhead is read again from TabellaConfigurazioni on
        ' every page.
        IntestazioneAziendaStampa(Intestazione_RagioneSociale, Intestazione_Righe)
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Grassetto is stored through ConvertiTrueFalse, so it reads back as True/-1/1 for bold lines.
        Dim Grassetto As Boolean = (txtGrassetto1.Text.ToLower() = "true" Or Val(txtGrassetto1.Text) <> 0)
        ' The whole style string is replaced, so font family and size are restated; writing
        ' "normal" explicitly matters because the same text box formats every row, and a bold row
        ' would otherwise leave later rows bold.
        txtDescrizione1.Style = "font-family: Courier New; font-size: 6.5pt; font-weight: " & If(Grassetto, "bold", "normal")
    End Sub

    Private Sub StampaGenericaO_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Skipped when ReportStart never assigned the reader.
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Class
