Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Xml

Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_EsportazioneXML))
        Me.Messaggi = New System.Windows.Forms.TextBox()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.NomeFileBlocco01 = New System.Windows.Forms.TextBox()
        Me.NomeFileBlocco02 = New System.Windows.Forms.TextBox()
        Me.NomeFileBlocco03 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SelezionaPercorso = New System.Windows.Forms.Button()
        Me.PercorsoFile = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.FormatoTrasmissione = New System.Windows.Forms.TextBox()
        Me.ProgressivoInvioTrasmissione = New System.Windows.Forms.TextBox()
        Me.IDCodiceTrasmittente = New System.Windows.Forms.TextBox()
        Me.IDPaeseTrasmittente = New System.Windows.Forms.TextBox()
        Me.PECDestinatario = New System.Windows.Forms.TextBox()
        Me.CodiceDestinatarioTrasmissione = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.PersonaFisicaRappresentanteFiscale = New System.Windows.Forms.RadioButton()
        Me.PersonaGiuridicaRappresentanteFiscale = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.IDPaeseRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.CognomeRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.NomeRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.IDCodiceRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.DenominazioneRappresentanteFiscale = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.ComuneCedente = New System.Windows.Forms.TextBox()
        Me.NazioneCedente = New System.Windows.Forms.TextBox()
        Me.CapCedente = New System.Windows.Forms.TextBox()
        Me.IndirizzoCedente = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.InfoStabile = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComuneStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.NazioneStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.CapStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.IndirizzoStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.InLiquidazione = New System.Windows.Forms.CheckBox()
        Me.SocioUnico = New System.Windows.Forms.CheckBox()
        Me.CapitaleSociale = New System.Windows.Forms.TextBox()
        Me.NumeroREA = New System.Windows.Forms.TextBox()
        Me.Ufficio = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.RiferimentoAmministrazione = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RegimeFiscaleCedente = New System.Windows.Forms.ComboBox()
        Me.IDPaeseCedente = New System.Windows.Forms.TextBox()
        Me.CognomeCedente = New System.Windows.Forms.TextBox()
        Me.PersonaFisica = New System.Windows.Forms.RadioButton()
        Me.NomeCedente = New System.Windows.Forms.TextBox()
        Me.PersonaGiuridica = New System.Windows.Forms.RadioButton()
        Me.IDCodiceCedente = New System.Windows.Forms.TextBox()
        Me.DenominazioneCedente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Art73 = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CodiceCessionario = New System.Windows.Forms.TextBox()
        Me.IndiceCessionario = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PersonaFisicaCessionario = New System.Windows.Forms.RadioButton()
        Me.PersonaGiuridicaCessionario = New System.Windows.Forms.RadioButton()
        Me.CodiceFiscaleCessionario = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.IDPaeseCessionario = New System.Windows.Forms.TextBox()
        Me.CognomeCessionario = New System.Windows.Forms.TextBox()
        Me.NomeCessionario = New System.Windows.Forms.TextBox()
        Me.IDCodiceCessionario = New System.Windows.Forms.TextBox()
        Me.DenominazioneCessionario = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ProvinciaCessionario = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComuneCessionario = New System.Windows.Forms.TextBox()
        Me.NazioneCessionario = New System.Windows.Forms.TextBox()
        Me.CapCessionario = New System.Windows.Forms.TextBox()
        Me.IndirizzoCessionario = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ComuneCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NazioneCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.CapCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.IndirizzoCessionarioStabileOrganizzazione = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.GroupBoxCodiceRitenutaEnasarco = New System.Windows.Forms.GroupBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.CodiceCausalePagamentoEnasarco = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.InfoCausalePagamento = New System.Windows.Forms.PictureBox()
        Me.CodiceCausalePagamentoRitenuta = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.ApriAssociazioni = New System.Windows.Forms.Button()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.InserisciOrdini = New System.Windows.Forms.Button()
        Me.DataOrdini = New System.Windows.Forms.TextBox()
        Me.NumeroOrdine = New System.Windows.Forms.TextBox()
        Me.CodiceCIGOrdini = New System.Windows.Forms.TextBox()
        Me.CodiceCUPOrdini = New System.Windows.Forms.TextBox()
        Me.CodiceCommessaOrdini = New System.Windows.Forms.TextBox()
        Me.CancellaTuttoOrdini = New System.Windows.Forms.Button()
        Me.GrigliaOrdini = New System.Windows.Forms.DataGridView()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.InserisciContratto = New System.Windows.Forms.Button()
        Me.DataContratto = New System.Windows.Forms.TextBox()
        Me.NumeroContratto = New System.Windows.Forms.TextBox()
        Me.CodiceCIGContratto = New System.Windows.Forms.TextBox()
        Me.CodiceCUPContratto = New System.Windows.Forms.TextBox()
        Me.CodiceCommessaContratto = New System.Windows.Forms.TextBox()
        Me.CancellaTuttoContratto = New System.Windows.Forms.Button()
        Me.GrigliaContratto = New System.Windows.Forms.DataGridView()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.InserisciConvenzione = New System.Windows.Forms.Button()
        Me.DataConvenzione = New System.Windows.Forms.TextBox()
        Me.NumeroConvenzione = New System.Windows.Forms.TextBox()
        Me.CodiceCIGConvenzione = New System.Windows.Forms.TextBox()
        Me.CodiceCUPConvenzione = New System.Windows.Forms.TextBox()
        Me.CodiceCommessaConvenzione = New System.Windows.Forms.TextBox()
        Me.CancellaTuttoConvenzione = New System.Windows.Forms.Button()
        Me.GrigliaConvenzione = New System.Windows.Forms.DataGridView()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.InserisciRicezione = New System.Windows.Forms.Button()
        Me.DataRicezione = New System.Windows.Forms.TextBox()
        Me.NumeroRicezione = New System.Windows.Forms.TextBox()
        Me.CodiceCIGRicezione = New System.Windows.Forms.TextBox()
        Me.CodiceCUPRicezione = New System.Windows.Forms.TextBox()
        Me.CodiceCommessaRicezione = New System.Windows.Forms.TextBox()
        Me.CancellaTuttoRicezione = New System.Windows.Forms.Button()
        Me.GrigliaRicezione = New System.Windows.Forms.DataGridView()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.InserisciFatture = New System.Windows.Forms.Button()
        Me.DataFatture = New System.Windows.Forms.TextBox()
        Me.NumeroFatture = New System.Windows.Forms.TextBox()
        Me.CodiceCIGFatture = New System.Windows.Forms.TextBox()
        Me.CodiceCUPFatture = New System.Windows.Forms.TextBox()
        Me.CodiceCommessaFatture = New System.Windows.Forms.TextBox()
        Me.CancellaTuttoFatture = New System.Windows.Forms.Button()
        Me.GrigliaFatture = New System.Windows.Forms.DataGridView()
        Me.ImportaDDT = New System.Windows.Forms.Button()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.DataDDT = New System.Windows.Forms.TextBox()
        Me.GrigliaDDT = New System.Windows.Forms.DataGridView()
        Me.CancellaTuttoDDT = New System.Windows.Forms.Button()
        Me.InserisciDDT = New System.Windows.Forms.Button()
        Me.NumeroDDT = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.EmailPresaVisione = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.InviaEmailPerVisione = New System.Windows.Forms.CheckBox()
        Me.Invia = New System.Windows.Forms.Button()
        Me.AllegaFile = New System.Windows.Forms.CheckBox()
        Me.LabelAllegato = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TipoDocumento = New System.Windows.Forms.ComboBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.InformazioniNature = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.ImmaginePallino = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GrigliaErrori = New System.Windows.Forms.DataGridView()
        Me.VisualizzaErrori = New System.Windows.Forms.Button()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Causale = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBoxAltriDatiGestionali = New System.Windows.Forms.GroupBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.NumeroLineaAltriDatiGestionali = New System.Windows.Forms.ComboBox()
        Me.LineaAltriDatiGestionali = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.RiferimentoNumero = New System.Windows.Forms.TextBox()
        Me.TipoDato = New System.Windows.Forms.TextBox()
        Me.RiferimentoData = New System.Windows.Forms.TextBox()
        Me.RiferimentoTesto = New System.Windows.Forms.TextBox()
        Me.AbilitaSezioneAltriDatiGestionali = New System.Windows.Forms.CheckBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.NonEsportareImportoBollo = New System.Windows.Forms.CheckBox()
        Me.EtichettaCodiceArticoloCliente = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.EsportaRigheDescrittive = New System.Windows.Forms.CheckBox()
        Me.NonEsportareCodiciArticolo = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.InfoStabile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBoxCodiceRitenutaEnasarco.SuspendLayout()
        CType(Me.InfoCausalePagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.GrigliaOrdini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.GrigliaContratto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        CType(Me.GrigliaConvenzione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.GrigliaRicezione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        CType(Me.GrigliaFatture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaDDT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.InformazioniNature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.ImmaginePallino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaErrori, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl4.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBoxAltriDatiGestionali.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.SuspendLayout()
        '
        'Messaggi
        '
        Me.Messaggi.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Messaggi.BackColor = System.Drawing.SystemColors.Control
        Me.Messaggi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Messaggi.Cursor = System.Windows.Forms.Cursors.Default
        Me.Messaggi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Messaggi.ForeColor = System.Drawing.Color.Maroon
        Me.Messaggi.Location = New System.Drawing.Point(1282, 62)
        Me.Messaggi.Multiline = True
        Me.Messaggi.Name = "Messaggi"
        Me.Messaggi.ReadOnly = True
        Me.Messaggi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Messaggi.Size = New System.Drawing.Size(193, 44)
        Me.Messaggi.TabIndex = 0
        Me.Messaggi.TabStop = False
        '
        'Esporta
        '
        Me.Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Esporta.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esporta.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Esporta.Image = CType(resources.GetObject("Esporta.Image"), System.Drawing.Image)
        Me.Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Esporta.Location = New System.Drawing.Point(3, 32)
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Size = New System.Drawing.Size(321, 35)
        Me.Esporta.TabIndex = 136
        Me.Esporta.TabStop = False
        Me.Esporta.Text = "Esporta documento in XML  »"
        Me.Esporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Esporta.UseVisualStyleBackColor = True
        '
        'NomeFileBlocco01
        '
        Me.NomeFileBlocco01.BackColor = System.Drawing.SystemColors.Info
        Me.NomeFileBlocco01.Enabled = False
        Me.NomeFileBlocco01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeFileBlocco01.Location = New System.Drawing.Point(4, 11)
        Me.NomeFileBlocco01.MaxLength = 2
        Me.NomeFileBlocco01.Name = "NomeFileBlocco01"
        Me.NomeFileBlocco01.ReadOnly = True
        Me.NomeFileBlocco01.Size = New System.Drawing.Size(25, 21)
        Me.NomeFileBlocco01.TabIndex = 138
        Me.NomeFileBlocco01.TabStop = False
        '
        'NomeFileBlocco02
        '
        Me.NomeFileBlocco02.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.NomeFileBlocco02.BackColor = System.Drawing.SystemColors.Info
        Me.NomeFileBlocco02.Enabled = False
        Me.NomeFileBlocco02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeFileBlocco02.Location = New System.Drawing.Point(30, 11)
        Me.NomeFileBlocco02.MaxLength = 16
        Me.NomeFileBlocco02.Name = "NomeFileBlocco02"
        Me.NomeFileBlocco02.ReadOnly = True
        Me.NomeFileBlocco02.Size = New System.Drawing.Size(213, 21)
        Me.NomeFileBlocco02.TabIndex = 139
        Me.NomeFileBlocco02.TabStop = False
        '
        'NomeFileBlocco03
        '
        Me.NomeFileBlocco03.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.NomeFileBlocco03.BackColor = System.Drawing.SystemColors.Info
        Me.NomeFileBlocco03.Enabled = False
        Me.NomeFileBlocco03.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeFileBlocco03.Location = New System.Drawing.Point(261, 11)
        Me.NomeFileBlocco03.MaxLength = 5
        Me.NomeFileBlocco03.Name = "NomeFileBlocco03"
        Me.NomeFileBlocco03.ReadOnly = True
        Me.NomeFileBlocco03.Size = New System.Drawing.Size(44, 21)
        Me.NomeFileBlocco03.TabIndex = 140
        Me.NomeFileBlocco03.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label3.Location = New System.Drawing.Point(245, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 17)
        Me.Label3.TabIndex = 141
        Me.Label3.Text = "_"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label4.Location = New System.Drawing.Point(306, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 17)
        Me.Label4.TabIndex = 142
        Me.Label4.Text = ".xml"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NomeFileBlocco01)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NomeFileBlocco02)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.NomeFileBlocco03)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(344, 36)
        Me.GroupBox1.TabIndex = 143
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(373, 16)
        Me.Label1.TabIndex = 330
        Me.Label1.Text = "Codice Destinatario      PEC Destinatario"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SelezionaPercorso
        '
        Me.SelezionaPercorso.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.SelezionaPercorso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelezionaPercorso.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelezionaPercorso.Image = CType(resources.GetObject("SelezionaPercorso.Image"), System.Drawing.Image)
        Me.SelezionaPercorso.Location = New System.Drawing.Point(284, 9)
        Me.SelezionaPercorso.Name = "SelezionaPercorso"
        Me.SelezionaPercorso.Size = New System.Drawing.Size(40, 23)
        Me.SelezionaPercorso.TabIndex = 145
        Me.SelezionaPercorso.TabStop = False
        Me.SelezionaPercorso.UseVisualStyleBackColor = True
        '
        'PercorsoFile
        '
        Me.PercorsoFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PercorsoFile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercorsoFile.Location = New System.Drawing.Point(4, 10)
        Me.PercorsoFile.Name = "PercorsoFile"
        Me.PercorsoFile.ReadOnly = True
        Me.PercorsoFile.Size = New System.Drawing.Size(280, 21)
        Me.PercorsoFile.TabIndex = 139
        Me.PercorsoFile.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.FormatoTrasmissione)
        Me.GroupBox3.Controls.Add(Me.ProgressivoInvioTrasmissione)
        Me.GroupBox3.Controls.Add(Me.IDCodiceTrasmittente)
        Me.GroupBox3.Controls.Add(Me.IDPaeseTrasmittente)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.GroupBox3.Location = New System.Drawing.Point(357, -3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(344, 52)
        Me.GroupBox3.TabIndex = 555
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Gray
        Me.Label49.Location = New System.Drawing.Point(3, 10)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(338, 16)
        Me.Label49.TabIndex = 332
        Me.Label49.Text = "Paese      Codice                                      Progr.          Formato"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormatoTrasmissione
        '
        Me.FormatoTrasmissione.BackColor = System.Drawing.SystemColors.Info
        Me.FormatoTrasmissione.Enabled = False
        Me.FormatoTrasmissione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormatoTrasmissione.Location = New System.Drawing.Point(276, 29)
        Me.FormatoTrasmissione.MaxLength = 5
        Me.FormatoTrasmissione.Name = "FormatoTrasmissione"
        Me.FormatoTrasmissione.Size = New System.Drawing.Size(64, 21)
        Me.FormatoTrasmissione.TabIndex = 148
        Me.FormatoTrasmissione.TabStop = False
        '
        'ProgressivoInvioTrasmissione
        '
        Me.ProgressivoInvioTrasmissione.BackColor = System.Drawing.SystemColors.Info
        Me.ProgressivoInvioTrasmissione.Enabled = False
        Me.ProgressivoInvioTrasmissione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressivoInvioTrasmissione.Location = New System.Drawing.Point(213, 29)
        Me.ProgressivoInvioTrasmissione.MaxLength = 10
        Me.ProgressivoInvioTrasmissione.Name = "ProgressivoInvioTrasmissione"
        Me.ProgressivoInvioTrasmissione.ReadOnly = True
        Me.ProgressivoInvioTrasmissione.Size = New System.Drawing.Size(62, 21)
        Me.ProgressivoInvioTrasmissione.TabIndex = 146
        Me.ProgressivoInvioTrasmissione.TabStop = False
        '
        'IDCodiceTrasmittente
        '
        Me.IDCodiceTrasmittente.BackColor = System.Drawing.SystemColors.Info
        Me.IDCodiceTrasmittente.Enabled = False
        Me.IDCodiceTrasmittente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDCodiceTrasmittente.Location = New System.Drawing.Point(60, 29)
        Me.IDCodiceTrasmittente.MaxLength = 28
        Me.IDCodiceTrasmittente.Name = "IDCodiceTrasmittente"
        Me.IDCodiceTrasmittente.ReadOnly = True
        Me.IDCodiceTrasmittente.Size = New System.Drawing.Size(152, 21)
        Me.IDCodiceTrasmittente.TabIndex = 144
        Me.IDCodiceTrasmittente.TabStop = False
        '
        'IDPaeseTrasmittente
        '
        Me.IDPaeseTrasmittente.BackColor = System.Drawing.SystemColors.Info
        Me.IDPaeseTrasmittente.Enabled = False
        Me.IDPaeseTrasmittente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDPaeseTrasmittente.Location = New System.Drawing.Point(4, 29)
        Me.IDPaeseTrasmittente.MaxLength = 2
        Me.IDPaeseTrasmittente.Name = "IDPaeseTrasmittente"
        Me.IDPaeseTrasmittente.ReadOnly = True
        Me.IDPaeseTrasmittente.Size = New System.Drawing.Size(55, 21)
        Me.IDPaeseTrasmittente.TabIndex = 0
        Me.IDPaeseTrasmittente.TabStop = False
        '
        'PECDestinatario
        '
        Me.PECDestinatario.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.PECDestinatario.BackColor = System.Drawing.Color.White
        Me.PECDestinatario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PECDestinatario.Location = New System.Drawing.Point(133, 28)
        Me.PECDestinatario.MaxLength = 255
        Me.PECDestinatario.Name = "PECDestinatario"
        Me.PECDestinatario.Size = New System.Drawing.Size(242, 21)
        Me.PECDestinatario.TabIndex = 152
        Me.PECDestinatario.TabStop = False
        '
        'CodiceDestinatarioTrasmissione
        '
        Me.CodiceDestinatarioTrasmissione.BackColor = System.Drawing.SystemColors.Info
        Me.CodiceDestinatarioTrasmissione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceDestinatarioTrasmissione.Location = New System.Drawing.Point(4, 28)
        Me.CodiceDestinatarioTrasmissione.MaxLength = 6
        Me.CodiceDestinatarioTrasmissione.Name = "CodiceDestinatarioTrasmissione"
        Me.CodiceDestinatarioTrasmissione.Size = New System.Drawing.Size(128, 21)
        Me.CodiceDestinatarioTrasmissione.TabIndex = 0
        Me.CodiceDestinatarioTrasmissione.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.PersonaFisicaRappresentanteFiscale)
        Me.GroupBox9.Controls.Add(Me.PersonaGiuridicaRappresentanteFiscale)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.IDPaeseRappresentanteFiscale)
        Me.GroupBox9.Controls.Add(Me.CognomeRappresentanteFiscale)
        Me.GroupBox9.Controls.Add(Me.NomeRappresentanteFiscale)
        Me.GroupBox9.Controls.Add(Me.IDCodiceRappresentanteFiscale)
        Me.GroupBox9.Controls.Add(Me.DenominazioneRappresentanteFiscale)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(970, -5)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(277, 238)
        Me.GroupBox9.TabIndex = 160
        Me.GroupBox9.TabStop = False
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DarkGray
        Me.Label33.Location = New System.Drawing.Point(5, 134)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(268, 16)
        Me.Label33.TabIndex = 340
        Me.Label33.Text = "Nome                            / Cognome"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DarkGray
        Me.Label32.Location = New System.Drawing.Point(5, 93)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(268, 16)
        Me.Label32.TabIndex = 339
        Me.Label32.Text = "Ragione Sociale"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DarkGray
        Me.Label30.Location = New System.Drawing.Point(5, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(268, 16)
        Me.Label30.TabIndex = 338
        Me.Label30.Text = "ID Paese / Codice"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Gray
        Me.Label27.Location = New System.Drawing.Point(3, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(271, 16)
        Me.Label27.TabIndex = 337
        Me.Label27.Text = "Rappresentante Legale"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label31.Location = New System.Drawing.Point(144, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(10, 15)
        Me.Label31.TabIndex = 165
        Me.Label31.Text = "/"
        '
        'PersonaFisicaRappresentanteFiscale
        '
        Me.PersonaFisicaRappresentanteFiscale.AutoSize = True
        Me.PersonaFisicaRappresentanteFiscale.BackColor = System.Drawing.Color.White
        Me.PersonaFisicaRappresentanteFiscale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PersonaFisicaRappresentanteFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonaFisicaRappresentanteFiscale.Location = New System.Drawing.Point(166, 30)
        Me.PersonaFisicaRappresentanteFiscale.Name = "PersonaFisicaRappresentanteFiscale"
        Me.PersonaFisicaRappresentanteFiscale.Size = New System.Drawing.Size(104, 19)
        Me.PersonaFisicaRappresentanteFiscale.TabIndex = 164
        Me.PersonaFisicaRappresentanteFiscale.Text = "Persona fisica"
        Me.PersonaFisicaRappresentanteFiscale.UseVisualStyleBackColor = False
        '
        'PersonaGiuridicaRappresentanteFiscale
        '
        Me.PersonaGiuridicaRappresentanteFiscale.AutoSize = True
        Me.PersonaGiuridicaRappresentanteFiscale.BackColor = System.Drawing.Color.White
        Me.PersonaGiuridicaRappresentanteFiscale.Checked = True
        Me.PersonaGiuridicaRappresentanteFiscale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PersonaGiuridicaRappresentanteFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonaGiuridicaRappresentanteFiscale.Location = New System.Drawing.Point(17, 30)
        Me.PersonaGiuridicaRappresentanteFiscale.Name = "PersonaGiuridicaRappresentanteFiscale"
        Me.PersonaGiuridicaRappresentanteFiscale.Size = New System.Drawing.Size(122, 19)
        Me.PersonaGiuridicaRappresentanteFiscale.TabIndex = 163
        Me.PersonaGiuridicaRappresentanteFiscale.TabStop = True
        Me.PersonaGiuridicaRappresentanteFiscale.Text = "Persona giuridica"
        Me.PersonaGiuridicaRappresentanteFiscale.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(4, 190)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(268, 42)
        Me.Label29.TabIndex = 161
        Me.Label29.Text = "(obbligatori se il cedente/prestatore si avvale di un rappresentante fiscale in Italia, ai sensi del DPR 633 del 1972 e successive modifiche ed integrazioni)"
        '
        'IDPaeseRappresentanteFiscale
        '
        Me.IDPaeseRappresentanteFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDPaeseRappresentanteFiscale.Location = New System.Drawing.Point(5, 69)
        Me.IDPaeseRappresentanteFiscale.MaxLength = 2
        Me.IDPaeseRappresentanteFiscale.Name = "IDPaeseRappresentanteFiscale"
        Me.IDPaeseRappresentanteFiscale.Size = New System.Drawing.Size(54, 21)
        Me.IDPaeseRappresentanteFiscale.TabIndex = 0
        '
        'CognomeRappresentanteFiscale
        '
        Me.CognomeRappresentanteFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CognomeRappresentanteFiscale.Location = New System.Drawing.Point(130, 153)
        Me.CognomeRappresentanteFiscale.MaxLength = 60
        Me.CognomeRappresentanteFiscale.Name = "CognomeRappresentanteFiscale"
        Me.CognomeRappresentanteFiscale.Size = New System.Drawing.Size(143, 21)
        Me.CognomeRappresentanteFiscale.TabIndex = 4
        '
        'NomeRappresentanteFiscale
        '
        Me.NomeRappresentanteFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeRappresentanteFiscale.Location = New System.Drawing.Point(5, 153)
        Me.NomeRappresentanteFiscale.MaxLength = 60
        Me.NomeRappresentanteFiscale.Name = "NomeRappresentanteFiscale"
        Me.NomeRappresentanteFiscale.Size = New System.Drawing.Size(124, 21)
        Me.NomeRappresentanteFiscale.TabIndex = 3
        '
        'IDCodiceRappresentanteFiscale
        '
        Me.IDCodiceRappresentanteFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDCodiceRappresentanteFiscale.Location = New System.Drawing.Point(61, 69)
        Me.IDCodiceRappresentanteFiscale.MaxLength = 28
        Me.IDCodiceRappresentanteFiscale.Name = "IDCodiceRappresentanteFiscale"
        Me.IDCodiceRappresentanteFiscale.Size = New System.Drawing.Size(212, 21)
        Me.IDCodiceRappresentanteFiscale.TabIndex = 1
        '
        'DenominazioneRappresentanteFiscale
        '
        Me.DenominazioneRappresentanteFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DenominazioneRappresentanteFiscale.Location = New System.Drawing.Point(5, 111)
        Me.DenominazioneRappresentanteFiscale.MaxLength = 80
        Me.DenominazioneRappresentanteFiscale.Name = "DenominazioneRappresentanteFiscale"
        Me.DenominazioneRappresentanteFiscale.Size = New System.Drawing.Size(268, 21)
        Me.DenominazioneRappresentanteFiscale.TabIndex = 2
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.ComuneCedente)
        Me.GroupBox6.Controls.Add(Me.NazioneCedente)
        Me.GroupBox6.Controls.Add(Me.CapCedente)
        Me.GroupBox6.Controls.Add(Me.IndirizzoCedente)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(484, -5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(482, 77)
        Me.GroupBox6.TabIndex = 160
        Me.GroupBox6.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(3, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(475, 16)
        Me.Label23.TabIndex = 336
        Me.Label23.Text = "Sede"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.White
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label53.Location = New System.Drawing.Point(4, 52)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(111, 15)
        Me.Label53.TabIndex = 335
        Me.Label53.Text = "Cap / Comune / N.:"
        '
        'ComuneCedente
        '
        Me.ComuneCedente.BackColor = System.Drawing.SystemColors.Info
        Me.ComuneCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneCedente.Location = New System.Drawing.Point(171, 50)
        Me.ComuneCedente.MaxLength = 60
        Me.ComuneCedente.Name = "ComuneCedente"
        Me.ComuneCedente.Size = New System.Drawing.Size(269, 21)
        Me.ComuneCedente.TabIndex = 2
        '
        'NazioneCedente
        '
        Me.NazioneCedente.BackColor = System.Drawing.SystemColors.Info
        Me.NazioneCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NazioneCedente.Location = New System.Drawing.Point(441, 50)
        Me.NazioneCedente.MaxLength = 2
        Me.NazioneCedente.Name = "NazioneCedente"
        Me.NazioneCedente.Size = New System.Drawing.Size(36, 21)
        Me.NazioneCedente.TabIndex = 3
        '
        'CapCedente
        '
        Me.CapCedente.BackColor = System.Drawing.SystemColors.Info
        Me.CapCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapCedente.Location = New System.Drawing.Point(115, 50)
        Me.CapCedente.MaxLength = 5
        Me.CapCedente.Name = "CapCedente"
        Me.CapCedente.Size = New System.Drawing.Size(55, 21)
        Me.CapCedente.TabIndex = 1
        '
        'IndirizzoCedente
        '
        Me.IndirizzoCedente.BackColor = System.Drawing.SystemColors.Info
        Me.IndirizzoCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoCedente.Location = New System.Drawing.Point(115, 28)
        Me.IndirizzoCedente.MaxLength = 80
        Me.IndirizzoCedente.Name = "IndirizzoCedente"
        Me.IndirizzoCedente.Size = New System.Drawing.Size(362, 21)
        Me.IndirizzoCedente.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label22.Location = New System.Drawing.Point(58, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 15)
        Me.Label22.TabIndex = 153
        Me.Label22.Text = "Indirizzo:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.InfoStabile)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.ComuneStabileOrganizzazione)
        Me.GroupBox7.Controls.Add(Me.NazioneStabileOrganizzazione)
        Me.GroupBox7.Controls.Add(Me.CapStabileOrganizzazione)
        Me.GroupBox7.Controls.Add(Me.IndirizzoStabileOrganizzazione)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(484, 68)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(482, 77)
        Me.GroupBox7.TabIndex = 161
        Me.GroupBox7.TabStop = False
        '
        'InfoStabile
        '
        Me.InfoStabile.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.InfoStabile.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.InfoStabile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InfoStabile.Image = CType(resources.GetObject("InfoStabile.Image"), System.Drawing.Image)
        Me.InfoStabile.Location = New System.Drawing.Point(462, 11)
        Me.InfoStabile.Name = "InfoStabile"
        Me.InfoStabile.Size = New System.Drawing.Size(14, 14)
        Me.InfoStabile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoStabile.TabIndex = 338
        Me.InfoStabile.TabStop = False
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Gray
        Me.Label20.Location = New System.Drawing.Point(3, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(475, 16)
        Me.Label20.TabIndex = 337
        Me.Label20.Text = "Stabile Organizzazione"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label19.Location = New System.Drawing.Point(1, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 15)
        Me.Label19.TabIndex = 336
        Me.Label19.Text = "Cap / Comune / N.:"
        '
        'ComuneStabileOrganizzazione
        '
        Me.ComuneStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneStabileOrganizzazione.Location = New System.Drawing.Point(171, 50)
        Me.ComuneStabileOrganizzazione.MaxLength = 60
        Me.ComuneStabileOrganizzazione.Name = "ComuneStabileOrganizzazione"
        Me.ComuneStabileOrganizzazione.Size = New System.Drawing.Size(269, 21)
        Me.ComuneStabileOrganizzazione.TabIndex = 2
        '
        'NazioneStabileOrganizzazione
        '
        Me.NazioneStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NazioneStabileOrganizzazione.Location = New System.Drawing.Point(441, 50)
        Me.NazioneStabileOrganizzazione.MaxLength = 2
        Me.NazioneStabileOrganizzazione.Name = "NazioneStabileOrganizzazione"
        Me.NazioneStabileOrganizzazione.Size = New System.Drawing.Size(36, 21)
        Me.NazioneStabileOrganizzazione.TabIndex = 3
        '
        'CapStabileOrganizzazione
        '
        Me.CapStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapStabileOrganizzazione.Location = New System.Drawing.Point(115, 50)
        Me.CapStabileOrganizzazione.MaxLength = 5
        Me.CapStabileOrganizzazione.Name = "CapStabileOrganizzazione"
        Me.CapStabileOrganizzazione.Size = New System.Drawing.Size(55, 21)
        Me.CapStabileOrganizzazione.TabIndex = 1
        '
        'IndirizzoStabileOrganizzazione
        '
        Me.IndirizzoStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoStabileOrganizzazione.Location = New System.Drawing.Point(115, 28)
        Me.IndirizzoStabileOrganizzazione.MaxLength = 80
        Me.IndirizzoStabileOrganizzazione.Name = "IndirizzoStabileOrganizzazione"
        Me.IndirizzoStabileOrganizzazione.Size = New System.Drawing.Size(362, 21)
        Me.IndirizzoStabileOrganizzazione.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label18.Location = New System.Drawing.Point(58, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 15)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "Indirizzo:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label28)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.InLiquidazione)
        Me.GroupBox8.Controls.Add(Me.SocioUnico)
        Me.GroupBox8.Controls.Add(Me.CapitaleSociale)
        Me.GroupBox8.Controls.Add(Me.NumeroREA)
        Me.GroupBox8.Controls.Add(Me.Ufficio)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(484, 142)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(482, 91)
        Me.GroupBox8.TabIndex = 162
        Me.GroupBox8.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Gray
        Me.Label28.Location = New System.Drawing.Point(1, 72)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(481, 14)
        Me.Label28.TabIndex = 160
        Me.Label28.Text = "(obbligatori se società soggette al vincolo dell'iscrizione ai sensi dell'art. 2250 del codice civile)"
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(4, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(475, 16)
        Me.Label24.TabIndex = 338
        Me.Label24.Text = "Iscrizione REA"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InLiquidazione
        '
        Me.InLiquidazione.AutoSize = True
        Me.InLiquidazione.Cursor = System.Windows.Forms.Cursors.Hand
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
