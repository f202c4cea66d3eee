<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaDettaglioLotti
    Inherits DataDynamics.ActiveReports.ActiveReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaDettaglioLotti))
        Me.Label1 = New DataDynamics.ActiveReports.Label()
        Me.NumeroLotto = New DataDynamics.ActiveReports.TextBox()
        Me.Documento = New DataDynamics.ActiveReports.TextBox()
        Me.Caricati = New DataDynamics.ActiveReports.TextBox()
        Me.Line1 = New DataDynamics.ActiveReports.Line()
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo()
        Me.Logo = New DataDynamics.ActiveReports.Picture()
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox()
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line()
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox()
        Me.Sconto1 = New DataDynamics.ActiveReports.TextBox()
        Me.Sconto2 = New DataDynamics.ActiveReports.TextBox()
        Me.RagioneSociale = New DataDynamics.ActiveReports.TextBox()
        Me.LogoFull = New DataDynamics.ActiveReports.Picture()
        Me.Scaricati = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox()
        Me.Info1 = New DataDynamics.ActiveReports.TextBox()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader()
        Me.Detail1 = New DataDynamics.ActiveReports.Detail()
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter()
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader()
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumeroLotto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Documento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Caricati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconto1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Scaricati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'NumeroLotto
        '
        Me.NumeroLotto.DataField = "Descrizione1"
        resources.ApplyResources(Me.NumeroLotto, "NumeroLotto")
        Me.NumeroLotto.Name = "NumeroLotto"
        '
        'Documento
        '
        Me.Documento.DataField = "Descrizione2"
        resources.ApplyResources(Me.Documento, "Documento")
        Me.Documento.Name = "Documento"
        '
        'Caricati
        '
        Me.Caricati.DataField = "Descrizione5"
        resources.ApplyResources(Me.Caricati, "Caricati")
        Me.Caricati.Name = "Caricati"
        '
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.Gainsboro
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.04330709!
        Me.Line1.X2 = 7.374411!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0!
        '
        'Pagine
        '
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        resources.ApplyResources(Me.Pagine, "Pagine")
        Me.Pagine.Name = "Pagine"
        '
        'Logo
        '
        resources.ApplyResources(Me.Logo, "Logo")
        Me.Logo.ImageData = CType(resources.GetObject("Logo.ImageData"), System.IO.Stream)
        Me.Logo.Name = "Logo"
        Me.Logo.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        '
        'Intestazione_RagioneSociale
        '
        resources.ApplyResources(Me.Intestazione_RagioneSociale, "Intestazione_RagioneSociale")
        Me.Intestazione_RagioneSociale.Name = "Intestazione_RagioneSociale"
        '
        'Intestazione_Riga1
        '
        resources.ApplyResources(Me.Intestazione_Riga1, "Intestazione_Riga1")
        Me.Intestazione_Riga1.Name = "Intestazione_Riga1"
        '
        'LineaIntestazione
        '
        resources.ApplyResources(Me.LineaIntestazione, "LineaIntestazione")
        Me.LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LineaIntestazione.LineWeight = 3.0!
        Me.LineaIntestazione.Name = "LineaIntestazione"
        Me.LineaIntestazione.X1 = 2.108662!
        Me.LineaIntestazione.X2 = 7.342522!
        Me.LineaIntestazione.Y1 = 0.4228347!
        Me.LineaIntestazione.Y2 = 0.4244094!
        '
        'Intestazione_Riga2
        '
        resources.ApplyResources(Me.Intestazione_Riga2, "Intestazione_Riga2")
        Me.Intestazione_Riga2.Name = "Intestazione_Riga2"
        '
        'Intestazione_Riga3
        '
        resources.ApplyResources(Me.Intestazione_Riga3, "Intestazione_Riga3")
        Me.Intestazione_Riga3.Name = "Intestazione_Riga3"
        '
        'Intestazione_Riga4
        '
        resources.ApplyResources(Me.Intestazione_Riga4, "Intestazione_Riga4")
        Me.Intestazione_Riga4.Name = "Intestazione_Riga4"
        '
        'Intestazione_Riga5
        '
        resources.ApplyResources(Me.Intestazione_Riga5, "Intestazione_Riga5")
        Me.Intestazione_Riga5.Name = "Intestazione_Riga5"
        '
        'Sconto1
        '
        resources.ApplyResources(Me.Sconto1, "Sconto1")
        Me.Sconto1.Name = "Sconto1"
        '
        'Sconto2
        '
        resources.ApplyResources(Me.Sconto2, "Sconto2")
        Me.Sconto2.Name = "Sconto2"
        '
        'RagioneSociale
        '
        Me.RagioneSociale.DataField = "Descrizione3"
        resources.ApplyResources(Me.RagioneSociale, "RagioneSociale")
        Me.RagioneSociale.Name = "RagioneSociale"
        '
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = False
        '
        'Scaricati
        '
        Me.Scaricati.DataField = "Descrizione4"
        resources.ApplyResources(Me.Scaricati, "Scaricati")
        Me.Scaricati.Name = "Scaricati"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'Info1
        '
        resources.ApplyResources(Me.Info1, "Info1")
        Me.Info1.Name = "Info1"
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.Pagine, Me.TextBox1, Me.TextBox2, Me.Info1})
        Me.PageHeader1.Height = 0.7010335!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.NumeroLotto, Me.Documento, Me.Caricati, Me.Line1, Me.Sconto1, Me.Sconto2, Me.RagioneSociale, Me.Scaricati})
        Me.Detail1.Height = 0.3544948!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.1429631!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.LogoFull})
        Me.ReportHeader1.Height = 1.531496!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Height = 0.25!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'StampaDettaglioLotti
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937007!
        Me.PageSettings.Margins.Left = 0.3937007!
        Me.PageSettings.Margins.Right = 0.3937007!
        Me.PageSettings.Margins.Top = 0.3937007!
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 7.48031521!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; " & _
                    "font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumeroLotto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Documento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Caricati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconto1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Scaricati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents NumeroLotto As DataDynamics.ActiveReports.TextBox
    Private WithEvents Documento As DataDynamics.ActiveReports.TextBox
    Private WithEvents Caricati As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents Logo As DataDynamics.ActiveReports.Picture
    Private WithEvents Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaIntestazione As DataDynamics.ActiveReports.Line
    Private WithEvents Intestazione_Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Sconto1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Sconto2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
    Private WithEvents Scaricati As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Info1 As DataDynamics.ActiveReports.TextBox
End Class
