<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaStatistiche
    Inherits DataDynamics.ActiveReports.ActiveReport

    'ActiveReport overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaStatistiche))
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.ArticoloAttivo = New DataDynamics.ActiveReports.TextBox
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
        Me.Info2 = New DataDynamics.ActiveReports.Label
        Me.Info3 = New DataDynamics.ActiveReports.Label
        Me.Info4 = New DataDynamics.ActiveReports.Label
        Me.Campo1Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Campo2Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Campo3Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Campo5Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Campo4Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Campo6Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Campo1Articoli = New DataDynamics.ActiveReports.TextBox
        Me.Campo2Articoli = New DataDynamics.ActiveReports.TextBox
        Me.Campo3Articoli = New DataDynamics.ActiveReports.TextBox
        Me.Campo4Articoli = New DataDynamics.ActiveReports.TextBox
        Me.Campo1Iva = New DataDynamics.ActiveReports.TextBox
        Me.Campo2Iva = New DataDynamics.ActiveReports.TextBox
        Me.Campo5Iva = New DataDynamics.ActiveReports.TextBox
        Me.Campo4Iva = New DataDynamics.ActiveReports.TextBox
        Me.Campo3Iva = New DataDynamics.ActiveReports.TextBox
        Me.Label1Documenti = New DataDynamics.ActiveReports.Label
        Me.Label2Documenti = New DataDynamics.ActiveReports.Label
        Me.Label3Documenti = New DataDynamics.ActiveReports.Label
        Me.Label4Documenti = New DataDynamics.ActiveReports.Label
        Me.Label5Documenti = New DataDynamics.ActiveReports.Label
        Me.Label6Documenti = New DataDynamics.ActiveReports.Label
        Me.Label1Articoli = New DataDynamics.ActiveReports.Label
        Me.Label2Articoli = New DataDynamics.ActiveReports.Label
        Me.Label1Iva = New DataDynamics.ActiveReports.Label
        Me.Label2Iva = New DataDynamics.ActiveReports.Label
        Me.Label3Iva = New DataDynamics.ActiveReports.Label
        Me.Label4Iva = New DataDynamics.ActiveReports.Label
        Me.Label5Iva = New DataDynamics.ActiveReports.Label
        Me.Label3Articoli = New DataDynamics.ActiveReports.Label
        Me.Label4Articoli = New DataDynamics.ActiveReports.Label
        Me.Totali3Iva = New DataDynamics.ActiveReports.TextBox
        Me.Totali2Iva = New DataDynamics.ActiveReports.TextBox
        Me.Totali1Iva = New DataDynamics.ActiveReports.TextBox
        Me.Totali1Articoli = New DataDynamics.ActiveReports.TextBox
        Me.Totali2Articoli = New DataDynamics.ActiveReports.TextBox
        Me.Totali1Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Totali3Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Totali2Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Totali4Documenti = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.LogoFull = New DataDynamics.ActiveReports.Picture
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoloAttivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo1Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo2Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo3Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo5Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo4Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo6Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo1Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo2Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo3Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo4Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo1Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo2Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo5Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo4Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Campo3Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali3Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali2Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali1Iva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali1Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali2Articoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali1Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali3Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali2Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Totali4Documenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ArticoloAttivo
        '
        Me.ArticoloAttivo.DataField = "Descrizione11"
        resources.ApplyResources(Me.ArticoloAttivo, "ArticoloAttivo")
        Me.ArticoloAttivo.Name = "ArticoloAttivo"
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
        Me.LineaIntestazione.X2 = 7.331103!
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
        'Info3
        '
        resources.ApplyResources(Me.Info3, "Info3")
        Me.Info3.Name = "Info3"
        '
        'Info4
        '
        resources.ApplyResources(Me.Info4, "Info4")
        Me.Info4.Name = "Info4"
        '
        'Campo1Documenti
        '
        Me.Campo1Documenti.DataField = "Descrizione1"
        resources.ApplyResources(Me.Campo1Documenti, "Campo1Documenti")
        Me.Campo1Documenti.Name = "Campo1Documenti"
        '
        'Campo2Documenti
        '
        Me.Campo2Documenti.DataField = "Descrizione2"
        resources.ApplyResources(Me.Campo2Documenti, "Campo2Documenti")
        Me.Campo2Documenti.Name = "Campo2Documenti"
        '
        'Campo3Documenti
        '
        Me.Campo3Documenti.DataField = "Descrizione3"
        resources.ApplyResources(Me.Campo3Documenti, "Campo3Documenti")
        Me.Campo3Documenti.Name = "Campo3Documenti"
        '
        'Campo5Documenti
        '
        Me.Campo5Documenti.DataField = "Descrizione5"
        resources.ApplyResources(Me.Campo5Documenti, "Campo5Documenti")
        Me.Campo5Documenti.Name = "Campo5Documenti"
        '
        'Campo4Documenti
        '
        Me.Campo4Documenti.DataField = "Descrizione4"
        resources.ApplyResources(Me.Campo4Documenti, "Campo4Documenti")
        Me.Campo4Documenti.Name = "Campo4Documenti"
        '
        'Campo6Documenti
        '
        Me.Campo6Documenti.DataField = "Descrizione6"
        resources.ApplyResources(Me.Campo6Documenti, "Campo6Documenti")
        Me.Campo6Documenti.Name = "Campo6Documenti"
        '
        'Campo1Articoli
        '
        Me.Campo1Articoli.DataField = "Descrizione1"
        resources.ApplyResources(Me.Campo1Articoli, "Campo1Articoli")
        Me.Campo1Articoli.Name = "Campo1Articoli"
        Me.Campo1Articoli.Visible = False
        '
        'Campo2Articoli
        '
        Me.Campo2Articoli.DataField = "Descrizione2"
        resources.ApplyResources(Me.Campo2Articoli, "Campo2Articoli")
        Me.Campo2Articoli.Name = "Campo2Articoli"
        Me.Campo2Articoli.Visible = False
        '
        'Campo3Articoli
        '
        Me.Campo3Articoli.DataField = "Descrizione3"
        resources.ApplyResources(Me.Campo3Articoli, "Campo3Articoli")
        Me.Campo3Articoli.Name = "Campo3Articoli"
        Me.Campo3Articoli.Visible = False
        '
        'Campo4Articoli
        '
        Me.Campo4Articoli.DataField = "Descrizione4"
        resources.ApplyResources(Me.Campo4Articoli, "Campo4Articoli")
        Me.Campo4Articoli.Name = "Campo4Articoli"
        Me.Campo4Articoli.Visible = False
        '
        'Campo1Iva
        '
        Me.Campo1Iva.DataField = "Descrizione1"
        resources.ApplyResources(Me.Campo1Iva, "Campo1Iva")
        Me.Campo1Iva.Name = "Campo1Iva"
        Me.Campo1Iva.Visible = False
        '
        'Campo2Iva
        '
        Me.Campo2Iva.DataField = "Descrizione2"
        resources.ApplyResources(Me.Campo2Iva, "Campo2Iva")
        Me.Campo2Iva.Name = "Campo2Iva"
        Me.Campo2Iva.Visible = False
        '
        'Campo5Iva
        '
        Me.Campo5Iva.DataField = "Descrizione5"
        resources.ApplyResources(Me.Campo5Iva, "Campo5Iva")
        Me.Campo5Iva.Name = "Campo5Iva"
        Me.Campo5Iva.Visible = False
        '
        'Campo4Iva
        '
        Me.Campo4Iva.DataField = "Descrizione4"
        resources.ApplyResources(Me.Campo4Iva, "Campo4Iva")
        Me.Campo4Iva.Name = "Campo4Iva"
        Me.Campo4Iva.Visible = False
        '
        'Campo3Iva
        '
        Me.Campo3Iva.DataField = "Descrizione3"
        resources.ApplyResources(Me.Campo3Iva, "Campo3Iva")
        Me.Campo3Iva.Name = "Campo3Iva"
        Me.Campo3Iva.Visible = False
        '
        'Label1Documenti
        '
        resources.ApplyResources(Me.Label1Documenti, "Label1Documenti")
        Me.Label1Documenti.Name = "Label1Documenti"
        '
        'Label2Documenti
        '
        resources.ApplyResources(Me.Label2Documenti, "Label2Documenti")
        Me.Label2Documenti.Name = "Label2Documenti"
        '
        'Label3Documenti
        '
        resources.ApplyResources(Me.Label3Documenti, "Label3Documenti")
        Me.Label3Documenti.Name = "Label3Documenti"
        '
        'Label4Documenti
        '
        resources.ApplyResources(Me.Label4Documenti, "Label4Documenti")
        Me.Label4Documenti.Name = "Label4Documenti"
        '
        'Label5Documenti
        '
        resources.ApplyResources(Me.Label5Documenti, "Label5Documenti")
        Me.Label5Documenti.Name = "Label5Documenti"
        '
        'Label6Documenti
        '
        resources.ApplyResources(Me.Label6Documenti, "Label6Documenti")
        Me.Label6Documenti.Name = "Label6Documenti"
        '
        'Label1Articoli
        '
        resources.ApplyResources(Me.Label1Articoli, "Label1Articoli")
        Me.Label1Articoli.Name = "Label1Articoli"
        Me.Label1Articoli.Visible = False
        '
        'Label2Articoli
        '
        resources.ApplyResources(Me.Label2Articoli, "Label2Articoli")
        Me.Label2Articoli.Name = "Label2Articoli"
        Me.Label2Articoli.Visible = False
        '
        'Label1Iva
        '
        resources.ApplyResources(Me.Label1Iva, "Label1Iva")
        Me.Label1Iva.Name = "Label1Iva"
        Me.Label1Iva.Visible = False
        '
        'Label2Iva
        '
        resources.ApplyResources(Me.Label2Iva, "Label2Iva")
        Me.Label2Iva.Name = "Label2Iva"
        Me.Label2Iva.Visible = False
        '
        'Label3Iva
        '
        resources.ApplyResources(Me.Label3Iva, "Label3Iva")
        Me.Label3Iva.Name = "Label3Iva"
        Me.Label3Iva.Visible = False
        '
        'Label4Iva
        '
        resources.ApplyResources(Me.Label4Iva, "Label4Iva")
        Me.Label4Iva.Name = "Label4Iva"
        Me.Label4Iva.Visible = False
        '
        'Label5Iva
        '
        resources.ApplyResources(Me.Label5Iva, "Label5Iva")
        Me.Label5Iva.Name = "Label5Iva"
        Me.Label5Iva.Visible = False
        '
        'Label3Articoli
        '
        resources.ApplyResources(Me.Label3Articoli, "Label3Articoli")
        Me.Label3Articoli.Name = "Label3Articoli"
        Me.Label3Articoli.Visible = False
        '
        'Label4Articoli
        '
        resources.ApplyResources(Me.Label4Articoli, "Label4Articoli")
        Me.Label4Articoli.Name = "Label4Articoli"
        Me.Label4Articoli.Visible = False
        '
        'Totali3Iva
        '
        resources.ApplyResources(Me.Totali3Iva, "Totali3Iva")
        Me.Totali3Iva.Name = "Totali3Iva"
        Me.Totali3Iva.Visible = False
        '
        'Totali2Iva
        '
        resources.ApplyResources(Me.Totali2Iva, "Totali2Iva")
        Me.Totali2Iva.Name = "Totali2Iva"
        Me.Totali2Iva.Visible = False
        '
        'Totali1Iva
        '
        resources.ApplyResources(Me.Totali1Iva, "Totali1Iva")
        Me.Totali1Iva.Name = "Totali1Iva"
        Me.Totali1Iva.Visible = False
        '
        'Totali1Articoli
        '
        resources.ApplyResources(Me.Totali1Articoli, "Totali1Articoli")
        Me.Totali1Articoli.Name = "Totali1Articoli"
        Me.Totali1Articoli.Visible = False
        '
        'Totali2Articoli
        '
        resources.ApplyResources(Me.Totali2Articoli, "Totali2Articoli")
        Me.Totali2Articoli.Name = "Totali2Articoli"
        Me.Totali2Articoli.Visible = False
        '
        'Totali1Documenti
        '
        resources.ApplyResources(Me.Totali1Documenti, "Totali1Documenti")
        Me.Totali1Documenti.Name = "Totali1Documenti"
        '
        'Totali3Documenti
        '
        resources.ApplyResources(Me.Totali3Documenti, "Totali3Documenti")
        Me.Totali3Documenti.Name = "Totali3Documenti"
        '
        'Totali2Documenti
        '
        resources.ApplyResources(Me.Totali2Documenti, "Totali2Documenti")
        Me.Totali2Documenti.Name = "Totali2Documenti"
        '
        'Totali4Documenti
        '
        resources.ApplyResources(Me.Totali4Documenti, "Totali4Documenti")
        Me.Totali4Documenti.Name = "Totali4Documenti"
        '
        'Line1
        '
        resources.ApplyResources(Me.Line1, "Line1")
        Me.Line1.LineColor = System.Drawing.Color.Silver
        Me.Line1.LineStyle = DataDynamics.ActiveReports.LineStyle.Dash
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 0.05354331!
        Me.Line1.X2 = 7.385417!
        Me.Line1.Y1 = 0.06338583!
        Me.Line1.Y2 = 0.06338583!
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.Info1, Me.Info2, Me.Info3, Me.Info4, Me.Label1Documenti, Me.Label2Documenti, Me.Label3Documenti, Me.Label4Documenti, Me.Label5Documenti, Me.Label6Documenti, Me.Label1Articoli, Me.Label2Articoli, Me.Label1Iva, Me.Label2Iva, Me.Label3Iva, Me.Label4Iva, Me.Label5Iva, Me.Label3Articoli, Me.Label4Articoli})
        Me.PageHeader1.Height = 1.534285!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.ArticoloAttivo, Me.Campo1Documenti, Me.Campo2Documenti, Me.Campo3Documenti, Me.Campo5Documenti, Me.Campo4Documenti, Me.Campo6Documenti, Me.Campo1Articoli, Me.Campo2Articoli, Me.Campo3Articoli, Me.Campo4Articoli, Me.Campo1Iva, Me.Campo2Iva, Me.Campo5Iva, Me.Campo4Iva, Me.Campo3Iva})
        Me.Detail1.Height = 0.2104167!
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
        Me.ReportHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.LogoFull})
        Me.ReportHeader1.Height = 1.531496!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Height = 0.25!
        Me.ReportFooter1.Name = "ReportFooter1"
        Me.ReportFooter1.Visible = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.25!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Visible = False
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Totali3Iva, Me.Totali2Iva, Me.Totali1Iva, Me.Totali1Articoli, Me.Totali2Articoli, Me.Totali1Documenti, Me.Totali3Documenti, Me.Totali2Documenti, Me.Totali4Documenti, Me.Line1})
        Me.GroupFooter1.Height = 0.3854164!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'LogoFull
        '
        resources.ApplyResources(Me.LogoFull, "LogoFull")
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Visible = False
        '
        'StampaStatistiche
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
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: no" & _
                    "rmal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: it" & _
                    "alic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoloAttivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo1Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo2Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo3Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo5Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo4Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo6Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo1Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo2Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo3Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo4Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo1Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo2Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo5Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo4Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Campo3Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali3Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali2Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali1Iva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali1Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali2Articoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali1Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali3Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali2Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Totali4Documenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents ArticoloAttivo As DataDynamics.ActiveReports.TextBox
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
    Private WithEvents Info2 As DataDynamics.ActiveReports.Label
    Private WithEvents Info3 As DataDynamics.ActiveReports.Label
    Private WithEvents Info4 As DataDynamics.ActiveReports.Label
    Private WithEvents Campo1Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo2Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo3Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo5Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo4Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo6Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo1Articoli As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo2Articoli As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo3Articoli As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo4Articoli As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo1Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo2Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo5Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo4Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Campo3Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label1Documenti As DataDynamics.ActiveReports.Label
    Private WithEvents Label2Documenti As DataDynamics.ActiveReports.Label
    Private WithEvents Label3Documenti As DataDynamics.ActiveReports.Label
    Private WithEvents Label4Documenti As DataDynamics.ActiveReports.Label
    Private WithEvents Label5Documenti As DataDynamics.ActiveReports.Label
    Private WithEvents Label6Documenti As DataDynamics.ActiveReports.Label
    Private WithEvents Label1Articoli As DataDynamics.ActiveReports.Label
    Private WithEvents Label2Articoli As DataDynamics.ActiveReports.Label
    Private WithEvents Label1Iva As DataDynamics.ActiveReports.Label
    Private WithEvents Label2Iva As DataDynamics.ActiveReports.Label
    Private WithEvents Label3Iva As DataDynamics.ActiveReports.Label
    Private WithEvents Label4Iva As DataDynamics.ActiveReports.Label
    Private WithEvents Label5Iva As DataDynamics.ActiveReports.Label
    Private WithEvents Label3Articoli As DataDynamics.ActiveReports.Label
    Private WithEvents Label4Articoli As DataDynamics.ActiveReports.Label
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Totali3Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali2Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali1Iva As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali1Articoli As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali2Articoli As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali1Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali3Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali2Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Totali4Documenti As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
End Class
