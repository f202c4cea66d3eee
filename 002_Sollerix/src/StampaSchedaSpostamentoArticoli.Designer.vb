<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaSchedaSpostamentoArticoli
    Inherits DataDynamics.ActiveReports.ActiveReport
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    'ActiveReports sostituisce il metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaSchedaSpostamentoArticoli))
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.LabelCodice = New DataDynamics.ActiveReports.Label
        Me.LabelDescrizione = New DataDynamics.ActiveReports.Label
        Me.LabelUM = New DataDynamics.ActiveReports.Label
        Me.LabelPrezzo = New DataDynamics.ActiveReports.Label
        Me.Codice = New DataDynamics.ActiveReports.TextBox
        Me.Descrizione = New DataDynamics.ActiveReports.TextBox
        Me.UM = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
        Me.Logo = New DataDynamics.ActiveReports.Picture
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox
        Me.Info1 = New DataDynamics.ActiveReports.Label
        Me.Sconto1 = New DataDynamics.ActiveReports.TextBox
        Me.Sconto2 = New DataDynamics.ActiveReports.TextBox
        Me.Qta = New DataDynamics.ActiveReports.TextBox
        Me.Label33 = New DataDynamics.ActiveReports.Label
        Me.Label88 = New DataDynamics.ActiveReports.Label
        Me.MagazzinoPartenza = New DataDynamics.ActiveReports.TextBox
        Me.MagazzinoArrivo = New DataDynamics.ActiveReports.TextBox
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        Me.LogoFull = New DataDynamics.ActiveReports.Picture
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelCodice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPrezzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconto1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Qta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MagazzinoPartenza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MagazzinoArrivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BeginInit()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LabelCodice
        '
        resources.ApplyResources(Me.LabelCodice, "LabelCodice")
        Me.LabelCodice.Name = "LabelCodice"
        '
        'LabelDescrizione
        '
        resources.ApplyResources(Me.LabelDescrizione, "LabelDescrizione")
        Me.LabelDescrizione.Name = "LabelDescrizione"
        '
        'LabelUM
        '
        resources.ApplyResources(Me.LabelUM, "LabelUM")
        Me.LabelUM.Name = "LabelUM"
        '
        'LabelPrezzo
        '
        resources.ApplyResources(Me.LabelPrezzo, "LabelPrezzo")
        Me.LabelPrezzo.Name = "LabelPrezzo"
        '
        'Codice
        '
        Me.Codice.DataField = "Descrizione1"
        resources.ApplyResources(Me.Codice, "Codice")
        Me.Codice.Name = "Codice"
        '
        'Descrizione
        '
        Me.Descrizione.CanGrow = False
        Me.Descrizione.DataField = "Descrizione2"
        resources.ApplyResources(Me.Descrizione, "Descrizione")
        Me.Descrizione.Name = "Descrizione"
        '
        'UM
        '
        Me.UM.DataField = "Descrizione3"
        resources.ApplyResources(Me.UM, "UM")
        Me.UM.Name = "UM"
        '
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.Gainsboro
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.04330757!
        Me.Line1.X2 = 7.374411!
        Me.Line1.Y1 = 0.1929134!
        Me.Line1.Y2 = 0.1929134!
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
        'Info1
        '
        resources.ApplyResources(Me.Info1, "Info1")
        Me.Info1.Name = "Info1"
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
        'Qta
        '
        Me.Qta.DataField = "Descrizione4"
        resources.ApplyResources(Me.Qta, "Qta")
        Me.Qta.Name = "Qta"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'MagazzinoPartenza
        '
        Me.MagazzinoPartenza.DataField = "Descrizione5"
        resources.ApplyResources(Me.MagazzinoPartenza, "MagazzinoPartenza")
        Me.MagazzinoPartenza.Name = "MagazzinoPartenza"
        '
        'MagazzinoArrivo
        '
        Me.MagazzinoArrivo.DataField = "Descrizione6"
        resources.ApplyResources(Me.MagazzinoArrivo, "MagazzinoArrivo")
        Me.MagazzinoArrivo.Name = "MagazzinoArrivo"
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.LabelCodice, Me.LabelDescrizione, Me.LabelUM, Me.LabelPrezzo, Me.Pagine, Me.Info1, Me.Label33, Me.Label88})
        Me.PageHeader1.Height = 0.8259512!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Codice, Me.Descrizione, Me.UM, Me.Line1, Me.Sconto1, Me.Sconto2, Me.Qta, Me.MagazzinoPartenza, Me.MagazzinoArrivo})
        Me.Detail1.Height = 0.1876804!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.2158797!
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
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = False
        '
        'StampaSchedaSpostamentoArticoli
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
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; fo" & _
                    "nt-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelCodice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPrezzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconto1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Qta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MagazzinoPartenza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MagazzinoArrivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EndInit()

    End Sub
    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents LabelCodice As DataDynamics.ActiveReports.Label
    Private WithEvents LabelDescrizione As DataDynamics.ActiveReports.Label
    Private WithEvents LabelUM As DataDynamics.ActiveReports.Label
    Private WithEvents LabelPrezzo As DataDynamics.ActiveReports.Label
    Private WithEvents Codice As DataDynamics.ActiveReports.TextBox
    Private WithEvents Descrizione As DataDynamics.ActiveReports.TextBox
    Private WithEvents UM As DataDynamics.ActiveReports.TextBox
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
    Private WithEvents Info1 As DataDynamics.ActiveReports.Label
    Private WithEvents Sconto1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Sconto2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Qta As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label33 As DataDynamics.ActiveReports.Label
    Private WithEvents Label88 As DataDynamics.ActiveReports.Label
    Private WithEvents MagazzinoPartenza As DataDynamics.ActiveReports.TextBox
    Private WithEvents MagazzinoArrivo As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
End Class
