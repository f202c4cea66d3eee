<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StampaMovimentiSeriale
    Inherits DataDynamics.ActiveReports.ActiveReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTA: la procedura che segue è stata richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StampaMovimentiSeriale))
        Dim rptDataSource3 As DataDynamics.ActiveReports.DataSources.OleDBDataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Logo = New DataDynamics.ActiveReports.Picture
        Me.Intestazione_RagioneSociale = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga1 = New DataDynamics.ActiveReports.TextBox
        Me.LineaIntestazione = New DataDynamics.ActiveReports.Line
        Me.Intestazione_Riga2 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga3 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga4 = New DataDynamics.ActiveReports.TextBox
        Me.Intestazione_Riga5 = New DataDynamics.ActiveReports.TextBox
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.Shape2 = New DataDynamics.ActiveReports.Shape
        Me.CodiceDocumento = New DataDynamics.ActiveReports.TextBox
        Me.TipoDocumento = New DataDynamics.ActiveReports.TextBox
        Me.NumeroDocumento = New DataDynamics.ActiveReports.TextBox
        Me.SerieDocumento = New DataDynamics.ActiveReports.TextBox
        Me.DataDocumento = New DataDynamics.ActiveReports.TextBox
        Me.Scarica = New DataDynamics.ActiveReports.TextBox
        Me.Carica = New DataDynamics.ActiveReports.TextBox
        Me.Impegna = New DataDynamics.ActiveReports.TextBox
        Me.OrdinaPerCliente = New DataDynamics.ActiveReports.TextBox
        Me.OrdinaAFornitore = New DataDynamics.ActiveReports.TextBox
        Me.Movimento = New DataDynamics.ActiveReports.TextBox
        Me.Codice = New DataDynamics.ActiveReports.TextBox
        Me.Descrizione = New DataDynamics.ActiveReports.TextBox
        Me.UM = New DataDynamics.ActiveReports.TextBox
        Me.Qta = New DataDynamics.ActiveReports.TextBox
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.RiferimentoDocumento = New DataDynamics.ActiveReports.TextBox
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.RiferimentoArticolo = New DataDynamics.ActiveReports.TextBox
        Me.LabelClienteFornitore = New DataDynamics.ActiveReports.Label
        Me.RiferimentoClienteFornitore = New DataDynamics.ActiveReports.TextBox
        Me.CodiceAnagrafica = New DataDynamics.ActiveReports.TextBox
        Me.IndiceDocumento = New DataDynamics.ActiveReports.TextBox
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.CodiceMagazzino = New DataDynamics.ActiveReports.TextBox
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.Pagine = New DataDynamics.ActiveReports.ReportInfo
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Shape1 = New DataDynamics.ActiveReports.Shape
        Me.LabelTitolo = New DataDynamics.ActiveReports.Label
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.LogoFull = New DataDynamics.ActiveReports.Picture
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumeroDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerieDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Scarica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Carica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Impegna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdinaPerCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdinaAFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Movimento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Qta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RiferimentoDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RiferimentoArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelClienteFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RiferimentoClienteFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceAnagrafica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndiceDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceMagazzino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTitolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Logo, Me.Intestazione_RagioneSociale, Me.Intestazione_Riga1, Me.LineaIntestazione, Me.Intestazione_Riga2, Me.Intestazione_Riga3, Me.Intestazione_Riga4, Me.Intestazione_Riga5, Me.LogoFull})
        Me.PageHeader1.Height = 1.575951!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Logo
        '
        Me.Logo.Height = 1.417323!
        Me.Logo.HyperLink = Nothing
        Me.Logo.ImageData = CType(resources.GetObject("Logo.ImageData"), System.IO.Stream)
        Me.Logo.Left = 0.06141733!
        Me.Logo.Name = "Logo"
        Me.Logo.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.Logo.Top = 0.06141733!
        Me.Logo.Width = 1.889764!
        '
        'Intestazione_RagioneSociale
        '
        Me.Intestazione_RagioneSociale.Height = 0.2917323!
        Me.Intestazione_RagioneSociale.Left = 2.096063!
        Me.Intestazione_RagioneSociale.Name = "Intestazione_RagioneSociale"
        Me.Intestazione_RagioneSociale.Style = "font-size: 15.75pt; font-weight: bold"
        Me.Intestazione_RagioneSociale.Text = "Ragione Sociale"
        Me.Intestazione_RagioneSociale.Top = 0.07165357!
        Me.Intestazione_RagioneSociale.Width = 5.233859!
        '
        'Intestazione_Riga1
        '
        Me.Intestazione_Riga1.Height = 0.1771653!
        Me.Intestazione_Riga1.Left = 2.096063!
        Me.Intestazione_Riga1.Name = "Intestazione_Riga1"
        Me.Intestazione_Riga1.Style = "font-size: 9pt"
        Me.Intestazione_Riga1.Text = "Riga1"
        Me.Intestazione_Riga1.Top = 0.4653544!
        Me.Intestazione_Riga1.Width = 5.232283!
        '
        'LineaIntestazione
        '
        Me.LineaIntestazione.Height = 0.001574725!
        Me.LineaIntestazione.Left = 2.096063!
        Me.LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LineaIntestazione.LineWeight = 3.0!
        Me.LineaIntestazione.Name = "LineaIntestazione"
        Me.LineaIntestazione.Top = 0.4220473!
        Me.LineaIntestazione.Width = 5.233861!
        Me.LineaIntestazione.X1 = 2.096063!
        Me.LineaIntestazione.X2 = 7.329924!
        Me.LineaIntestazione.Y1 = 0.4220473!
        Me.LineaIntestazione.Y2 = 0.423622!
        '
        'Intestazione_Riga2
        '
        Me.Intestazione_Riga2.Height = 0.1771653!
        Me.Intestazione_Riga2.Left = 2.095668!
        Me.Intestazione_Riga2.Name = "Intestazione_Riga2"
        Me.Intestazione_Riga2.Style = "font-size: 9pt"
        Me.Intestazione_Riga2.Text = "Riga2"
        Me.Intestazione_Riga2.Top = 0.6425203!
        Me.Intestazione_Riga2.Width = 5.228346!
        '
        'Intestazione_Riga3
        '
        Me.Intestazione_Riga3.Height = 0.1771653!
        Me.Intestazione_Riga3.Left = 2.090157!
        Me.Intestazione_Riga3.Name = "Intestazione_Riga3"
        Me.Intestazione_Riga3.Style = "font-size: 9pt"
        Me.Intestazione_Riga3.Text = "Riga3"
        Me.Intestazione_Riga3.Top = 0.8196854!
        Me.Intestazione_Riga3.Width = 5.228346!
        '
        'Intestazione_Riga4
        '
        Me.Intestazione_Riga4.Height = 0.1771653!
        Me.Intestazione_Riga4.Left = 2.090157!
        Me.Intestazione_Riga4.Name = "Intestazione_Riga4"
        Me.Intestazione_Riga4.Style = "font-size: 9pt"
        Me.Intestazione_Riga4.Text = "Riga4"
        Me.Intestazione_Riga4.Top = 0.99685!
        Me.Intestazione_Riga4.Width = 5.228346!
        '
        'Intestazione_Riga5
        '
        Me.Intestazione_Riga5.Height = 0.1771653!
        Me.Intestazione_Riga5.Left = 2.090157!
        Me.Intestazione_Riga5.Name = "Intestazione_Riga5"
        Me.Intestazione_Riga5.Style = "font-size: 9pt"
        Me.Intestazione_Riga5.Text = "Riga5"
        Me.Intestazione_Riga5.Top = 1.174016!
        Me.Intestazione_Riga5.Width = 5.228346!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Shape2, Me.CodiceDocumento, Me.TipoDocumento, Me.NumeroDocumento, Me.SerieDocumento, Me.DataDocumento, Me.Scarica, Me.Carica, Me.Impegna, Me.OrdinaPerCliente, Me.OrdinaAFornitore, Me.Movimento, Me.Codice, Me.Descrizione, Me.UM, Me.Qta, Me.Label1, Me.Label2, Me.RiferimentoDocumento, Me.Label3, Me.RiferimentoArticolo, Me.LabelClienteFornitore, Me.RiferimentoClienteFornitore, Me.CodiceAnagrafica, Me.IndiceDocumento, Me.Label4, Me.CodiceMagazzino})
        Me.Detail1.Height = 0.959613!
        Me.Detail1.Name = "Detail1"
        '
        'Shape2
        '
        Me.Shape2.Height = 0.8271654!
        Me.Shape2.Left = 0.05708662!
        Me.Shape2.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Shape2.Name = "Shape2"
        Me.Shape2.RoundingRadius = 9.999999!
        Me.Shape2.Style = DataDynamics.ActiveReports.ShapeType.RoundRect
        Me.Shape2.Top = 0.06338583!
        Me.Shape2.Width = 7.2615!
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.DataField = "CodiceDocumento"
        Me.CodiceDocumento.Height = 0.2!
        Me.CodiceDocumento.Left = 9.05197!
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Text = Nothing
        Me.CodiceDocumento.Top = 0.05314961!
        Me.CodiceDocumento.Width = 0.6767718!
        '
        'TipoDocumento
        '
        Me.TipoDocumento.DataField = "TipoDocumento"
        Me.TipoDocumento.Height = 0.2!
        Me.TipoDocumento.Left = 9.728742!
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Text = Nothing
        Me.TipoDocumento.Top = 0.05314961!
        Me.TipoDocumento.Width = 1.687402!
        '
        'NumeroDocumento
        '
        Me.NumeroDocumento.DataField = "NumeroDocumento"
        Me.NumeroDocumento.Height = 0.2!
        Me.NumeroDocumento.Left = 11.41614!
        Me.NumeroDocumento.Name = "NumeroDocumento"
        Me.NumeroDocumento.Text = Nothing
        Me.NumeroDocumento.Top = 0.05314961!
        Me.NumeroDocumento.Width = 0.5311024!
        '
        'SerieDocumento
        '
        Me.SerieDocumento.DataField = "SerieDocumento"
        Me.SerieDocumento.Height = 0.2!
        Me.SerieDocumento.Left = 11.94725!
        Me.SerieDocumento.Name = "SerieDocumento"
        Me.SerieDocumento.Text = Nothing
        Me.SerieDocumento.Top = 0.05314961!
        Me.SerieDocumento.Width = 0.2708664!
        '
        'DataDocumento
        '
        Me.DataDocumento.DataField = "DataDocumento"
        Me.DataDocumento.Height = 0.2!
        Me.DataDocumento.Left = 12.21811!
        Me.DataDocumento.Name = "DataDocumento"
        Me.DataDocumento.Text = Nothing
        Me.DataDocumento.Top = 0.05314961!
        Me.DataDocumento.Width = 0.7291341!
        '
        'Scarica
        '
        Me.Scarica.DataField = "Scarica"
        Me.Scarica.Height = 0.2!
        Me.Scarica.Left = 7.708268!
        Me.Scarica.Name = "Scarica"
        Me.Scarica.Text = Nothing
        Me.Scarica.Top = 0.05314963!
        Me.Scarica.Width = 0.1767712!
        '
        'Carica
        '
        Me.Carica.DataField = "Carica"
        Me.Carica.Height = 0.2!
        Me.Carica.Left = 7.948031!
        Me.Carica.Name = "Carica"
        Me.Carica.Text = Nothing
        Me.Carica.Top = 0.05314963!
        Me.Carica.Width = 0.1980314!
        '
        'Impegna
        '
        Me.Impegna.DataField = "Impegna"
        Me.Impegna.Height = 0.2!
        Me.Impegna.Left = 8.218898!
        Me.Impegna.Name = "Impegna"
        Me.Impegna.Text = Nothing
        Me.Impegna.Top = 0.05314963!
        Me.Impegna.Width = 0.1980314!
        '
        'OrdinaPerCliente
        '
        Me.OrdinaPerCliente.DataField = "OrdinaPerCliente"
        Me.OrdinaPerCliente.Height = 0.2!
        Me.OrdinaPerCliente.Left = 8.5!
        Me.OrdinaPerCliente.Name = "OrdinaPerCliente"
        Me.OrdinaPerCliente.Text = Nothing
        Me.OrdinaPerCliente.Top = 0.05314963!
        Me.OrdinaPerCliente.Width = 0.2188978!
        '
        'OrdinaAFornitore
        '
        Me.OrdinaAFornitore.DataField = "OrdinaAFornitore"
        Me.OrdinaAFornitore.Height = 0.2!
        Me.OrdinaAFornitore.Left = 8.812598!
        Me.OrdinaAFornitore.Name = "OrdinaAFornitore"
        Me.OrdinaAFornitore.Text = Nothing
        Me.OrdinaAFornitore.Top = 0.05314963!
        Me.OrdinaAFornitore.Width = 0.177166!
        '
        'Movimento
        '
        Me.Movimento.Height = 0.1732284!
        Me.Movimento.Left = 1.290158!
        Me.Movimento.Name = "Movimento"
        Me.Movimento.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.Movimento.Text = Nothing
        Me.Movimento.Top = 0.1145669!
        Me.Movimento.Width = 3.014567!
        '
        'Codice
        '
        Me.Codice.DataField = "Codice"
        Me.Codice.Height = 0.2!
        Me.Codice.Left = 7.708267!
        Me.Codice.Name = "Codice"
        Me.Codice.Text = Nothing
        Me.Codice.Top = 0.3145669!
        Me.Codice.Width = 0.6767717!
        '
        'Descrizione
        '
        Me.Descrizione.DataField = "Descrizione"
        Me.Descrizione.Height = 0.2!
        Me.Descrizione.Left = 8.385038!
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Text = Nothing
        Me.Descrizione.Top = 0.3145669!
        Me.Descrizione.Width = 2.48937!
        '
        'UM
        '
        Me.UM.DataField = "UM"
        Me.UM.Height = 0.2!
        Me.UM.Left = 10.87441!
        Me.UM.Name = "UM"
        Me.UM.Text = Nothing
        Me.UM.Top = 0.3145669!
        Me.UM.Width = 0.7291341!
        '
        'Qta
        '
        Me.Qta.DataField = "Qta"
        Me.Qta.Height = 0.2!
        Me.Qta.Left = 11.60354!
        Me.Qta.Name = "Qta"
        Me.Qta.Text = Nothing
        Me.Qta.Top = 0.3145669!
        Me.Qta.Width = 0.4688978!
        '
        'Label1
        '
        Me.Label1.Height = 0.1732284!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.1035433!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9pt; font-style: italic; font-weight: bold; text-align: right; ddo-cha" & _
            "r-set: 0"
        Me.Label1.Text = "Tipo movimento:"
        Me.Label1.Top = 0.1145669!
        Me.Label1.Width = 1.186614!
        '
        'Label2
        '
        Me.Label2.Height = 0.1732283!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.1035433!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; font-style: italic; font-weight: bold; text-align: right; ddo-cha" & _
            "r-set: 0"
        Me.Label2.Text = "Documento:"
        Me.Label2.Top = 0.4712599!
        Me.Label2.Width = 1.186614!
        '
        'RiferimentoDocumento
        '
        Me.RiferimentoDocumento.Height = 0.1732284!
        Me.RiferimentoDocumento.Left = 1.290158!
        Me.RiferimentoDocumento.Name = "RiferimentoDocumento"
        Me.RiferimentoDocumento.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.RiferimentoDocumento.Text = Nothing
        Me.RiferimentoDocumento.Top = 0.4712599!
        Me.RiferimentoDocumento.Width = 5.951968!
        '
        'Label3
        '
        Me.Label3.Height = 0.1732284!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.1035433!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9pt; font-style: italic; font-weight: bold; text-align: right; ddo-cha" & _
            "r-set: 0"
        Me.Label3.Text = "Articolo:"
        Me.Label3.Top = 0.6444882!
        Me.Label3.Width = 1.186614!
        '
        'RiferimentoArticolo
        '
        Me.RiferimentoArticolo.Height = 0.1732284!
        Me.RiferimentoArticolo.Left = 1.290158!
        Me.RiferimentoArticolo.Name = "RiferimentoArticolo"
        Me.RiferimentoArticolo.Style = "color: #404040; font-size: 9pt; font-style: italic; ddo-char-set: 0"
        Me.RiferimentoArticolo.Text = Nothing
        Me.RiferimentoArticolo.Top = 0.6444882!
        Me.RiferimentoArticolo.Width = 5.951968!
        '
        'LabelClienteFornitore
        '
        Me.LabelClienteFornitore.Height = 0.1732284!
        Me.LabelClienteFornitore.HyperLink = Nothing
        Me.LabelClienteFornitore.Left = 0.1035433!
        Me.LabelClienteFornitore.Name = "LabelClienteFornitore"
        Me.LabelClienteFornitore.Style = "font-size: 9pt; font-style: italic; font-weight: bold; text-align: right; ddo-cha" & _
            "r-set: 0"
        Me.LabelClienteFornitore.Text = "Cliente / Fornitore:"
        Me.LabelClienteFornitore.Top = 0.2877953!
        Me.LabelClienteFornitore.Width = 1.186614!
        '
        'RiferimentoClienteFornitore
        '
        Me.RiferimentoClienteFornitore.Height = 0.1732284!
        Me.RiferimentoClienteFornitore.Left = 1.290158!
        Me.RiferimentoClienteFornitore.Name = "RiferimentoClienteFornitore"
        Me.RiferimentoClienteFornitore.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.RiferimentoClienteFornitore.Text = Nothing
        Me.RiferimentoClienteFornitore.Top = 0.2877953!
        Me.RiferimentoClienteFornitore.Width = 5.951968!
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.DataField = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Height = 0.2!
        Me.CodiceAnagrafica.Left = 7.708268!
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Text = Nothing
        Me.CodiceAnagrafica.Top = 0.5937008!
        Me.CodiceAnagrafica.Width = 0.4688978!
        '
        'IndiceDocumento
        '
        Me.IndiceDocumento.DataField = "IndiceDocumento"
        Me.IndiceDocumento.Height = 0.2!
        Me.IndiceDocumento.Left = 13.6874!
        Me.IndiceDocumento.Name = "IndiceDocumento"
        Me.IndiceDocumento.Text = Nothing
        Me.IndiceDocumento.Top = 0.05314961!
        Me.IndiceDocumento.Width = 0.2708664!
        '
        'Label4
        '
        Me.Label4.Height = 0.1732284!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.304725!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; font-style: italic; font-weight: bold; text-align: right; ddo-cha" & _
            "r-set: 0"
        Me.Label4.Text = "Magazzino:"
        Me.Label4.Top = 0.1145669!
        Me.Label4.Width = 0.7492127!
        '
        'CodiceMagazzino
        '
        Me.CodiceMagazzino.Height = 0.1732284!
        Me.CodiceMagazzino.Left = 5.053937!
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.CodiceMagazzino.Text = Nothing
        Me.CodiceMagazzino.Top = 0.1145669!
        Me.CodiceMagazzino.Width = 2.188189!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Pagine})
        Me.PageFooter1.Height = 0.3020833!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Pagine
        '
        Me.Pagine.FormatString = "Pagina {PageNumber} di {PageCount}"
        Me.Pagine.Height = 0.1874015!
        Me.Pagine.Left = 6.041733!
        Me.Pagine.Name = "Pagine"
        Me.Pagine.Style = "color: DimGray; font-size: 9pt; font-style: italic; text-align: right"
        Me.Pagine.Top = 0.03070866!
        Me.Pagine.Width = 1.198738!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Shape1, Me.LabelTitolo})
        Me.GroupHeader1.Height = 0.5937499!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Shape1
        '
        Me.Shape1.Height = 0.2813321!
        Me.Shape1.Left = 0.06141733!
        Me.Shape1.LineColor = System.Drawing.Color.Silver
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = 30.0!
        Me.Shape1.Style = DataDynamics.ActiveReports.ShapeType.RoundRect
        Me.Shape1.Top = 0.1354331!
        Me.Shape1.Width = 7.261499!
        '
        'LabelTitolo
        '
        Me.LabelTitolo.Height = 0.218504!
        Me.LabelTitolo.HyperLink = Nothing
        Me.LabelTitolo.Left = 0.1035433!
        Me.LabelTitolo.Name = "LabelTitolo"
        Me.LabelTitolo.Style = "color: #404040; font-size: 12pt; font-style: italic; font-weight: bold"
        Me.LabelTitolo.Text = "Movimenti seriale"
        Me.LabelTitolo.Top = 0.1677165!
        Me.LabelTitolo.Width = 7.137008!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.1950464!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.PrintAtBottom = True
        Me.GroupFooter1.Visible = False
        '
        'LogoFull
        '
        Me.LogoFull.Height = 1.456693!
        Me.LogoFull.HyperLink = Nothing
        Me.LogoFull.ImageData = CType(resources.GetObject("LogoFull.ImageData"), System.IO.Stream)
        Me.LogoFull.Left = 0.09212598!
        Me.LogoFull.Name = "LogoFull"
        Me.LogoFull.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Me.LogoFull.Top = 0.03070866!
        Me.LogoFull.Visible = False
        Me.LogoFull.Width = 7.283465!
        '
        'StampaMovimentiSeriale
        '
        Me.MasterReport = False
        rptDataSource3.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Users\Norvaza\Documents\Archivi " & _
            "Sollerix\Archivio.ftt;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
        rptDataSource3.SQL = "Select * FROM TabellaRighe, TabellaConfigurazioni, TabellaLogoAzienda"
        Me.DataSource = rptDataSource3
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norm" & _
                    "al; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" & _
                    "ic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_RagioneSociale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Intestazione_Riga5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumeroDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerieDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Scarica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Carica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Impegna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdinaPerCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdinaAFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Movimento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Codice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Descrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Qta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RiferimentoDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RiferimentoArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelClienteFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RiferimentoClienteFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceAnagrafica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndiceDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceMagazzino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTitolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Logo As DataDynamics.ActiveReports.Picture
    Private WithEvents Intestazione_RagioneSociale As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents LineaIntestazione As DataDynamics.ActiveReports.Line
    Private WithEvents Intestazione_Riga2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Intestazione_Riga5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Pagine As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents LabelTitolo As DataDynamics.ActiveReports.Label
    Private WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    Friend WithEvents CodiceDocumento As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TipoDocumento As DataDynamics.ActiveReports.TextBox
    Friend WithEvents NumeroDocumento As DataDynamics.ActiveReports.TextBox
    Friend WithEvents SerieDocumento As DataDynamics.ActiveReports.TextBox
    Friend WithEvents DataDocumento As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Scarica As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Carica As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Impegna As DataDynamics.ActiveReports.TextBox
    Friend WithEvents OrdinaPerCliente As DataDynamics.ActiveReports.TextBox
    Friend WithEvents OrdinaAFornitore As DataDynamics.ActiveReports.TextBox
    Private WithEvents Movimento As DataDynamics.ActiveReports.TextBox
    Private WithEvents Codice As DataDynamics.ActiveReports.TextBox
    Private WithEvents Descrizione As DataDynamics.ActiveReports.TextBox
    Private WithEvents UM As DataDynamics.ActiveReports.TextBox
    Private WithEvents Qta As DataDynamics.ActiveReports.TextBox
    Private WithEvents Shape2 As DataDynamics.ActiveReports.Shape
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents RiferimentoDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents RiferimentoArticolo As DataDynamics.ActiveReports.TextBox
    Private WithEvents LabelClienteFornitore As DataDynamics.ActiveReports.Label
    Private WithEvents RiferimentoClienteFornitore As DataDynamics.ActiveReports.TextBox
    Private WithEvents CodiceAnagrafica As DataDynamics.ActiveReports.TextBox
    Private WithEvents IndiceDocumento As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents CodiceMagazzino As DataDynamics.ActiveReports.TextBox
    Private WithEvents LogoFull As DataDynamics.ActiveReports.Picture
End Class
