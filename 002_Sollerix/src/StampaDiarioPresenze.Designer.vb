<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaDiarioPresenze
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaDiarioPresenze))
        Dim OleDBDataSource1 As DataDynamics.ActiveReports.DataSources.OleDBDataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource()
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo()
        Me.Logo = New DataDynamics.ActiveReports.Picture()
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox()
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line()
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox()
        Me.CodiceDipendente = New DataDynamics.ActiveReports.TextBox()
        Me.Dipendente = New DataDynamics.ActiveReports.TextBox()
        Me.SubReportDiarioPresenze = New DataDynamics.ActiveReports.SubReport()
        Me.IndiceDipendente = New DataDynamics.ActiveReports.TextBox()
        Me.Label6 = New DataDynamics.ActiveReports.Label()
        Me.Periodo = New DataDynamics.ActiveReports.TextBox()
        Me.CodiceFiscaleDipendente = New DataDynamics.ActiveReports.TextBox()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader()
        Me.Detail1 = New DataDynamics.ActiveReports.Detail()
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader()
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter()
        Me.LogoFull = New DataDynamics.ActiveReports.Picture()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceDipendente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dipendente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndiceDipendente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Periodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceFiscaleDipendente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'CodiceDipendente
        '
        resources.ApplyResources(Me.CodiceDipendente, "CodiceDipendente")
        Me.CodiceDipendente.Name = "CodiceDipendente"
        Me.CodiceDipendente.Visible = False
        '
        'Dipendente
        '
        resources.ApplyResources(Me.Dipendente, "Dipendente")
        Me.Dipendente.Name = "Dipendente"
        '
        'SubReportDiarioPresenze
        '
        Me.SubReportDiarioPresenze.CloseBorder = False
        resources.ApplyResources(Me.SubReportDiarioPresenze, "SubReportDiarioPresenze")
        Me.SubReportDiarioPresenze.Name = "SubReportDiarioPresenze"
        Me.SubReportDiarioPresenze.Report = Nothing
        '
        'IndiceDipendente
        '
        resources.ApplyResources(Me.IndiceDipendente, "IndiceDipendente")
        Me.IndiceDipendente.Name = "IndiceDipendente"
        Me.IndiceDipendente.Visible = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Periodo
        '
        resources.ApplyResources(Me.Periodo, "Periodo")
        Me.Periodo.Name = "Periodo"
        '
        'CodiceFiscaleDipendente
        '
        resources.ApplyResources(Me.CodiceFiscaleDipendente, "CodiceFiscaleDipendente")
        Me.CodiceFiscaleDipendente.Name = "CodiceFiscaleDipendente"
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.LogoFull})
        Me.PageHeader1.Height = 1.555118!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.SubReportDiarioPresenze, Me.CodiceDipendente, Me.Dipendente, Me.IndiceDipendente, Me.CodiceFiscaleDipendente})
        Me.Detail1.Height = 0.5021981!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Pagine})
        Me.PageFooter1.Height = 0.3020833!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label6, Me.Periodo})
        Me.GroupHeader1.Height = 0.7395831!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.205463!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.PrintAtBottom = True
        Me.GroupFooter1.Visible = False
        '
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = False
        '
        'StampaDiarioPresenze
        '
        Me.MasterReport = False
        OleDBDataSource1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=F:\SVILUPPO\Sollerix 2012\Progetto\Bin" & _
            "\Debug\Azienda1.ftt;Jet OLEDB:Database Password=<password>"
        OleDBDataSource1.SQL = "Select * FROM TabellaStampa, TabellaConfigurazioni, TabellaLogoAzienda"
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
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: n" & _
                    "ormal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: i" & _
                    "talic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceDipendente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dipendente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndiceDipendente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Periodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceFiscaleDipendente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents Logo As DataDynamics.ActiveReports.Picture
    Private WithEvents Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaIntestazione As DataDynamics.ActiveReports.Line
    Private WithEvents Intestazione_Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents CodiceDipendente As DataDynamics.ActiveReports.TextBox
    Private WithEvents Dipendente As DataDynamics.ActiveReports.TextBox
    Private WithEvents SubReportDiarioPresenze As DataDynamics.ActiveReports.SubReport
    Private WithEvents IndiceDipendente As DataDynamics.ActiveReports.TextBox
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Periodo As DataDynamics.ActiveReports.TextBox
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents CodiceFiscaleDipendente As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
End Class
