<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaInventario
    Inherits DataDynamics.ActiveReports.ActiveReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Active Reports Designer
    'It can be modified using the Active Reports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaInventario))
        Dim OleDBDataSource1 As DataDynamics.ActiveReports.DataSources.OleDBDataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.CodiceInventario = New DataDynamics.ActiveReports.TextBox
        Me.TipoInventario = New DataDynamics.ActiveReports.TextBox
        Me.NumeroInventario = New DataDynamics.ActiveReports.TextBox
        Me.DataInventario = New DataDynamics.ActiveReports.TextBox
        Me.DataRiferimentoInventario = New DataDynamics.ActiveReports.TextBox
        Me.LabelCodice = New DataDynamics.ActiveReports.Label
        Me.LabelDescrizione = New DataDynamics.ActiveReports.Label
        Me.LabelUM = New DataDynamics.ActiveReports.Label
        Me.LabelPrezzoAcquisto = New DataDynamics.ActiveReports.Label
        Me.LabelIva = New DataDynamics.ActiveReports.Label
        Me.LabelQtaEffettiva = New DataDynamics.ActiveReports.Label
        Me.Shape1 = New DataDynamics.ActiveReports.Shape
        Me.Codice = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Descrizione = New DataDynamics.ActiveReports.TextBox
        Me.UM = New DataDynamics.ActiveReports.TextBox
        Me.Prezzo = New DataDynamics.ActiveReports.TextBox
        Me.ValoreIva = New DataDynamics.ActiveReports.TextBox
        Me.QtaEffettiva = New DataDynamics.ActiveReports.TextBox
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
        Me.Logo = New DataDynamics.ActiveReports.Picture
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox
        Me.ValoreInventario = New DataDynamics.ActiveReports.TextBox
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.Sconti = New DataDynamics.ActiveReports.TextBox
        Me.Sconto1Acquisto = New DataDynamics.ActiveReports.TextBox
        Me.Sconto2Acquisto = New DataDynamics.ActiveReports.TextBox
        Me.LogoFull = New DataDynamics.ActiveReports.Picture
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumeroInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataRiferimentoInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelCodice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPrezzoAcquisto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelQtaEffettiva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Prezzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValoreIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtaEffettiva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValoreInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconto1Acquisto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconto2Acquisto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'CodiceInventario
        '
        Me.CodiceInventario.DataField = "CodiceInventario"
        resources.ApplyResources(Me.CodiceInventario, "CodiceInventario")
        Me.CodiceInventario.Name = "CodiceInventario"
        '
        'TipoInventario
        '
        Me.TipoInventario.DataField = "TipoInventario"
        resources.ApplyResources(Me.TipoInventario, "TipoInventario")
        Me.TipoInventario.Name = "TipoInventario"
        '
        'NumeroInventario
        '
        Me.NumeroInventario.DataField = "NumeroInventario"
        resources.ApplyResources(Me.NumeroInventario, "NumeroInventario")
        Me.NumeroInventario.Name = "NumeroInventario"
        '
        'DataInventario
        '
        Me.DataInventario.DataField = "DataInventario"
        resources.ApplyResources(Me.DataInventario, "DataInventario")
        Me.DataInventario.Name = "DataInventario"
        '
        'DataRiferimentoInventario
        '
        Me.DataRiferimentoInventario.DataField = "DataRiferimentoInventario"
        resources.ApplyResources(Me.DataRiferimentoInventario, "DataRiferimentoInventario")
        Me.DataRiferimentoInventario.Name = "DataRiferimentoInventario"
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
        'LabelPrezzoAcquisto
        '
        resources.ApplyResources(Me.LabelPrezzoAcquisto, "LabelPrezzoAcquisto")
        Me.LabelPrezzoAcquisto.Name = "LabelPrezzoAcquisto"
        '
        'LabelIva
        '
        resources.ApplyResources(Me.LabelIva, "LabelIva")
        Me.LabelIva.Name = "LabelIva"
        '
        'LabelQtaEffettiva
        '
        resources.ApplyResources(Me.LabelQtaEffettiva, "LabelQtaEffettiva")
        Me.LabelQtaEffettiva.Name = "LabelQtaEffettiva"
        '
        'Shape1
        '
        resources.ApplyResources(Me.Shape1, "Shape1")
        Me.Shape1.LineColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = 9.999999!
        '
        'Codice
        '
        Me.Codice.DataField = "Codice"
        resources.ApplyResources(Me.Codice, "Codice")
        Me.Codice.Name = "Codice"
        '
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.Silver
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.08464567!
        Me.Line1.X2 = 7.279527!
        Me.Line1.Y1 = 0.1897638!
        Me.Line1.Y2 = 0.1909449!
        '
        'Descrizione
        '
        Me.Descrizione.DataField = "Descrizione"
        resources.ApplyResources(Me.Descrizione, "Descrizione")
        Me.Descrizione.Name = "Descrizione"
        '
        'UM
        '
        Me.UM.DataField = "UM"
        resources.ApplyResources(Me.UM, "UM")
        Me.UM.Name = "UM"
        '
        'Prezzo
        '
        Me.Prezzo.DataField = "Prezzo"
        resources.ApplyResources(Me.Prezzo, "Prezzo")
        Me.Prezzo.Name = "Prezzo"
        '
        'ValoreIva
        '
        Me.ValoreIva.DataField = "ValoreIva"
        resources.ApplyResources(Me.ValoreIva, "ValoreIva")
        Me.ValoreIva.Name = "ValoreIva"
        '
        'QtaEffettiva
        '
        Me.QtaEffettiva.DataField = "QtaEffettiva"
        resources.ApplyResources(Me.QtaEffettiva, "QtaEffettiva")
        Me.QtaEffettiva.Name = "QtaEffettiva"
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
        Me.LineaIntestazione.X1 = 2.106299!
        Me.LineaIntestazione.X2 = 7.340159!
        Me.LineaIntestazione.Y1 = 0.4220473!
        Me.LineaIntestazione.Y2 = 0.4236221!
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
        'ValoreInventario
        '
        resources.ApplyResources(Me.ValoreInventario, "ValoreInventario")
        Me.ValoreInventario.Name = "ValoreInventario"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Sconti
        '
        Me.Sconti.DataField = "ScontoAcquistoTEXT"
        resources.ApplyResources(Me.Sconti, "Sconti")
        Me.Sconti.Name = "Sconti"
        '
        'Sconto1Acquisto
        '
        Me.Sconto1Acquisto.DataField = "Sconto1Acquisto"
        resources.ApplyResources(Me.Sconto1Acquisto, "Sconto1Acquisto")
        Me.Sconto1Acquisto.Name = "Sconto1Acquisto"
        '
        'Sconto2Acquisto
        '
        Me.Sconto2Acquisto.DataField = "Sconto2Acquisto"
        resources.ApplyResources(Me.Sconto2Acquisto, "Sconto2Acquisto")
        Me.Sconto2Acquisto.Name = "Sconto2Acquisto"
        '
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = False
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Shape1, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.CodiceInventario, Me.TipoInventario, Me.NumeroInventario, Me.DataInventario, Me.DataRiferimentoInventario, Me.LabelCodice, Me.LabelDescrizione, Me.LabelUM, Me.LabelPrezzoAcquisto, Me.LabelIva, Me.LabelQtaEffettiva, Me.Pagine, Me.Label7})
        Me.PageHeader1.Height = 0.9622048!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Codice, Me.Line1, Me.Descrizione, Me.UM, Me.Prezzo, Me.ValoreIva, Me.QtaEffettiva, Me.Sconti, Me.Sconto1Acquisto, Me.Sconto2Acquisto})
        Me.Detail1.Height = 0.1979164!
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
        Me.ReportFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.ValoreInventario})
        Me.ReportFooter1.Height = 0.34375!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'StampaInventario
        '
        Me.MasterReport = False
        OleDBDataSource1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=F:\SVILUPPO\Sollerix 2012\Progetto\B" & _
            "in\Debug\Azienda1.ftt;Jet OLEDB:Database Password=DATABASE_PASSWORD_PLACEHOLDER"
        OleDBDataSource1.SQL = "Select * FROM TabellaConfigurazioni, TabellaLogoAzienda, TabellaInventario,  TabellaRigheInventario"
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
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumeroInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataRiferimentoInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelCodice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPrezzoAcquisto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelQtaEffettiva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Prezzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValoreIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtaEffettiva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValoreInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconto1Acquisto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconto2Acquisto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents CodiceInventario As DataDynamics.ActiveReports.TextBox
    Private WithEvents TipoInventario As DataDynamics.ActiveReports.TextBox
    Private WithEvents NumeroInventario As DataDynamics.ActiveReports.TextBox
    Private WithEvents DataInventario As DataDynamics.ActiveReports.TextBox
    Private WithEvents DataRiferimentoInventario As DataDynamics.ActiveReports.TextBox
    Private WithEvents LabelCodice As DataDynamics.ActiveReports.Label
    Private WithEvents LabelDescrizione As DataDynamics.ActiveReports.Label
    Private WithEvents LabelUM As DataDynamics.ActiveReports.Label
    Private WithEvents LabelPrezzoAcquisto As DataDynamics.ActiveReports.Label
    Private WithEvents LabelIva As DataDynamics.ActiveReports.Label
    Private WithEvents LabelQtaEffettiva As DataDynamics.ActiveReports.Label
    Private WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    Private WithEvents Codice As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Descrizione As DataDynamics.ActiveReports.TextBox
    Private WithEvents UM As DataDynamics.ActiveReports.TextBox
    Private WithEvents Prezzo As DataDynamics.ActiveReports.TextBox
    Private WithEvents ValoreIva As DataDynamics.ActiveReports.TextBox
    Private WithEvents QtaEffettiva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents Logo As DataDynamics.ActiveReports.Picture
    Private WithEvents Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaIntestazione As DataDynamics.ActiveReports.Line
    Private WithEvents Intestazione_Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents ValoreInventario As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents Sconti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Sconto1Acquisto As DataDynamics.ActiveReports.TextBox
    Private WithEvents Sconto2Acquisto As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
End Class
