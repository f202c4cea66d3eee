Partial Class StampaMagazzino
    Inherits DataDynamics.ActiveReports.ActiveReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader

    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail

    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaMagazzino))
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.LabelCodice = New DataDynamics.ActiveReports.Label
        Me.LabelDescrizione = New DataDynamics.ActiveReports.Label
        Me.LabelUM = New DataDynamics.ActiveReports.Label
        Me.LabelIva = New DataDynamics.ActiveReports.Label
        Me.LabelQta = New DataDynamics.ActiveReports.Label
        Me.LabelCampo = New DataDynamics.ActiveReports.Label
        Me.LabelAttivo = New DataDynamics.ActiveReports.Label
        Me.LabelPrezzo = New DataDynamics.ActiveReports.Label
        Me.Codice = New DataDynamics.ActiveReports.TextBox
        Me.Descrizione = New DataDynamics.ActiveReports.TextBox
        Me.UM = New DataDynamics.ActiveReports.TextBox
        Me.Iva = New DataDynamics.ActiveReports.TextBox
        Me.Qta = New DataDynamics.ActiveReports.TextBox
        Me.ArticoloAttivo = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Campo = New DataDynamics.ActiveReports.TextBox
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox
        Me.LabelOrdinatiPerCliente = New DataDynamics.ActiveReports.Label
        Me.LabelOrdinatiAFornitore = New DataDynamics.ActiveReports.Label
        Me.OrdinatiPerCliente = New DataDynamics.ActiveReports.TextBox
        Me.OrdinatiAFornitore = New DataDynamics.ActiveReports.TextBox
        Me.Info1 = New DataDynamics.ActiveReports.Label
        Me.Info2 = New DataDynamics.ActiveReports.Label
        Me.Prezzo = New DataDynamics.ActiveReports.TextBox
        Me.LabelSconto = New DataDynamics.ActiveReports.Label
        Me.Sconto = New DataDynamics.ActiveReports.TextBox
        Me.CheckAttivo = New DataDynamics.ActiveReports.CheckBox
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelCodice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelUM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelQta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelCampo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelAttivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPrezzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Qta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoloAttivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelOrdinatiPerCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelOrdinatiAFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdinatiPerCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdinatiAFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Prezzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSconto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sconto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckAttivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'LabelIva
        '
        resources.ApplyResources(Me.LabelIva, "LabelIva")
        Me.LabelIva.Name = "LabelIva"
        '
        'LabelQta
        '
        resources.ApplyResources(Me.LabelQta, "LabelQta")
        Me.LabelQta.Name = "LabelQta"
        '
        'LabelCampo
        '
        resources.ApplyResources(Me.LabelCampo, "LabelCampo")
        Me.LabelCampo.Name = "LabelCampo"
        '
        'LabelAttivo
        '
        resources.ApplyResources(Me.LabelAttivo, "LabelAttivo")
        Me.LabelAttivo.Name = "LabelAttivo"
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
        'Iva
        '
        Me.Iva.DataField = "Descrizione7"
        resources.ApplyResources(Me.Iva, "Iva")
        Me.Iva.Name = "Iva"
        '
        'Qta
        '
        Me.Qta.DataField = "Descrizione8"
        resources.ApplyResources(Me.Qta, "Qta")
        Me.Qta.Name = "Qta"
        '
        'ArticoloAttivo
        '
        Me.ArticoloAttivo.DataField = "Descrizione11"
        resources.ApplyResources(Me.ArticoloAttivo, "ArticoloAttivo")
        Me.ArticoloAttivo.Name = "ArticoloAttivo"
        '
        'Line1
        '
        Me.Line1.AnchorBottom = True
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.Gainsboro
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.04330709!
        Me.Line1.X2 = 10.80118!
        Me.Line1.Y1 = 0.1740158!
        Me.Line1.Y2 = 0.1740158!
        '
        'Campo
        '
        Me.Campo.DataField = "Descrizione6"
        resources.ApplyResources(Me.Campo, "Campo")
        Me.Campo.Name = "Campo"
        '
        'Pagine
        '
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        resources.ApplyResources(Me.Pagine, "Pagine")
        Me.Pagine.Name = "Pagine"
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
        Me.LineaIntestazione.X1 = 0.1535433!
        Me.LineaIntestazione.X2 = 10.7689!
        Me.LineaIntestazione.Y1 = 0.4228347!
        Me.LineaIntestazione.Y2 = 0.4228347!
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
        'LabelOrdinatiPerCliente
        '
        resources.ApplyResources(Me.LabelOrdinatiPerCliente, "LabelOrdinatiPerCliente")
        Me.LabelOrdinatiPerCliente.Name = "LabelOrdinatiPerCliente"
        '
        'LabelOrdinatiAFornitore
        '
        resources.ApplyResources(Me.LabelOrdinatiAFornitore, "LabelOrdinatiAFornitore")
        Me.LabelOrdinatiAFornitore.Name = "LabelOrdinatiAFornitore"
        '
        'OrdinatiPerCliente
        '
        Me.OrdinatiPerCliente.DataField = "Descrizione9"
        resources.ApplyResources(Me.OrdinatiPerCliente, "OrdinatiPerCliente")
        Me.OrdinatiPerCliente.Name = "OrdinatiPerCliente"
        '
        'OrdinatiAFornitore
        '
        Me.OrdinatiAFornitore.DataField = "Descrizione10"
        resources.ApplyResources(Me.OrdinatiAFornitore, "OrdinatiAFornitore")
        Me.OrdinatiAFornitore.Name = "OrdinatiAFornitore"
        '
        'Info1
        '
        resources.ApplyResources(Me.Info1, "Info1")
        Me.Info1.Name = "Info1"
        '
        'Info2
        '
        resources.ApplyResources(Me.Info2, "Info2")
        Me.Info2.Name = "Info2"
        '
        'Prezzo
        '
        Me.Prezzo.DataField = "Descrizione4"
        resources.ApplyResources(Me.Prezzo, "Prezzo")
        Me.Prezzo.Name = "Prezzo"
        '
        'LabelSconto
        '
        resources.ApplyResources(Me.LabelSconto, "LabelSconto")
        Me.LabelSconto.Name = "LabelSconto"
        '
        'Sconto
        '
        Me.Sconto.DataField = "Descrizione5"
        resources.ApplyResources(Me.Sconto, "Sconto")
        Me.Sconto.Name = "Sconto"
        '
        'CheckAttivo
        '
        Me.CheckAttivo.CheckAlignment = System.Drawing.ContentAlignment.TopLeft
        resources.ApplyResources(Me.CheckAttivo, "CheckAttivo")
        Me.CheckAttivo.Name = "CheckAttivo"
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.LabelCodice, Me.LabelDescrizione, Me.LabelUM, Me.LabelIva, Me.LabelQta, Me.LabelCampo, Me.LabelAttivo, Me.LabelPrezzo, Me.LabelOrdinatiPerCliente, Me.LabelOrdinatiAFornitore, Me.Info1, Me.Info2, Me.LabelSconto})
        Me.PageHeader1.Height = 1.013451!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Codice, Me.Descrizione, Me.UM, Me.Iva, Me.Qta, Me.ArticoloAttivo, Me.Line1, Me.Campo, Me.OrdinatiPerCliente, Me.OrdinatiAFornitore, Me.Sconto, Me.CheckAttivo, Me.Prezzo})
        Me.Detail1.Height = 0.1895834!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Pagine})
        Me.PageFooter1.Height = 0.2471297!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5})
        Me.ReportHeader1.Height = 1.531496!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Height = 0.25!
        Me.ReportFooter1.Name = "ReportFooter1"
        Me.ReportFooter1.Visible = False
        '
        'StampaMagazzino
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937007!
        Me.PageSettings.Margins.Left = 0.3937007!
        Me.PageSettings.Margins.Right = 0.3937007!
        Me.PageSettings.Margins.Top = 0.3937007!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 10.8752!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; fo" & _
                    "nt-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelCodice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelUM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelQta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelCampo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelAttivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPrezzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Qta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoloAttivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelOrdinatiPerCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelOrdinatiAFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdinatiPerCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdinatiAFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Prezzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSconto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sconto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckAttivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents LabelCodice As DataDynamics.ActiveReports.Label
    Private WithEvents LabelDescrizione As DataDynamics.ActiveReports.Label
    Private WithEvents LabelUM As DataDynamics.ActiveReports.Label
    Private WithEvents LabelIva As DataDynamics.ActiveReports.Label
    Private WithEvents LabelQta As DataDynamics.ActiveReports.Label
    Private WithEvents LabelCampo As DataDynamics.ActiveReports.Label
    Private WithEvents LabelAttivo As DataDynamics.ActiveReports.Label
    Private WithEvents LabelPrezzo As DataDynamics.ActiveReports.Label
    Private WithEvents Codice As DataDynamics.ActiveReports.TextBox
    Private WithEvents Descrizione As DataDynamics.ActiveReports.TextBox
    Private WithEvents UM As DataDynamics.ActiveReports.TextBox
    Private WithEvents Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Qta As DataDynamics.ActiveReports.TextBox
    Private WithEvents ArticoloAttivo As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Campo As DataDynamics.ActiveReports.TextBox
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaIntestazione As DataDynamics.ActiveReports.Line
    Private WithEvents Intestazione_Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LabelOrdinatiPerCliente As DataDynamics.ActiveReports.Label
    Private WithEvents LabelOrdinatiAFornitore As DataDynamics.ActiveReports.Label
    Friend WithEvents OrdinatiPerCliente As DataDynamics.ActiveReports.TextBox
    Friend WithEvents OrdinatiAFornitore As DataDynamics.ActiveReports.TextBox
    Private WithEvents Info1 As DataDynamics.ActiveReports.Label
    Private WithEvents Info2 As DataDynamics.ActiveReports.Label
    Private WithEvents Prezzo As DataDynamics.ActiveReports.TextBox
    Private WithEvents LabelSconto As DataDynamics.ActiveReports.Label
    Private WithEvents Sconto As DataDynamics.ActiveReports.TextBox
    Private WithEvents CheckAttivo As DataDynamics.ActiveReports.CheckBox
End Class
