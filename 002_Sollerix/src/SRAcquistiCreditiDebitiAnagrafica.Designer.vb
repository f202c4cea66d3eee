<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SRAcquistiCreditiDebitiAnagrafica
    Inherits DataDynamics.ActiveReports.ActiveReport

    'ActiveReport1 overrides dispose to clean up the component list.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SRAcquistiCreditiDebitiAnagrafica))
    Dim OleDBDataSource1 As DataDynamics.ActiveReports.DataSources.OleDBDataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
    Me.Line2 = New DataDynamics.ActiveReports.Line
    Me.Descrizione = New DataDynamics.ActiveReports.TextBox
    Me.Riferimento = New DataDynamics.ActiveReports.TextBox
    Me.TotaleImportoPagato = New DataDynamics.ActiveReports.TextBox
    Me.ResiduoDaPagare = New DataDynamics.ActiveReports.TextBox
    Me.DataScadenza = New DataDynamics.ActiveReports.TextBox
    Me.Line1 = New DataDynamics.ActiveReports.Line
    Me.Dare = New DataDynamics.ActiveReports.TextBox
    Me.Pagamento = New DataDynamics.ActiveReports.TextBox
    Me.Label2 = New DataDynamics.ActiveReports.Label
    Me.Label3 = New DataDynamics.ActiveReports.Label
    Me.Label4 = New DataDynamics.ActiveReports.Label
    Me.Label6 = New DataDynamics.ActiveReports.Label
    Me.Label7 = New DataDynamics.ActiveReports.Label
    Me.Label8 = New DataDynamics.ActiveReports.Label
    Me.Label13 = New DataDynamics.ActiveReports.Label
    Me.TotaleDaPagare = New DataDynamics.ActiveReports.TextBox
    Me.TotalePagato = New DataDynamics.ActiveReports.TextBox
    Me.TotaleDare = New DataDynamics.ActiveReports.TextBox
    Me.Label1 = New DataDynamics.ActiveReports.Label
    Me.Line3 = New DataDynamics.ActiveReports.Line
    Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
    Me.Detail1 = New DataDynamics.ActiveReports.Detail
    Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
    Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
    Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
    CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Riferimento, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TotaleImportoPagato, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ResiduoDaPagare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DataScadenza, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Dare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Pagamento, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TotaleDaPagare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TotalePagato, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TotaleDare, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Line2
    '
    resources.ApplyResources(Me.Line2, "Line2")
    Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
    Me.Line2.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
    Me.Line2.LineWeight = 1.0!
    Me.Line2.Name = "Line2"
    Me.Line2.X1 = 4.186!
    Me.Line2.X2 = 7.362925!
    Me.Line2.Y1 = 0.33!
    Me.Line2.Y2 = 0.3300001!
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
    'TotaleImportoPagato
    '
    Me.TotaleImportoPagato.DataField = "TotaleImportoPagato"
    resources.ApplyResources(Me.TotaleImportoPagato, "TotaleImportoPagato")
    Me.TotaleImportoPagato.Name = "TotaleImportoPagato"
    '
    'ResiduoDaPagare
    '
    Me.ResiduoDaPagare.DataField = "ResiduoDaPagare"
    resources.ApplyResources(Me.ResiduoDaPagare, "ResiduoDaPagare")
    Me.ResiduoDaPagare.Name = "ResiduoDaPagare"
    '
    'DataScadenza
    '
    Me.DataScadenza.DataField = "Data"
    resources.ApplyResources(Me.DataScadenza, "DataScadenza")
    Me.DataScadenza.Name = "DataScadenza"
    '
    'Line1
    '
    resources.ApplyResources(Me.Line1, "Line1")
    Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
    Me.Line1.LineWeight = 1.0!
    Me.Line1.Name = "Line1"
    Me.Line1.X1 = 0.09500001!
    Me.Line1.X2 = 7.365915!
    Me.Line1.Y1 = 0!
    Me.Line1.Y2 = 0.0019685!
    '
    'Dare
    '
    Me.Dare.DataField = "Dare"
    resources.ApplyResources(Me.Dare, "Dare")
    Me.Dare.Name = "Dare"
    '
    'Pagamento
    '
    Me.Pagamento.DataField = "Pagamento"
    resources.ApplyResources(Me.Pagamento, "Pagamento")
    Me.Pagamento.Name = "Pagamento"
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
    'Label8
    '
    resources.ApplyResources(Me.Label8, "Label8")
    Me.Label8.Name = "Label8"
    '
    'Label13
    '
    resources.ApplyResources(Me.Label13, "Label13")
    Me.Label13.Name = "Label13"
    '
    'TotaleDaPagare
    '
    resources.ApplyResources(Me.TotaleDaPagare, "TotaleDaPagare")
    Me.TotaleDaPagare.Name = "TotaleDaPagare"
    '
    'TotalePagato
    '
    resources.ApplyResources(Me.TotalePagato, "TotalePagato")
    Me.TotalePagato.Name = "TotalePagato"
    '
    'TotaleDare
    '
    resources.ApplyResources(Me.TotaleDare, "TotaleDare")
    Me.TotaleDare.Name = "TotaleDare"
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    '
    'Line3
    '
    resources.ApplyResources(Me.Line3, "Line3")
    Me.Line3.LineColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
    Me.Line3.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
    Me.Line3.LineWeight = 1.0!
    Me.Line3.Name = "Line3"
    Me.Line3.X1 = 4.186!
    Me.Line3.X2 = 7.365924!
    Me.Line3.Y1 = 0.13!
    Me.Line3.Y2 = 0.1330001!
    '
    'PageHeader1
    '
    Me.PageHeader1.Height = 0.3782643!
    Me.PageHeader1.Name = "PageHeader1"
    Me.PageHeader1.Visible = False
    '
    'Detail1
    '
    Me.Detail1.ColumnSpacing = 0.0!
    Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Descrizione, Me.Riferimento, Me.TotaleImportoPagato, Me.ResiduoDaPagare, Me.DataScadenza, Me.Line1, Me.Dare, Me.Pagamento})
    Me.Detail1.Height = 0.19375!
    Me.Detail1.Name = "Detail1"
    '
    'PageFooter1
    '
    Me.PageFooter1.Height = 0.3020833!
    Me.PageFooter1.Name = "PageFooter1"
    Me.PageFooter1.Visible = False
    '
    'GroupHeader1
    '
    Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label2, Me.Label3, Me.Label4, Me.Label6, Me.Label7, Me.Label8, Me.Label13})
    Me.GroupHeader1.Height = 0.1774804!
    Me.GroupHeader1.Name = "GroupHeader1"
    '
    'GroupFooter1
    '
    Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line2, Me.TotaleDaPagare, Me.TotalePagato, Me.TotaleDare, Me.Label1, Me.Line3})
    Me.GroupFooter1.Height = 0.3497375!
    Me.GroupFooter1.Name = "GroupFooter1"
    '
    'SRAcquistiCreditiDebitiAnagrafica
    '
    Me.MasterReport = False
    OleDBDataSource1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=F:\SVILUPPO\Sollerix 2012\Progetto\B" & _
        "in\Debug\Azienda1.ftt;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    OleDBDataSource1.SQL = "Select * FROM TabellaScadenzeDocumenti"
    Me.DataSource = OleDBDataSource1
    Me.PageSettings.DefaultPaperSize = False
    Me.PageSettings.Margins.Bottom = 0.3937007!
    Me.PageSettings.Margins.Left = 0.3937007!
    Me.PageSettings.Margins.Right = 0.3937007!
    Me.PageSettings.Margins.Top = 0.3937007!
    Me.PageSettings.PaperHeight = 11.69291!
    Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
    Me.PageSettings.PaperWidth = 8.267716!
    Me.PrintWidth = 7.46875!
    Me.ScriptLanguage = "VB.NET"
    Me.Sections.Add(Me.PageHeader1)
    Me.Sections.Add(Me.GroupHeader1)
    Me.Sections.Add(Me.Detail1)
    Me.Sections.Add(Me.GroupFooter1)
    Me.Sections.Add(Me.PageFooter1)
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-" & _
                "size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
    CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Riferimento, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TotaleImportoPagato, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ResiduoDaPagare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DataScadenza, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Dare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Pagamento, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TotaleDaPagare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TotalePagato, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TotaleDare, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
  Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
  Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
  Private WithEvents Line2 As DataDynamics.ActiveReports.Line
  Private WithEvents Descrizione As DataDynamics.ActiveReports.TextBox
  Private WithEvents Riferimento As DataDynamics.ActiveReports.TextBox
  Private WithEvents TotaleImportoPagato As DataDynamics.ActiveReports.TextBox
  Private WithEvents ResiduoDaPagare As DataDynamics.ActiveReports.TextBox
  Private WithEvents DataScadenza As DataDynamics.ActiveReports.TextBox
  Private WithEvents Line1 As DataDynamics.ActiveReports.Line
  Private WithEvents Dare As DataDynamics.ActiveReports.TextBox
  Private WithEvents Pagamento As DataDynamics.ActiveReports.TextBox
  Private WithEvents Label2 As DataDynamics.ActiveReports.Label
  Private WithEvents Label3 As DataDynamics.ActiveReports.Label
  Private WithEvents Label4 As DataDynamics.ActiveReports.Label
  Private WithEvents Label6 As DataDynamics.ActiveReports.Label
  Private WithEvents Label7 As DataDynamics.ActiveReports.Label
  Private WithEvents Label8 As DataDynamics.ActiveReports.Label
  Private WithEvents Label13 As DataDynamics.ActiveReports.Label
  Private WithEvents TotaleDaPagare As DataDynamics.ActiveReports.TextBox
  Private WithEvents TotalePagato As DataDynamics.ActiveReports.TextBox
  Private WithEvents TotaleDare As DataDynamics.ActiveReports.TextBox
  Private WithEvents Label1 As DataDynamics.ActiveReports.Label
  Private WithEvents Line3 As DataDynamics.ActiveReports.Line
End Class
