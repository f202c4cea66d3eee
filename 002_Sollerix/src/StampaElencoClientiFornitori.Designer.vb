Imports System.ComponentModel
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaElencoClientiFornitori
	Inherits ActiveReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "ActiveReports Designer generated code"
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaElencoClientiFornitori))
        Dim OleDBDataSource1 As DataDynamics.ActiveReports.DataSources.OleDBDataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
        Me.Logo = New DataDynamics.ActiveReports.Picture
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox
        Me.LabelTitolo = New DataDynamics.ActiveReports.Label
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.FiltriRicerca = New DataDynamics.ActiveReports.TextBox
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Line3 = New DataDynamics.ActiveReports.Line
        Me.SubReportElencoClientiFornitori = New DataDynamics.ActiveReports.SubReport
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.Label8 = New DataDynamics.ActiveReports.Label
        Me.RagioneSociale = New DataDynamics.ActiveReports.TextBox
        Me.PartitaIva = New DataDynamics.ActiveReports.TextBox
        Me.CodiceFiscale = New DataDynamics.ActiveReports.TextBox
        Me.Codice = New DataDynamics.ActiveReports.TextBox
        Me.TotaleImponibile = New DataDynamics.ActiveReports.TextBox
        Me.TotaleIva = New DataDynamics.ActiveReports.TextBox
        Me.Totale = New DataDynamics.ActiveReports.TextBox
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.GroupHeader2 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter2 = New DataDynamics.ActiveReports.GroupFooter
        Me.GroupHeader3 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter3 = New DataDynamics.ActiveReports.GroupFooter
        Me.LogoFull = New DataDynamics.ActiveReports.Picture
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltriRicerca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitaIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceFiscale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleImponibile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LineaIntestazione.X1 = 2.107481!
        Me.LineaIntestazione.X2 = 7.341339!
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
        'LabelTitolo
        '
        resources.ApplyResources(Me.LabelTitolo, "LabelTitolo")
        Me.LabelTitolo.Name = "LabelTitolo"
        '
        'Line2
        '
        resources.ApplyResources(Me.Line2, "Line2")
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.Line2.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 0.07300001!
        Me.Line2.X2 = 7.335598!
        Me.Line2.Y1 = 0.004000001!
        Me.Line2.Y2 = 0.004787378!
        '
        'FiltriRicerca
        '
        resources.ApplyResources(Me.FiltriRicerca, "FiltriRicerca")
        Me.FiltriRicerca.Name = "FiltriRicerca"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.Line1.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.07300001!
        Me.Line1.X2 = 7.335597!
        Me.Line1.Y1 = 0.242!
        Me.Line1.Y2 = 0.2427874!
        '
        'Line3
        '
        resources.ApplyResources(Me.Line3, "Line3")
        Me.Line3.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.Line3.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = 0.07300001!
        Me.Line3.X2 = 7.335597!
        Me.Line3.Y1 = 0.005000001!
        Me.Line3.Y2 = 0.005787348!
        '
        'SubReportElencoClientiFornitori
        '
        Me.SubReportElencoClientiFornitori.CloseBorder = False
        resources.ApplyResources(Me.SubReportElencoClientiFornitori, "SubReportElencoClientiFornitori")
        Me.SubReportElencoClientiFornitori.Name = "SubReportElencoClientiFornitori"
        Me.SubReportElencoClientiFornitori.Report = Nothing
        Me.SubReportElencoClientiFornitori.Visible = False
        '
        'Pagine
        '
        Me.Pagine.CanGrow = False
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        resources.ApplyResources(Me.Pagine, "Pagine")
        Me.Pagine.Name = "Pagine"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'RagioneSociale
        '
        Me.RagioneSociale.DataField = "PrimoDiRagioneSociale"
        resources.ApplyResources(Me.RagioneSociale, "RagioneSociale")
        Me.RagioneSociale.Name = "RagioneSociale"
        '
        'PartitaIva
        '
        Me.PartitaIva.DataField = "PrimoDiPartitaIva"
        resources.ApplyResources(Me.PartitaIva, "PartitaIva")
        Me.PartitaIva.Name = "PartitaIva"
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.DataField = "PrimoDiCodiceFiscale"
        resources.ApplyResources(Me.CodiceFiscale, "CodiceFiscale")
        Me.CodiceFiscale.Name = "CodiceFiscale"
        '
        'Codice
        '
        Me.Codice.DataField = "PrimoDiCodiceAnagrafica"
        resources.ApplyResources(Me.Codice, "Codice")
        Me.Codice.Name = "Codice"
        '
        'TotaleImponibile
        '
        Me.TotaleImponibile.DataField = "SommaDiTotaleImponibile"
        resources.ApplyResources(Me.TotaleImponibile, "TotaleImponibile")
        Me.TotaleImponibile.Name = "TotaleImponibile"
        '
        'TotaleIva
        '
        Me.TotaleIva.DataField = "SommaDiTotaleIva"
        resources.ApplyResources(Me.TotaleIva, "TotaleIva")
        Me.TotaleIva.Name = "TotaleIva"
        '
        'Totale
        '
        Me.Totale.DataField = "SommaDiTotaleDocumento"
        resources.ApplyResources(Me.Totale, "Totale")
        Me.Totale.Name = "Totale"
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.LogoFull})
        Me.PageHeader1.Height = 1.555118!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.CanShrink = True
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line2, Me.SubReportElencoClientiFornitori, Me.RagioneSociale, Me.PartitaIva, Me.CodiceFiscale, Me.Codice, Me.TotaleImponibile, Me.TotaleIva, Me.Totale})
        Me.Detail1.Height = 0.4115003!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.2679631!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.LabelTitolo, Me.Pagine})
        Me.GroupHeader1.Height = 0.3437501!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.15625!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.Visible = False
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.FiltriRicerca, Me.Line1, Me.Line3})
        Me.GroupHeader2.Height = 0.2708333!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Height = 0.1250001!
        Me.GroupFooter2.Name = "GroupFooter2"
        Me.GroupFooter2.Visible = False
        '
        'GroupHeader3
        '
        Me.GroupHeader3.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label2, Me.Label4, Me.Label6, Me.Label7, Me.Label1, Me.Label5, Me.Label8})
        Me.GroupHeader3.Height = 0.2291667!
        Me.GroupHeader3.Name = "GroupHeader3"
        '
        'GroupFooter3
        '
        Me.GroupFooter3.Height = 0.208333!
        Me.GroupFooter3.Name = "GroupFooter3"
        Me.GroupFooter3.Visible = False
        '
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = False
        '
        'StampaElencoClientiFornitori
        '
        Me.MasterReport = False
        OleDBDataSource1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=F:\SVILUPPO\Sollerix 2012\Progetto\Bin\D" & _
            "ebug\Azienda1.ftt;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        OleDBDataSource1.SQL = "Select * FROM TabellaRiba, TabellaConfigurazioni, TabellaLogoAzienda"
        Me.DataSource = OleDBDataSource1
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937007!
        Me.PageSettings.Margins.Left = 0.3937007!
        Me.PageSettings.Margins.Right = 0.3937007!
        Me.PageSettings.Margins.Top = 0.3937007!
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 7.480315!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.GroupHeader2)
        Me.Sections.Add(Me.GroupHeader3)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter3)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltriRicerca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitaIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceFiscale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleImponibile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Logo As DataDynamics.ActiveReports.Picture
    Private WithEvents Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaIntestazione As DataDynamics.ActiveReports.Line
    Private WithEvents Intestazione_Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents LabelTitolo As DataDynamics.ActiveReports.Label
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents FiltriRicerca As DataDynamics.ActiveReports.TextBox
    Private WithEvents GroupHeader2 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents GroupFooter2 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents GroupHeader3 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter3 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Line3 As DataDynamics.ActiveReports.Line
    Private WithEvents SubReportElencoClientiFornitori As DataDynamics.ActiveReports.SubReport
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents Label8 As DataDynamics.ActiveReports.Label
    Private WithEvents RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents PartitaIva As DataDynamics.ActiveReports.TextBox
    Private WithEvents CodiceFiscale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Codice As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleImponibile As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleIva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totale As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
#End Region

End Class
