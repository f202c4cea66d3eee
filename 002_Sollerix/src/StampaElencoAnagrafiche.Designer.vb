Imports System.IO
Imports System.Data.Odbc
Imports System.Data.OleDb

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaElencoAnagrafiche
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

    Private WithEvents PageHeader1 As PageHeader
    Private WithEvents Detail1 As Detail
    Private WithEvents PageFooter1 As PageFooter

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim OleDBDataSource1 As DataDynamics.ActiveReports.DataSources.OleDBDataSource
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaElencoAnagrafiche))
        OleDBDataSource1 = New DataDynamics.ActiveReports.DataSources.OleDBDataSource()
        Me.Logo = New DataDynamics.ActiveReports.Picture()
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox()
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line()
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox()
        Me.LabelTitolo = New DataDynamics.ActiveReports.Label()
        Me.Line2 = New DataDynamics.ActiveReports.Line()
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo()
        Me.Descrizione2 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione1 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione3 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione4 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione5 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione6 = New DataDynamics.ActiveReports.TextBox()
        Me.Varie = New DataDynamics.ActiveReports.TextBox()
        Me.FiltriRicerca = New DataDynamics.ActiveReports.TextBox()
        Me.Line3 = New DataDynamics.ActiveReports.Line()
        Me.Descrizione7 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione8 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione9 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione10 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione11 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione12 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione13 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione14 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione15 = New DataDynamics.ActiveReports.TextBox()
        Me.Descrizione16 = New DataDynamics.ActiveReports.TextBox()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader()
        Me.Detail1 = New DataDynamics.ActiveReports.Detail()
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader()
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter()
        Me.GroupHeader2 = New DataDynamics.ActiveReports.GroupHeader()
        Me.GroupFooter2 = New DataDynamics.ActiveReports.GroupFooter()
        Me.LogoFull = New DataDynamics.ActiveReports.Picture()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Varie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltriRicerca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione16, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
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
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(169, 169, 169)
        Me.Line2.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 0.07300001!
        Me.Line2.X2 = 7.335598!
        Me.Line2.Y1 = 0.004000001!
        Me.Line2.Y2 = 0.004787378!
        '
        'Pagine
        '
        Me.Pagine.CanGrow = False
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        resources.ApplyResources(Me.Pagine, "Pagine")
        Me.Pagine.Name = "Pagine"
        '
        'Descrizione2
        '
        Me.Descrizione2.CanGrow = False
        Me.Descrizione2.DataField = "Descrizione2"
        resources.ApplyResources(Me.Descrizione2, "Descrizione2")
        Me.Descrizione2.Name = "Descrizione2"
        '
        'Descrizione1
        '
        Me.Descrizione1.DataField = "Descrizione1"
        resources.ApplyResources(Me.Descrizione1, "Descrizione1")
        Me.Descrizione1.Name = "Descrizione1"
        '
        'Descrizione3
        '
        Me.Descrizione3.CanGrow = False
        Me.Descrizione3.DataField = "Descrizione3"
        resources.ApplyResources(Me.Descrizione3, "Descrizione3")
        Me.Descrizione3.Name = "Descrizione3"
        '
        'Descrizione4
        '
        Me.Descrizione4.CanGrow = False
        Me.Descrizione4.DataField = "Descrizione4"
        resources.ApplyResources(Me.Descrizione4, "Descrizione4")
        Me.Descrizione4.Name = "Descrizione4"
        '
        'Descrizione5
        '
        Me.Descrizione5.CanGrow = False
        Me.Descrizione5.DataField = "Descrizione5"
        resources.ApplyResources(Me.Descrizione5, "Descrizione5")
        Me.Descrizione5.Name = "Descrizione5"
        '
        'Descrizione6
        '
        Me.Descrizione6.CanGrow = False
        Me.Descrizione6.DataField = "Descrizione6"
        resources.ApplyResources(Me.Descrizione6, "Descrizione6")
        Me.Descrizione6.Name = "Descrizione6"
        '
        'Varie
        '
        resources.ApplyResources(Me.Varie, "Varie")
        Me.Varie.Name = "Varie"
        '
        'FiltriRicerca
        '
        resources.ApplyResources(Me.FiltriRicerca, "FiltriRicerca")
        Me.FiltriRicerca.Name = "FiltriRicerca"
        '
        'Line3
        '
        resources.ApplyResources(Me.Line3, "Line3")
        Me.Line3.LineColor = System.Drawing.Color.FromArgb(169, 169, 169)
        Me.Line3.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = 0.07300001!
        Me.Line3.X2 = 7.335597!
        Me.Line3.Y1 = 0.005000001!
        Me.Line3.Y2 = 0.005787348!
        '
        'Descrizione7
        '
        Me.Descrizione7.CanGrow = False
        Me.Descrizione7.DataField = "Descrizione7"
        resources.ApplyResources(Me.Descrizione7, "Descrizione7")
        Me.Descrizione7.Name = "Descrizione7"
        '
        'Descrizione8
        '
        Me.Descrizione8.CanGrow = False
        Me.Descrizione8.DataField = "Descrizione8"
        resources.ApplyResources(Me.Descrizione8, "Descrizione8")
        Me.Descrizione8.Name = "Descrizione8"
        '
        'Descrizione9
        '
        Me.Descrizione9.CanGrow = False
        Me.Descrizione9.DataField = "Descrizione9"
        resources.ApplyResources(Me.Descrizione9, "Descrizione9")
        Me.Descrizione9.Name = "Descrizione9"
        '
        'Descrizione10
        '
        Me.Descrizione10.CanGrow = False
        Me.Descrizione10.DataField = "Descrizione10"
        resources.ApplyResources(Me.Descrizione10, "Descrizione10")
        Me.Descrizione10.Name = "Descrizione10"
        '
        'Descrizione11
        '
        Me.Descrizione11.CanGrow = False
        Me.Descrizione11.DataField = "Descrizione11"
        resources.ApplyResources(Me.Descrizione11, "Descrizione11")
        Me.Descrizione11.Name = "Descrizione11"
        '
        'Descrizione12
        '
        Me.Descrizione12.CanGrow = False
        Me.Descrizione12.DataField = "Descrizione12"
        resources.ApplyResources(Me.Descrizione12, "Descrizione12")
        Me.Descrizione12.Name = "Descrizione12"
        '
        'Descrizione13
        '
        Me.Descrizione13.CanGrow = False
        Me.Descrizione13.DataField = "Descrizione13"
        resources.ApplyResources(Me.Descrizione13, "Descrizione13")
        Me.Descrizione13.Name = "Descrizione13"
        '
        'Descrizione14
        '
        Me.Descrizione14.CanGrow = False
        Me.Descrizione14.DataField = "Descrizione14"
        resources.ApplyResources(Me.Descrizione14, "Descrizione14")
        Me.Descrizione14.Name = "Descrizione14"
        '
        'Descrizione15
        '
        Me.Descrizione15.CanGrow = False
        Me.Descrizione15.DataField = "Descrizione15"
        resources.ApplyResources(Me.Descrizione15, "Descrizione15")
        Me.Descrizione15.Name = "Descrizione15"
        '
        'Descrizione16
        '
        Me.Descrizione16.CanGrow = False
        Me.Descrizione16.DataField = "Descrizione16"
        resources.ApplyResources(Me.Descrizione16, "Descrizione16")
        Me.Descrizione16.Name = "Descrizione16"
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
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line2, Me.Descrizione2, Me.Descrizione1, Me.Descrizione3, Me.Descrizione4, Me.Descrizione5, Me.Descrizione6, Me.Varie, Me.Descrizione7, Me.Descrizione8, Me.Descrizione9, Me.Descrizione10, Me.Descrizione11, Me.Descrizione12, Me.Descrizione13, Me.Descrizione14, Me.Descrizione15, Me.Descrizione16})
        Me.Detail1.Height = 0.1822835!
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
        Me.GroupHeader1.Height = 0.2708334!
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
        Me.GroupHeader2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.FiltriRicerca, Me.Line3})
        Me.GroupHeader2.Height = 0.2291666!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Height = 0.1250001!
        Me.GroupFooter2.Name = "GroupFooter2"
        Me.GroupFooter2.Visible = False
        '
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = False
        '
        'StampaElencoAnagrafiche
        '
        Me.MasterReport = False
        OleDBDataSource1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=F:\SVILUPPO\Sollerix 2012\Progetto\Bin\Debug\Azienda1.ftt;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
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
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Varie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltriRicerca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private WithEvents Logo As Picture
    Private WithEvents Intestazione_RagioneSociale As TextBox
    Private WithEvents Intestazione_Riga1 As TextBox
    Private WithEvents LineaIntestazione As Line
    Private WithEvents Intestazione_Riga2 As TextBox
    Private WithEvents Intestazione_Riga3 As TextBox
    Private WithEvents Intestazione_Riga4 As TextBox
    Private WithEvents Intestazione_Riga5 As TextBox
    Private WithEvents GroupHeader1 As GroupHeader
    Private WithEvents GroupFooter1 As GroupFooter
    Private WithEvents LabelTitolo As Label
    Private WithEvents Line2 As Line
    Private WithEvents Pagine As ReportInfo
    Private WithEvents Descrizione2 As TextBox
    Private WithEvents Descrizione1 As TextBox
    Private WithEvents Descrizione3 As TextBox
    Private WithEvents Descrizione4 As TextBox
    Private WithEvents Descrizione5 As TextBox
    Private WithEvents Descrizione6 As TextBox
    Private WithEvents Varie As TextBox
    Private WithEvents GroupHeader2 As GroupHeader
    Private WithEvents FiltriRicerca As TextBox
    Private WithEvents Line3 As Line
    Private WithEvents GroupFooter2 As GroupFooter
    Private WithEvents Descrizione7 As TextBox
    Private WithEvents Descrizione8 As TextBox
    Private WithEvents Descrizione9 As TextBox
    Private WithEvents Descrizione10 As TextBox
    Private WithEvents Descrizione11 As TextBox
    Private WithEvents Descrizione12 As TextBox
    Private WithEvents Descrizione13 As TextBox
    Private WithEvents Descrizione14 As TextBox
    Private WithEvents Descrizione15 As TextBox
    Private WithEvents Descrizione16 As TextBox
    Private WithEvents LogoFull As Picture
End Class
