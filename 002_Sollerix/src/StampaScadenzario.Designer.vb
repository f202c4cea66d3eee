<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaScadenzario
    Inherits DataDynamics.ActiveReports.ActiveReport

  'Usato da Progettazione report.
  Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
  Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
  Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
  Friend WithEvents Field1 As DataDynamics.ActiveReports.Field
  Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
  Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
    End If
    MyBase.Dispose(disposing)
  End Sub

  'NOTA: la procedura che segue è richiesta da Progettazione report
  'Può essere modificata in Progettazione report.  
  'Non modificarla mediante l'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaScadenzario))
    Dim OleDBDataSource1 As DataDynamics.ActiveReports.DataSources.OleDBDataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
    Me.Label1 = New DataDynamics.ActiveReports.Label
    Me.LabelData = New DataDynamics.ActiveReports.Label
    Me.LabelAnagrafica = New DataDynamics.ActiveReports.Label
    Me.LabelDescrizione = New DataDynamics.ActiveReports.Label
    Me.LabelRiferimento = New DataDynamics.ActiveReports.Label
    Me.LabelDare = New DataDynamics.ActiveReports.Label
    Me.LabelAvere = New DataDynamics.ActiveReports.Label
    Me.LabelResiduo = New DataDynamics.ActiveReports.Label
    Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
    Me.PagatoDare = New DataDynamics.ActiveReports.TextBox
    Me.PagatoAvere = New DataDynamics.ActiveReports.TextBox
    Me.PagatoSaldo = New DataDynamics.ActiveReports.TextBox
    Me.Label9 = New DataDynamics.ActiveReports.Label
    Me.ResiduoDare = New DataDynamics.ActiveReports.TextBox
    Me.ResiduoAvere = New DataDynamics.ActiveReports.TextBox
    Me.ResiduoSaldo = New DataDynamics.ActiveReports.TextBox
    Me.Label10 = New DataDynamics.ActiveReports.Label
    Me.TotaleDare = New DataDynamics.ActiveReports.TextBox
    Me.TotaleAvere = New DataDynamics.ActiveReports.TextBox
    Me.Saldo = New DataDynamics.ActiveReports.TextBox
    Me.Label11 = New DataDynamics.ActiveReports.Label
    Me.Label12 = New DataDynamics.ActiveReports.Label
    Me.Label13 = New DataDynamics.ActiveReports.Label
    Me.Label14 = New DataDynamics.ActiveReports.Label
    Me.Label15 = New DataDynamics.ActiveReports.Label
    Me.Label16 = New DataDynamics.ActiveReports.Label
    Me.Label17 = New DataDynamics.ActiveReports.Label
    Me.Label18 = New DataDynamics.ActiveReports.Label
    Me.Label19 = New DataDynamics.ActiveReports.Label
    Me.Label20 = New DataDynamics.ActiveReports.Label
    Me.Logo = New DataDynamics.ActiveReports.Picture
    Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox
    Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox
    Me.LineaIntestazione = New DataDynamics.ActiveReports.Line
    Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox
    Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox
    Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox
    Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox
    Me.Data = New DataDynamics.ActiveReports.TextBox
    Me.Anagrafica = New DataDynamics.ActiveReports.TextBox
    Me.Descrizione = New DataDynamics.ActiveReports.TextBox
    Me.Riferimento = New DataDynamics.ActiveReports.TextBox
    Me.Dare = New DataDynamics.ActiveReports.TextBox
    Me.Avere = New DataDynamics.ActiveReports.TextBox
    Me.ResiduoDaPagare = New DataDynamics.ActiveReports.TextBox
    Me.Line1 = New DataDynamics.ActiveReports.Line
    Me.LabelPagamento = New DataDynamics.ActiveReports.Label
    Me.LabelBanca = New DataDynamics.ActiveReports.Label
    Me.Pagamento = New DataDynamics.ActiveReports.TextBox
    Me.Banca = New DataDynamics.ActiveReports.TextBox
    Me.DataDiStampa = New DataDynamics.ActiveReports.TextBox
    Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
    Me.Detail1 = New DataDynamics.ActiveReports.Detail
    Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
    Me.Field1 = New DataDynamics.ActiveReports.Field
    Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
    Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
    Me.LogoFull = New DataDynamics.ActiveReports.Picture
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelData, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelAnagrafica, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelRiferimento, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelDare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelAvere, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelResiduo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PagatoDare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PagatoAvere, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PagatoSaldo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ResiduoDare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ResiduoAvere, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ResiduoSaldo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TotaleDare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TotaleAvere, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Saldo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Anagrafica, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Riferimento, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Dare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Avere, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ResiduoDaPagare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LabelBanca, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Pagamento, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Banca, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DataDiStampa, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Label1
    ' 
    resources.ApplyResources(Me.Label1, "Label1") 
    Me.Label1.Name = "Label1" 
    '
    'LabelData
    ' 
    resources.ApplyResources(Me.LabelData, "LabelData") 
    Me.LabelData.Name = "LabelData" 
    '
    'LabelAnagrafica
    ' 
    resources.ApplyResources(Me.LabelAnagrafica, "LabelAnagrafica") 
    Me.LabelAnagrafica.Name = "LabelAnagrafica" 
    '
    'LabelDescrizione
    ' 
    resources.ApplyResources(Me.LabelDescrizione, "LabelDescrizione") 
    Me.LabelDescrizione.Name = "LabelDescrizione" 
    '
    'LabelRiferimento
    ' 
    resources.ApplyResources(Me.LabelRiferimento, "LabelRiferimento") 
    Me.LabelRiferimento.Name = "LabelRiferimento" 
    '
    'LabelDare
    ' 
    resources.ApplyResources(Me.LabelDare, "LabelDare") 
    Me.LabelDare.Name = "LabelDare" 
    '
    'LabelAvere
    ' 
    resources.ApplyResources(Me.LabelAvere, "LabelAvere") 
    Me.LabelAvere.Name = "LabelAvere" 
    '
    'LabelResiduo
    ' 
    resources.ApplyResources(Me.LabelResiduo, "LabelResiduo") 
    Me.LabelResiduo.Name = "LabelResiduo" 
    '
    'Pagine
    ' 
    Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}" 
    resources.ApplyResources(Me.Pagine, "Pagine") 
    Me.Pagine.Name = "Pagine" 
    '
    'PagatoDare
    ' 
    resources.ApplyResources(Me.PagatoDare, "PagatoDare") 
    Me.PagatoDare.Name = "PagatoDare" 
    '
    'PagatoAvere
    ' 
    resources.ApplyResources(Me.PagatoAvere, "PagatoAvere") 
    Me.PagatoAvere.Name = "PagatoAvere" 
    '
    'PagatoSaldo
    ' 
    resources.ApplyResources(Me.PagatoSaldo, "PagatoSaldo") 
    Me.PagatoSaldo.Name = "PagatoSaldo" 
    '
    'Label9
    ' 
    resources.ApplyResources(Me.Label9, "Label9") 
    Me.Label9.Name = "Label9" 
    '
    'ResiduoDare
    ' 
    resources.ApplyResources(Me.ResiduoDare, "ResiduoDare") 
    Me.ResiduoDare.Name = "ResiduoDare" 
    '
    'ResiduoAvere
    ' 
    resources.ApplyResources(Me.ResiduoAvere, "ResiduoAvere") 
    Me.ResiduoAvere.Name = "ResiduoAvere" 
    '
    'ResiduoSaldo
    ' 
    resources.ApplyResources(Me.ResiduoSaldo, "ResiduoSaldo") 
    Me.ResiduoSaldo.Name = "ResiduoSaldo" 
    '
    'Label10
    ' 
    resources.ApplyResources(Me.Label10, "Label10") 
    Me.Label10.Name = "Label10" 
    '
    'TotaleDare
    ' 
    resources.ApplyResources(Me.TotaleDare, "TotaleDare") 
    Me.TotaleDare.Name = "TotaleDare" 
    '
    'TotaleAvere
    ' 
    resources.ApplyResources(Me.TotaleAvere, "TotaleAvere") 
    Me.TotaleAvere.Name = "TotaleAvere" 
    '
    'Saldo
    ' 
    resources.ApplyResources(Me.Saldo, "Saldo") 
    Me.Saldo.Name = "Saldo" 
    '
    'Label11
    ' 
    resources.ApplyResources(Me.Label11, "Label11") 
    Me.Label11.Name = "Label11" 
    '
    'Label12
    ' 
    resources.ApplyResources(Me.Label12, "Label12") 
    Me.Label12.Name = "Label12" 
    '
    'Label13
    ' 
    resources.ApplyResources(Me.Label13, "Label13") 
    Me.Label13.Name = "Label13" 
    '
    'Label14
    ' 
    resources.ApplyResources(Me.Label14, "Label14") 
    Me.Label14.Name = "Label14" 
    '
    'Label15
    ' 
    resources.ApplyResources(Me.Label15, "Label15") 
    Me.Label15.Name = "Label15" 
    '
    'Label16
    ' 
    resources.ApplyResources(Me.Label16, "Label16") 
    Me.Label16.Name = "Label16" 
    '
    'Label17
    ' 
    resources.ApplyResources(Me.Label17, "Label17") 
    Me.Label17.Name = "Label17" 
    '
    'Label18
    ' 
    resources.ApplyResources(Me.Label18, "Label18") 
    Me.Label18.Name = "Label18" 
    '
    'Label19
    ' 
    resources.ApplyResources(Me.Label19, "Label19") 
    Me.Label19.Name = "Label19" 
    '
    'Label20
    ' 
    resources.ApplyResources(Me.Label20, "Label20") 
    Me.Label20.Name = "Label20" 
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
    Me.LineaIntestazione.LineWeight = 3! 
    Me.LineaIntestazione.Name = "LineaIntestazione" 
    Me.LineaIntestazione.X1 = 2.106299! 
    Me.LineaIntestazione.X2 = 10.77913! 
    Me.LineaIntestazione.Y1 = 0.4220473! 
    Me.LineaIntestazione.Y2 = 0.423622! 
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
    'Data
    ' 
    Me.Data.DataField = "Data" 
    resources.ApplyResources(Me.Data, "Data") 
    Me.Data.Name = "Data" 
    '
    'Anagrafica
    ' 
    Me.Anagrafica.DataField = "Anagrafica" 
    resources.ApplyResources(Me.Anagrafica, "Anagrafica") 
    Me.Anagrafica.Name = "Anagrafica" 
    '
    'Descrizione
    ' 
    Me.Descrizione.DataField = "Descrizione255" 
    resources.ApplyResources(Me.Descrizione, "Descrizione") 
    Me.Descrizione.Name = "Descrizione" 
    '
    'Riferimento
    ' 
    Me.Riferimento.DataField = "Riferimento" 
    resources.ApplyResources(Me.Riferimento, "Riferimento") 
    Me.Riferimento.Name = "Riferimento" 
    '
    'Dare
    ' 
    Me.Dare.DataField = "Dare" 
    resources.ApplyResources(Me.Dare, "Dare") 
    Me.Dare.Name = "Dare" 
    '
    'Avere
    ' 
    Me.Avere.DataField = "Avere" 
    resources.ApplyResources(Me.Avere, "Avere") 
    Me.Avere.Name = "Avere" 
    '
    'ResiduoDaPagare
    ' 
    Me.ResiduoDaPagare.DataField = "ResiduoDaPagare" 
    resources.ApplyResources(Me.ResiduoDaPagare, "ResiduoDaPagare") 
    Me.ResiduoDaPagare.Name = "ResiduoDaPagare" 
    '
    'Line1
    ' 
    resources.ApplyResources(Me.Line1, "Line1") 
    Me.Line1.LineColor = System.Drawing.Color.DarkGray 
    Me.Line1.LineWeight = 1! 
    Me.Line1.Name = "Line1" 
    Me.Line1.X1 = 0.08188977! 
    Me.Line1.X2 = 10.78125! 
    Me.Line1.Y1 = 0.1779528! 
    Me.Line1.Y2 = 0.1794291! 
    '
    'LabelPagamento
    ' 
    resources.ApplyResources(Me.LabelPagamento, "LabelPagamento") 
    Me.LabelPagamento.Name = "LabelPagamento" 
    '
    'LabelBanca
    ' 
    resources.ApplyResources(Me.LabelBanca, "LabelBanca") 
    Me.LabelBanca.Name = "LabelBanca" 
    '
    'Pagamento
    ' 
    Me.Pagamento.DataField = "Pagamento" 
    resources.ApplyResources(Me.Pagamento, "Pagamento") 
    Me.Pagamento.Name = "Pagamento" 
    '
    'Banca
    ' 
    Me.Banca.DataField = "Banca" 
    resources.ApplyResources(Me.Banca, "Banca") 
    Me.Banca.Name = "Banca" 
    '
    'DataDiStampa
    ' 
    resources.ApplyResources(Me.DataDiStampa, "DataDiStampa") 
    Me.DataDiStampa.Name = "DataDiStampa" 
    '
    'PageHeader1
    ' 
    Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.LabelData, Me.LabelAnagrafica, Me.LabelDescrizione, Me.LabelRiferimento, Me.LabelDare, Me.LabelAvere, Me.LabelResiduo, Me.LabelPagamento, Me.LabelBanca, Me.DataDiStampa}) 
    Me.PageHeader1.Height = 0.7740899! 
    Me.PageHeader1.Name = "PageHeader1" 
    '
    'Detail1
    ' 
    Me.Detail1.ColumnSpacing = 0! 
    Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Data, Me.Anagrafica, Me.Descrizione, Me.Riferimento, Me.Dare, Me.Avere, Me.ResiduoDaPagare, Me.Line1, Me.Pagamento, Me.Banca}) 
    Me.Detail1.Height = 0.2083334! 
    Me.Detail1.Name = "Detail1" 
    '
    'PageFooter1
    ' 
    Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Pagine}) 
    Me.PageFooter1.Height = 0.3369422! 
    Me.PageFooter1.Name = "PageFooter1" 
    '
    'Field1
    ' 
    Me.Field1.DefaultValue = Nothing 
    Me.Field1.FieldType = DataDynamics.ActiveReports.FieldTypeEnum.None 
    Me.Field1.Formula = Nothing 
    Me.Field1.Name = "Field1" 
    Me.Field1.Tag = Nothing 
    '
    'ReportHeader1
    ' 
    Me.ReportHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.LogoFull}) 
    Me.ReportHeader1.Height = 1.530266! 
    Me.ReportHeader1.Name = "ReportHeader1" 
    '
    'ReportFooter1
    ' 
    Me.ReportFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.PagatoDare, Me.PagatoAvere, Me.PagatoSaldo, Me.Label9, Me.ResiduoDare, Me.ResiduoAvere, Me.ResiduoSaldo, Me.Label10, Me.TotaleDare, Me.TotaleAvere, Me.Saldo, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20}) 
    Me.ReportFooter1.Height = 0.8036417! 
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
    ' StampaScadenzario
    ' 
    Me.MasterReport = false
    Me.CalculatedFields.Add(Me.Field1) 
    OleDBDataSource1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Users\utente\Documents\Archivi Sollerix\Archivio.ftt;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    OleDBDataSource1.SQL = "Select * FROM TabellaConfigurazioni, TabellaLogoAzienda, TabellaScadenze"
    Me.DataSource = OleDBDataSource1
    Me.PageSettings.DefaultPaperSize = False
    Me.PageSettings.Margins.Bottom = 0.3937007!
    Me.PageSettings.Margins.Left = 0.3937007!
    Me.PageSettings.Margins.Right = 0.3937007!
    Me.PageSettings.Margins.Top = 0.3937007!
    Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
    Me.PageSettings.PaperHeight = 11.69291!
    Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
    Me.PageSettings.PaperWidth = 8.267716!
    Me.PrintWidth = 10.87402!
    Me.ScriptLanguage = "VB.NET"
    Me.Sections.Add(ReportHeader1)
    Me.Sections.Add(Me.PageHeader1)
    Me.Sections.Add(Me.Detail1)
    Me.Sections.Add(PageFooter1)
    Me.Sections.Add(ReportFooter1)
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norm"& _
                "al; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita"& _
                "lic", "Heading2", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelData, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelAnagrafica, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelRiferimento, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelDare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelAvere, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelResiduo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PagatoDare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PagatoAvere, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PagatoSaldo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ResiduoDare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ResiduoAvere, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ResiduoSaldo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TotaleDare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TotaleAvere, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Saldo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Anagrafica, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Riferimento, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Dare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Avere, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ResiduoDaPagare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelPagamento, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LabelBanca, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Pagamento, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Banca, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DataDiStampa, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub 
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents LabelData As DataDynamics.ActiveReports.Label
    Private WithEvents LabelAnagrafica As DataDynamics.ActiveReports.Label
    Private WithEvents LabelDescrizione As DataDynamics.ActiveReports.Label
    Private WithEvents LabelRiferimento As DataDynamics.ActiveReports.Label
    Private WithEvents LabelDare As DataDynamics.ActiveReports.Label
    Private WithEvents LabelAvere As DataDynamics.ActiveReports.Label
    Private WithEvents LabelResiduo As DataDynamics.ActiveReports.Label
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents PagatoDare As DataDynamics.ActiveReports.TextBox
    Private WithEvents PagatoAvere As DataDynamics.ActiveReports.TextBox
    Private WithEvents PagatoSaldo As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label9 As DataDynamics.ActiveReports.Label
    Private WithEvents ResiduoDare As DataDynamics.ActiveReports.TextBox
    Private WithEvents ResiduoAvere As DataDynamics.ActiveReports.TextBox
    Private WithEvents ResiduoSaldo As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents TotaleDare As DataDynamics.ActiveReports.TextBox
    Private WithEvents TotaleAvere As DataDynamics.ActiveReports.TextBox
    Private WithEvents Saldo As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label11 As DataDynamics.ActiveReports.Label
    Private WithEvents Label12 As DataDynamics.ActiveReports.Label
    Private WithEvents Label13 As DataDynamics.ActiveReports.Label
    Private WithEvents Label14 As DataDynamics.ActiveReports.Label
    Private WithEvents Label15 As DataDynamics.ActiveReports.Label
    Private WithEvents Label16 As DataDynamics.ActiveReports.Label
    Private WithEvents Label17 As DataDynamics.ActiveReports.Label
    Private WithEvents Label18 As DataDynamics.ActiveReports.Label
    Private WithEvents Label19 As DataDynamics.ActiveReports.Label
    Private WithEvents Label20 As DataDynamics.ActiveReports.Label
    Private WithEvents Logo As DataDynamics.ActiveReports.Picture
    Private WithEvents Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaIntestazione As DataDynamics.ActiveReports.Line
    Private WithEvents Intestazione_Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga5 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Data As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Anagrafica As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Descrizione As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Riferimento As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Dare As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Avere As DataDynamics.ActiveReports.TextBox
    Friend WithEvents ResiduoDaPagare As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
  Private WithEvents LabelPagamento As DataDynamics.ActiveReports.Label
  Private WithEvents LabelBanca As DataDynamics.ActiveReports.Label
  Private WithEvents Pagamento As DataDynamics.ActiveReports.TextBox
  Private WithEvents Banca As DataDynamics.ActiveReports.TextBox
  Private WithEvents DataDiStampa As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
End Class
