<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StampaRitenuteDAcconto
    Inherits DataDynamics.ActiveReports.ActiveReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter

    'NOTA: la procedura che segue è richiesta da Progettazione report di Visual Basic.
    'Può essere modificata in Progettazione report di Visual Basic.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaRitenuteDAcconto))
        Me.txtGrassetto1 = New DataDynamics.ActiveReports.TextBox
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
        Me.Logo = New DataDynamics.ActiveReports.Picture
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Descrizione3 = New DataDynamics.ActiveReports.TextBox
        Me.Descrizione4 = New DataDynamics.ActiveReports.TextBox
        Me.Descrizione2 = New DataDynamics.ActiveReports.TextBox
        Me.Descrizione1 = New DataDynamics.ActiveReports.TextBox
        Me.LineaDivisoria = New DataDynamics.ActiveReports.Line
        Me.Riga1 = New DataDynamics.ActiveReports.TextBox
        Me.Riga2 = New DataDynamics.ActiveReports.TextBox
        Me.ImmaginePagata = New DataDynamics.ActiveReports.Picture
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.TotaleUscitaSaldato = New DataDynamics.ActiveReports.TextBox
        Me.TotaleIngressoSaldato = New DataDynamics.ActiveReports.TextBox
        Me.TotaleUscitaDaSaldare = New DataDynamics.ActiveReports.TextBox
        Me.TotaleIngressoDaSaldare = New DataDynamics.ActiveReports.TextBox
        Me.TotaleUscita = New DataDynamics.ActiveReports.TextBox
        Me.TotaleIngresso = New DataDynamics.ActiveReports.TextBox
        Me.Line5 = New DataDynamics.ActiveReports.Line
        Me.Line6 = New DataDynamics.ActiveReports.Line
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Descrizione5 = New DataDynamics.ActiveReports.TextBox
        Me.Grassetto = New DataDynamics.ActiveReports.TextBox
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.GroupHeader2 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter2 = New DataDynamics.ActiveReports.GroupFooter
        Me.LogoFull = New DataDynamics.ActiveReports.Picture
        CType(Me.txtGrassetto1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmaginePagata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleUscitaSaldato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleIngressoSaldato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleUscitaDaSaldare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleIngressoDaSaldare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleUscita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotaleIngresso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grassetto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'txtGrassetto1
        '
        Me.txtGrassetto1.DataField = "Grassetto"
        resources.ApplyResources(Me.txtGrassetto1, "txtGrassetto1")
        Me.txtGrassetto1.Name = "txtGrassetto1"
        Me.txtGrassetto1.Visible = False
        '
        'Pagine
        '
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        resources.ApplyResources(Me.Pagine, "Pagine")
        Me.Pagine.Name = "Pagine"
        Me.Pagine.Visible = False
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
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.Silver
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.47441!
        Me.Line1.Y1 = 0.3094488!
        Me.Line1.Y2 = 0.3094488!
        '
        'Descrizione3
        '
        Me.Descrizione3.DataField = "Descrizione3"
        resources.ApplyResources(Me.Descrizione3, "Descrizione3")
        Me.Descrizione3.Name = "Descrizione3"
        '
        'Descrizione4
        '
        Me.Descrizione4.DataField = "Descrizione4"
        resources.ApplyResources(Me.Descrizione4, "Descrizione4")
        Me.Descrizione4.Name = "Descrizione4"
        '
        'Descrizione2
        '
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
        'LineaDivisoria
        '
        resources.ApplyResources(Me.LineaDivisoria, "LineaDivisoria")
        Me.LineaDivisoria.LineColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.LineaDivisoria.LineWeight = 1.0!
        Me.LineaDivisoria.Name = "LineaDivisoria"
        Me.LineaDivisoria.X1 = 0.0972441!
        Me.LineaDivisoria.X2 = 7.42441!
        Me.LineaDivisoria.Y1 = 0!
        Me.LineaDivisoria.Y2 = 0!
        '
        'Riga1
        '
        resources.ApplyResources(Me.Riga1, "Riga1")
        Me.Riga1.Name = "Riga1"
        '
        'Riga2
        '
        resources.ApplyResources(Me.Riga2, "Riga2")
        Me.Riga2.Name = "Riga2"
        '
        'ImmaginePagata
        '
        resources.ApplyResources(Me.ImmaginePagata, "ImmaginePagata")
        Me.ImmaginePagata.ImageData = CType(resources.GetObject("ImmaginePagata.ImageData"), System.IO.Stream)
        Me.ImmaginePagata.Name = "ImmaginePagata"
        Me.ImmaginePagata.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TotaleUscitaSaldato
        '
        resources.ApplyResources(Me.TotaleUscitaSaldato, "TotaleUscitaSaldato")
        Me.TotaleUscitaSaldato.Name = "TotaleUscitaSaldato"
        '
        'TotaleIngressoSaldato
        '
        resources.ApplyResources(Me.TotaleIngressoSaldato, "TotaleIngressoSaldato")
        Me.TotaleIngressoSaldato.Name = "TotaleIngressoSaldato"
        '
        'TotaleUscitaDaSaldare
        '
        resources.ApplyResources(Me.TotaleUscitaDaSaldare, "TotaleUscitaDaSaldare")
        Me.TotaleUscitaDaSaldare.Name = "TotaleUscitaDaSaldare"
        '
        'TotaleIngressoDaSaldare
        '
        resources.ApplyResources(Me.TotaleIngressoDaSaldare, "TotaleIngressoDaSaldare")
        Me.TotaleIngressoDaSaldare.Name = "TotaleIngressoDaSaldare"
        '
        'TotaleUscita
        '
        resources.ApplyResources(Me.TotaleUscita, "TotaleUscita")
        Me.TotaleUscita.Name = "TotaleUscita"
        '
        'TotaleIngresso
        '
        resources.ApplyResources(Me.TotaleIngresso, "TotaleIngresso")
        Me.TotaleIngresso.Name = "TotaleIngresso"
        '
        'Line5
        '
        resources.ApplyResources(Me.Line5, "Line5")
        Me.Line5.LineColor = System.Drawing.Color.Silver
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.X1 = 5.029922!
        Me.Line5.X2 = 7.269685!
        Me.Line5.Y1 = 0.5610237!
        Me.Line5.Y2 = 0.5610236!
        '
        'Line6
        '
        resources.ApplyResources(Me.Line6, "Line6")
        Me.Line6.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Line6.LineWeight = 2.0!
        Me.Line6.Name = "Line6"
        Me.Line6.X1 = 0.1535433!
        Me.Line6.X2 = 7.335042!
        Me.Line6.Y1 = 0.1637796!
        Me.Line6.Y2 = 0.1637796!
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Descrizione5
        '
        Me.Descrizione5.DataField = "Descrizione5"
        resources.ApplyResources(Me.Descrizione5, "Descrizione5")
        Me.Descrizione5.Name = "Descrizione5"
        '
        'Grassetto
        '
        Me.Grassetto.DataField = "Grassetto"
        resources.ApplyResources(Me.Grassetto, "Grassetto")
        Me.Grassetto.Name = "Grassetto"
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.Pagine, Me.LogoFull})
        Me.PageHeader1.Height = 1.575951!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtGrassetto1, Me.Descrizione3, Me.Descrizione4, Me.Descrizione2, Me.Descrizione1, Me.LineaDivisoria, Me.ImmaginePagata, Me.Descrizione5, Me.Grassetto})
        Me.Detail1.Height = 0.211565!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.229823!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Riga1, Me.Riga2})
        Me.GroupHeader1.Height = 0.4375!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Visible = False
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label7, Me.Label10, Me.Label11, Me.TotaleUscitaSaldato, Me.TotaleIngressoSaldato, Me.TotaleUscitaDaSaldare, Me.TotaleIngressoDaSaldare, Me.TotaleUscita, Me.TotaleIngresso, Me.Line5, Me.Line6})
        Me.GroupFooter1.Height = 1.074475!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line1, Me.Label1})
        Me.GroupHeader2.Height = 0.3363683!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Height = 0.25!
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
        'StampaRitenuteDAcconto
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
        Me.PrintWidth = 7.480315!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader2)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal;" & _
                    " font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: itali" & _
                    "c", "Heading2", "Normal"))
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
        CType(Me.Descrizione3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmaginePagata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleUscitaSaldato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleIngressoSaldato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleUscitaDaSaldare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleIngressoDaSaldare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotaleIngresso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grassetto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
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
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Descrizione3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Descrizione4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Descrizione2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Descrizione1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaDivisoria As DataDynamics.ActiveReports.Line
    Private WithEvents GroupHeader2 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter2 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents ImmaginePagata As DataDynamics.ActiveReports.Picture
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents Label11 As DataDynamics.ActiveReports.Label
    Private WithEvents TotaleUscitaSaldato As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleIngressoSaldato As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleUscitaDaSaldare As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleIngressoDaSaldare As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleUscita As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleIngresso As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line5 As DataDynamics.ActiveReports.Line
    Private WithEvents Line6 As DataDynamics.ActiveReports.Line
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Descrizione5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Grassetto As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
End Class
