<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StampaEstrattoContoClientiFornitori
    Inherits DataDynamics.ActiveReports.ActiveReport

    'Report overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaEstrattoContoClientiFornitori))
        Me.txtGrassetto1 = New DataDynamics.ActiveReports.TextBox()
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo()
        Me.Logo = New DataDynamics.ActiveReports.Picture()
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox()
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line()
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox()
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox()
        Me.Label1 = New DataDynamics.ActiveReports.Label()
        Me.Line1 = New DataDynamics.ActiveReports.Line()
        Me.Descrizione1 = New DataDynamics.ActiveReports.TextBox()
        Me.LineaDivisoria = New DataDynamics.ActiveReports.Line()
        Me.Label3 = New DataDynamics.ActiveReports.Label()
        Me.Label4 = New DataDynamics.ActiveReports.Label()
        Me.Label5 = New DataDynamics.ActiveReports.Label()
        Me.Label6 = New DataDynamics.ActiveReports.Label()
        Me.Riga1 = New DataDynamics.ActiveReports.TextBox()
        Me.Line2 = New DataDynamics.ActiveReports.Line()
        Me.Line6 = New DataDynamics.ActiveReports.Line()
        Me.LogoFull = New DataDynamics.ActiveReports.Picture()
        Me.Shape1 = New DataDynamics.ActiveReports.Shape()
        Me.RigaRagioneSociale = New DataDynamics.ActiveReports.TextBox()
        Me.Avere = New DataDynamics.ActiveReports.TextBox()
        Me.Dare = New DataDynamics.ActiveReports.TextBox()
        Me.Residuo = New DataDynamics.ActiveReports.TextBox()
        Me.Pagato = New DataDynamics.ActiveReports.TextBox()
        Me.Colora = New DataDynamics.ActiveReports.TextBox()
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader()
        Me.Detail1 = New DataDynamics.ActiveReports.Detail()
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader()
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter()
        Me.GroupHeader2 = New DataDynamics.ActiveReports.GroupHeader()
        Me.GroupFooter2 = New DataDynamics.ActiveReports.GroupFooter()
        CType(Me.txtGrassetto1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RigaRagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Avere, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Residuo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Colora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'txtGrassetto1
        '
        Me.txtGrassetto1.DataField = "Grassetto"
        resources.ApplyResources(Me.txtGrassetto1, "txtGrassetto1")
        Me.txtGrassetto1.Name = "txtGrassetto1"
        Me.txtGrassetto1.Visible = false
        '
        'Pagine
        '
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        resources.ApplyResources(Me.Pagine, "Pagine")
        Me.Pagine.Name = "Pagine"
        Me.Pagine.Visible = false
        '
        'Logo
        '
        resources.ApplyResources(Me.Logo, "Logo")
        Me.Logo.ImageData = CType(resources.GetObject("Logo.ImageData"),System.IO.Stream)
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
        Me.LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.LineaIntestazione.LineWeight = 3!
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.Silver
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.02047244!
        Me.Line1.X2 = 7.375591!
        Me.Line1.Y1 = 0.207874!
        Me.Line1.Y2 = 0.207874!
        '
        'Descrizione1
        '
        Me.Descrizione1.DataField = "Descrizione1"
        resources.ApplyResources(Me.Descrizione1, "Descrizione1")
        Me.Descrizione1.Name = "Descrizione1"
        '
        'LineaDivisoria
        '
        resources.ApplyResources(Me.LineaDivisoria, "LineaDivisoria")
        Me.LineaDivisoria.LineColor = System.Drawing.Color.FromArgb(CType(CType(220,Byte),Integer), CType(CType(220,Byte),Integer), CType(CType(220,Byte),Integer))
        Me.LineaDivisoria.LineWeight = 1.0!
        Me.LineaDivisoria.Name = "LineaDivisoria"
        Me.LineaDivisoria.X1 = 0.06653544!
        Me.LineaDivisoria.X2 = 7.375591!
        Me.LineaDivisoria.Y1 = 0!
        Me.LineaDivisoria.Y2 = 0!
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Riga1
        '
        resources.ApplyResources(Me.Riga1, "Riga1")
        Me.Riga1.Name = "Riga1"
        '
        'Line2
        '
        resources.ApplyResources(Me.Line2, "Line2")
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 7.47441!
        Me.Line2.Y1 = 0!
        Me.Line2.Y2 = 0!
        '
        'Line6
        '
        resources.ApplyResources(Me.Line6, "Line6")
        Me.Line6.LineColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Line6.LineWeight = 2.0!
        Me.Line6.Name = "Line6"
        Me.Line6.X1 = 0.1535433!
        Me.Line6.X2 = 7.335042!
        Me.Line6.Y1 = 0.01023622!
        Me.Line6.Y2 = 0.01023622!
        '
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"),System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = false
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Shape1, "Shape1")
        Me.Shape1.LineStyle = DataDynamics.ActiveReports.LineStyle.Transparent
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = 9.999999!
        Me.Shape1.Visible = false
        '
        'RigaRagioneSociale
        '
        Me.RigaRagioneSociale.DataField = "Descrizione10"
        resources.ApplyResources(Me.RigaRagioneSociale, "RigaRagioneSociale")
        Me.RigaRagioneSociale.Name = "RigaRagioneSociale"
        Me.RigaRagioneSociale.Visible = false
        '
        'Avere
        '
        Me.Avere.DataField = "Descrizione2"
        resources.ApplyResources(Me.Avere, "Avere")
        Me.Avere.Name = "Avere"
        '
        'Dare
        '
        Me.Dare.DataField = "Descrizione3"
        resources.ApplyResources(Me.Dare, "Dare")
        Me.Dare.Name = "Dare"
        '
        'Residuo
        '
        Me.Residuo.DataField = "Descrizione4"
        resources.ApplyResources(Me.Residuo, "Residuo")
        Me.Residuo.Name = "Residuo"
        '
        'Pagato
        '
        Me.Pagato.DataField = "Descrizione5"
        resources.ApplyResources(Me.Pagato, "Pagato")
        Me.Pagato.Name = "Pagato"
        '
        'Colora
        '
        Me.Colora.DataField = "Descrizione6"
        resources.ApplyResources(Me.Colora, "Colora")
        Me.Colora.Name = "Colora"
        Me.Colora.Visible = false
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.LogoFull})
        Me.PageHeader1.Height = 1.575951!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Shape1, Me.txtGrassetto1, Me.Descrizione1, Me.LineaDivisoria, Me.RigaRagioneSociale, Me.Avere, Me.Dare, Me.Residuo, Me.Pagato, Me.Colora})
        Me.Detail1.Height = 0.2011486!
        Me.Detail1.KeepTogether = true
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.229823!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = false
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Line2})
        Me.GroupHeader1.Height = 0.2344982!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line6})
        Me.GroupFooter1.Height = 0.07447505!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Riga1, Me.Label1, Me.Line1, Me.Pagine})
        Me.GroupHeader2.Height = 0.4695702!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Height = 0.25!
        Me.GroupFooter2.Name = "GroupFooter2"
        Me.GroupFooter2.Visible = false
        '
        'StampaEstrattoContoClientiFornitori
        '
        Me.MasterReport = false
        Me.PageSettings.DefaultPaperSize = false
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
        Me.Sections.Add(Me.GroupHeader2)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; fo"& _ 
                    "nt-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: it"& _ 
                    "alic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtGrassetto1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RigaRagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Avere, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Residuo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Colora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents txtGrassetto1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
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
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Descrizione1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaDivisoria As DataDynamics.ActiveReports.Line
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents GroupHeader2 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter2 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Line6 As DataDynamics.ActiveReports.Line
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
    Private WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    Private WithEvents RigaRagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Avere As DataDynamics.ActiveReports.TextBox
    Private WithEvents Dare As DataDynamics.ActiveReports.TextBox
    Private WithEvents Residuo As DataDynamics.ActiveReports.TextBox
    Private WithEvents Pagato As DataDynamics.ActiveReports.TextBox
    Private WithEvents Colora As DataDynamics.ActiveReports.TextBox
End Class
