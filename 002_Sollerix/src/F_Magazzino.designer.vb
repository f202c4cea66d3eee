Partial Class F_Magazzino
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Magazzino))
        Me.GroupBoxElencoArticoli = New System.Windows.Forms.GroupBox()
        Me.ResetCampiRicerca = New System.Windows.Forms.Button()
        Me.ImmagineVisualizzaGiacenze = New System.Windows.Forms.Button()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.MaxArticoliVisualizzati = New System.Windows.Forms.ComboBox()
        Me.ComboGruppo = New System.Windows.Forms.ComboBox()
        Me.ComboPrezzo = New System.Windows.Forms.ComboBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.StampaElencoArticoli = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.InformazioneEsportazione = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DelimitatorePuntoeVirgola = New System.Windows.Forms.RadioButton()
        Me.DelimitatoreTab = New System.Windows.Forms.RadioButton()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.LabelContatore = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Tutti2 = New System.Windows.Forms.RadioButton()
        Me.SoloArticoliComposti = New System.Windows.Forms.RadioButton()
        Me.SoloArticoli = New System.Windows.Forms.RadioButton()
        Me.VisualizzaNonMovimentano = New System.Windows.Forms.CheckBox()
        Me.VisualizzaOrdinatiAFornitore = New System.Windows.Forms.CheckBox()
        Me.VisualizzaOrdinatiDaCliente = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Tutti = New System.Windows.Forms.RadioButton()
        Me.SoloNonAttivi = New System.Windows.Forms.RadioButton()
        Me.SoloAttivi = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.NascondiPrezziDiversiDaZero = New System.Windows.Forms.CheckBox()
        Me.NascondiPrezziZero = New System.Windows.Forms.CheckBox()
        Me.NoQtaMaggioreDiZero = New System.Windows.Forms.CheckBox()
        Me.NoQtaMinoreDiZero = New System.Windows.Forms.CheckBox()
        Me.NoQtaUgualeAZero = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PrezzoDa = New System.Windows.Forms.TextBox()
        Me.PrezzoA = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBoxCampiRinominabili = New System.Windows.Forms.GroupBox()
        Me.LabelPrezzoA = New System.Windows.Forms.Label()
        Me.LabelCampo5 = New System.Windows.Forms.Label()
        Me.Campo5 = New System.Windows.Forms.ComboBox()
        Me.LabelPrezzoDa = New System.Windows.Forms.Label()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelCodiceAggiuntivo = New System.Windows.Forms.Label()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.CodiceAggiuntivo = New System.Windows.Forms.TextBox()
        Me.CercaIniziali = New System.Windows.Forms.RadioButton()
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.CercaEsatta = New System.Windows.Forms.RadioButton()
        Me.CercaInQualunqueParte = New System.Windows.Forms.RadioButton()
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.CancellaTuttiGliArticoli = New System.Windows.Forms.Button()
        Me.TimerStampa = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InTXTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InCSVcompletaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipologieMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcolaValoreMagazzinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.NascondiColonneOrdinatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaListiniIvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaArticoliVisualizzatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloArticoliNonUtilizzatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaStatoArticoliVisualizzatiInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NonAttivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentazioneGiacenzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NonMovimentareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScortaMinimaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostaQuantitàDiRiordinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InserisciInTuttiIMagazziniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControllaCoerenzeScontiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaListinoPrezzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Etichette = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.GroupBoxElencoArticoli.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBoxCampiRinominabili.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxMagazzino.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxElencoArticoli
        '
        Me.GroupBoxElencoArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.ResetCampiRicerca)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.ImmagineVisualizzaGiacenze)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.Indice)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.MaxArticoliVisualizzati)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.ComboGruppo)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.ComboPrezzo)
        Me.GroupBoxElencoArticoli.Controls.Add(Me.Griglia)
        Me.GroupBoxElencoArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxElencoArticoli.Location = New System.Drawing.Point(170, 54)
        Me.GroupBoxElencoArticoli.Name = "GroupBoxElencoArticoli"
        Me.GroupBoxElencoArticoli.Size = New System.Drawing.Size(1089, 627)
        Me.GroupBoxElencoArticoli.TabIndex = 100
        Me.GroupBoxElencoArticoli.TabStop = False
        '
        'ResetCampiRicerca
        '
        Me.ResetCampiRicerca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampiRicerca.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetCampiRicerca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ResetCampiRicerca.Image = CType(resources.GetObject("ResetCampiRicerca.Image"), System.Drawing.Image)
        Me.ResetCampiRicerca.Location = New System.Drawing.Point(401, 230)
        Me.ResetCampiRicerca.Name = "ResetCampiRicerca"
        Me.ResetCampiRicerca.Size = New System.Drawing.Size(161, 28)
        Me.ResetCampiRicerca.TabIndex = 5
        Me.ResetCampiRicerca.TabStop = False
        Me.ResetCampiRicerca.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ResetCampiRicerca.UseVisualStyleBackColor = True
        Me.ResetCampiRicerca.Visible = False
        '
        'ImmagineVisualizzaGiacenze
        '
        Me.ImmagineVisualizzaGiacenze.Image = CType(resources.GetObject("ImmagineVisualizzaGiacenze.Image"), System.Drawing.Image)
        Me.ImmagineVisualizzaGiacenze.Location = New System.Drawing.Point(486, 198)
        Me.ImmagineVisualizzaGiacenze.Name = "ImmagineVisualizzaGiacenze"
        Me.ImmagineVisualizzaGiacenze.Size = New System.Drawing.Size(355, 27)
        Me.ImmagineVisualizzaGiacenze.TabIndex = 161
        Me.ImmagineVisualizzaGiacenze.UseVisualStyleBackColor = True
        Me.ImmagineVisualizzaGiacenze.Visible = False
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.Color.Red
        Me.Indice.Location = New System.Drawing.Point(140, 172)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(56, 21)
        Me.Indice.TabIndex = 147
        Me.Indice.Visible = False
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(56, 166)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 27)
        Me.PulsantePerImmagine.TabIndex = 146
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'MaxArticoliVisualizzati
        '
        Me.MaxArticoliVisualizzati.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MaxArticoliVisualizzati.FormattingEnabled = True
        Me.MaxArticoliVisualizzati.Items.AddRange(New Object() {"500", "1000", "5000", "10000"})
        Me.MaxArticoliVisualizzati.Location = New System.Drawing.Point(672, 172)
        Me.MaxArticoliVisualizzati.Name = "MaxArticoliVisualizzati"
        Me.MaxArticoliVisualizzati.Size = New System.Drawing.Size(67, 23)
        Me.MaxArticoliVisualizzati.TabIndex = 156
        Me.MaxArticoliVisualizzati.TabStop = False
        Me.MaxArticoliVisualizzati.Visible = False
        '
        'ComboGruppo
        '
        Me.ComboGruppo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGruppo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGruppo.FormattingEnabled = True
        Me.ComboGruppo.Location = New System.Drawing.Point(595, 12)
        Me.ComboGruppo.Name = "ComboGruppo"
        Me.ComboGruppo.Size = New System.Drawing.Size(133, 23)
        Me.ComboGruppo.TabIndex = 153
        Me.ComboGruppo.TabStop = False
        '
        'ComboPrezzo
        '
        Me.ComboPrezzo.BackColor = System.Drawing.SystemColors.Window
        Me.ComboPrezzo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboPrezzo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrezzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPrezzo.FormattingEnabled = True
        Me.ComboPrezzo.Items.AddRange(New Object() {"Acquisto", "Acquisto i.i.", "Vendita 1", "Vendita 1 i.i.", "Vendita 2", "Vendita 2 i.i.", "Vendita 3", "Vendita 3 i.i.", "Vendita 4", "Vendita 4 i.i.", "Vendita 5", "Vendita 5 i.i."})
        Me.ComboPrezzo.Location = New System.Drawing.Point(409, 12)
        Me.ComboPrezzo.Name = "ComboPrezzo"
        Me.ComboPrezzo.Size = New System.Drawing.Size(92, 23)
        Me.ComboPrezzo.TabIndex = 151
        Me.ComboPrezzo.TabStop = False
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeColumns = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Griglia.ColumnHeadersHeight = 24
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(4, 11)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(1081, 612)
        Me.Griglia.TabIndex = 3
        Me.Griglia.TabStop = False
        '
        'StampaElencoArticoli
        '
        Me.StampaElencoArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaElencoArticoli.Image = CType(resources.GetObject("StampaElencoArticoli.Image"), System.Drawing.Image)
        Me.StampaElencoArticoli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StampaElencoArticoli.Location = New System.Drawing.Point(684, 648)
        Me.StampaElencoArticoli.Name = "StampaElencoArticoli"
        Me.StampaElencoArticoli.Size = New System.Drawing.Size(161, 42)
        Me.StampaElencoArticoli.TabIndex = 164
        Me.StampaElencoArticoli.TabStop = False
        Me.StampaElencoArticoli.Text = "Stampa"
        Me.StampaElencoArticoli.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.InformazioneEsportazione)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.DelimitatorePuntoeVirgola)
        Me.GroupBox6.Controls.Add(Me.DelimitatoreTab)
        Me.GroupBox6.Controls.Add(Me.Esporta)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(5, 707)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(389, 47)
        Me.GroupBox6.TabIndex = 213
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Visible = False
        '
        'InformazioneEsportazione
        '
        Me.InformazioneEsportazione.BackColor = System.Drawing.SystemColors.Control
        Me.InformazioneEsportazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InformazioneEsportazione.Image = CType(resources.GetObject("InformazioneEsportazione.Image"), System.Drawing.Image)
        Me.InformazioneEsportazione.Location = New System.Drawing.Point(367, 12)
        Me.InformazioneEsportazione.Name = "InformazioneEsportazione"
        Me.InformazioneEsportazione.Size = New System.Drawing.Size(18, 18)
        Me.InformazioneEsportazione.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InformazioneEsportazione.TabIndex = 207
        Me.InformazioneEsportazione.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(2, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 13)
        Me.Label30.TabIndex = 206
        Me.Label30.Text = "Delimitatore:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(123, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(10, 15)
        Me.Label29.TabIndex = 205
        Me.Label29.Text = "/"
        '
        'DelimitatorePuntoeVirgola
        '
        Me.DelimitatorePuntoeVirgola.AutoSize = True
        Me.DelimitatorePuntoeVirgola.BackColor = System.Drawing.SystemColors.Control
        Me.DelimitatorePuntoeVirgola.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DelimitatorePuntoeVirgola.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelimitatorePuntoeVirgola.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DelimitatorePuntoeVirgola.Location = New System.Drawing.Point(138, 13)
        Me.DelimitatorePuntoeVirgola.Name = "DelimitatorePuntoeVirgola"
        Me.DelimitatorePuntoeVirgola.Size = New System.Drawing.Size(98, 18)
        Me.DelimitatorePuntoeVirgola.TabIndex = 169
        Me.DelimitatorePuntoeVirgola.Text = "Punto e Virgola"
        Me.DelimitatorePuntoeVirgola.UseVisualStyleBackColor = False
        '
        'DelimitatoreTab
        '
        Me.DelimitatoreTab.AutoSize = True
        Me.DelimitatoreTab.BackColor = System.Drawing.SystemColors.Control
        Me.DelimitatoreTab.Checked = True
        Me.DelimitatoreTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DelimitatoreTab.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelimitatoreTab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DelimitatoreTab.Location = New System.Drawing.Point(83, 13)
        Me.DelimitatoreTab.Name = "DelimitatoreTab"
        Me.DelimitatoreTab.Size = New System.Drawing.Size(42, 18)
        Me.DelimitatoreTab.TabIndex = 168
        Me.DelimitatoreTab.TabStop = True
        Me.DelimitatoreTab.Text = "Tab"
        Me.DelimitatoreTab.UseVisualStyleBackColor = False
        '
        'Esporta
        '
        Me.Esporta.BackColor = System.Drawing.SystemColors.Control
        Me.Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Esporta.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esporta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Esporta.Image = CType(resources.GetObject("Esporta.Image"), System.Drawing.Image)
        Me.Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Esporta.Location = New System.Drawing.Point(240, 9)
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Size = New System.Drawing.Size(126, 24)
        Me.Esporta.TabIndex = 166
        Me.Esporta.TabStop = False
        Me.Esporta.Text = "Esporta in "".txt"""
        Me.Esporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Esporta.UseVisualStyleBackColor = True
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
        '
        'LabelContatore
        '
        Me.LabelContatore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelContatore.BackColor = System.Drawing.SystemColors.Control
        Me.LabelContatore.Location = New System.Drawing.Point(1095, 4)
        Me.LabelContatore.Name = "LabelContatore"
        Me.LabelContatore.Size = New System.Drawing.Size(162, 16)
        Me.LabelContatore.TabIndex = 20
        Me.LabelContatore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Tutti2)
        Me.GroupBox1.Controls.Add(Me.SoloArticoliComposti)
        Me.GroupBox1.Controls.Add(Me.SoloArticoli)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(4, 170)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 62)
        Me.GroupBox1.TabIndex = 170
        Me.GroupBox1.TabStop = False
        '
        'Tutti2
        '
        Me.Tutti2.AutoSize = True
        Me.Tutti2.Checked = True
        Me.Tutti2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tutti2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tutti2.Location = New System.Drawing.Point(7, 8)
        Me.Tutti2.Name = "Tutti2"
        Me.Tutti2.Size = New System.Drawing.Size(49, 19)
        Me.Tutti2.TabIndex = 5
        Me.Tutti2.TabStop = True
        Me.Tutti2.Text = "Tutti"
        Me.Tutti2.UseVisualStyleBackColor = True
        '
        'SoloArticoliComposti
        '
        Me.SoloArticoliComposti.AutoSize = True
        Me.SoloArticoliComposti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloArticoliComposti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloArticoliComposti.Location = New System.Drawing.Point(7, 40)
        Me.SoloArticoliComposti.Name = "SoloArticoliComposti"
        Me.SoloArticoliComposti.Size = New System.Drawing.Size(150, 19)
        Me.SoloArticoliComposti.TabIndex = 4
        Me.SoloArticoliComposti.Text = "Solo Articoli Composti"
        Me.SoloArticoliComposti.UseVisualStyleBackColor = True
        '
        'SoloArticoli
        '
        Me.SoloArticoli.AutoSize = True
        Me.SoloArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloArticoli.Location = New System.Drawing.Point(7, 24)
        Me.SoloArticoli.Name = "SoloArticoli"
        Me.SoloArticoli.Size = New System.Drawing.Size(93, 19)
        Me.SoloArticoli.TabIndex = 3
        Me.SoloArticoli.Text = "Solo Articoli"
        Me.SoloArticoli.UseVisualStyleBackColor = True
        '
        'VisualizzaNonMovimentano
        '
        Me.VisualizzaNonMovimentano.AutoSize = True
        Me.VisualizzaNonMovimentano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaNonMovimentano.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualizzaNonMovimentano.Location = New System.Drawing.Point(5, 85)
        Me.VisualizzaNonMovimentano.Name = "VisualizzaNonMovimentano"
        Me.VisualizzaNonMovimentano.Size = New System.Drawing.Size(127, 19)
        Me.VisualizzaNonMovimentano.TabIndex = 3
        Me.VisualizzaNonMovimentano.TabStop = False
        Me.VisualizzaNonMovimentano.Text = "Non movimentano"
        Me.VisualizzaNonMovimentano.UseVisualStyleBackColor = True
        '
        'VisualizzaOrdinatiAFornitore
        '
        Me.VisualizzaOrdinatiAFornitore.AutoSize = True
        Me.VisualizzaOrdinatiAFornitore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaOrdinatiAFornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualizzaOrdinatiAFornitore.Location = New System.Drawing.Point(5, 70)
        Me.VisualizzaOrdinatiAFornitore.Name = "VisualizzaOrdinatiAFornitore"
        Me.VisualizzaOrdinatiAFornitore.Size = New System.Drawing.Size(133, 19)
        Me.VisualizzaOrdinatiAFornitore.TabIndex = 2
        Me.VisualizzaOrdinatiAFornitore.TabStop = False
        Me.VisualizzaOrdinatiAFornitore.Text = "Solo ord. a fornitore"
        Me.VisualizzaOrdinatiAFornitore.UseVisualStyleBackColor = True
        '
        'VisualizzaOrdinatiDaCliente
        '
        Me.VisualizzaOrdinatiDaCliente.AutoSize = True
        Me.VisualizzaOrdinatiDaCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaOrdinatiDaCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualizzaOrdinatiDaCliente.Location = New System.Drawing.Point(5, 55)
        Me.VisualizzaOrdinatiDaCliente.Name = "VisualizzaOrdinatiDaCliente"
        Me.VisualizzaOrdinatiDaCliente.Size = New System.Drawing.Size(131, 19)
        Me.VisualizzaOrdinatiDaCliente.TabIndex = 1
        Me.VisualizzaOrdinatiDaCliente.TabStop = False
        Me.VisualizzaOrdinatiDaCliente.Text = "Solo ord. da cliente"
        Me.VisualizzaOrdinatiDaCliente.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Tutti)
        Me.GroupBox5.Controls.Add(Me.SoloNonAttivi)
        Me.GroupBox5.Controls.Add(Me.SoloAttivi)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(4, 111)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(160, 62)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        '
        'Tutti
        '
        Me.Tutti.AutoSize = True
        Me.Tutti.Checked = True
        Me.Tutti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tutti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tutti.Location = New System.Drawing.Point(6, 8)
        Me.Tutti.Name = "Tutti"
        Me.Tutti.Size = New System.Drawing.Size(49, 19)
        Me.Tutti.TabIndex = 5
        Me.Tutti.TabStop = True
        Me.Tutti.Text = "Tutti"
        Me.Tutti.UseVisualStyleBackColor = True
        '
        'SoloNonAttivi
        '
        Me.SoloNonAttivi.AutoSize = True
        Me.SoloNonAttivi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloNonAttivi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloNonAttivi.Location = New System.Drawing.Point(6, 40)
        Me.SoloNonAttivi.Name = "SoloNonAttivi"
        Me.SoloNonAttivi.Size = New System.Drawing.Size(105, 19)
        Me.SoloNonAttivi.TabIndex = 4
        Me.SoloNonAttivi.Text = "Solo non Attivi"
        Me.SoloNonAttivi.UseVisualStyleBackColor = True
        '
        'SoloAttivi
        '
        Me.SoloAttivi.AutoSize = True
        Me.SoloAttivi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloAttivi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloAttivi.Location = New System.Drawing.Point(6, 24)
        Me.SoloAttivi.Name = "SoloAttivi"
        Me.SoloAttivi.Size = New System.Drawing.Size(81, 19)
        Me.SoloAttivi.TabIndex = 3
        Me.SoloAttivi.Text = "Solo Attivi"
        Me.SoloAttivi.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.NascondiPrezziDiversiDaZero)
        Me.GroupBox11.Controls.Add(Me.NascondiPrezziZero)
        Me.GroupBox11.Controls.Add(Me.VisualizzaNonMovimentano)
        Me.GroupBox11.Controls.Add(Me.VisualizzaOrdinatiAFornitore)
        Me.GroupBox11.Controls.Add(Me.VisualizzaOrdinatiDaCliente)
        Me.GroupBox11.Controls.Add(Me.NoQtaMaggioreDiZero)
        Me.GroupBox11.Controls.Add(Me.NoQtaMinoreDiZero)
        Me.GroupBox11.Controls.Add(Me.NoQtaUgualeAZero)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox11.Location = New System.Drawing.Point(4, 229)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(160, 136)
        Me.GroupBox11.TabIndex = 168
        Me.GroupBox11.TabStop = False
        '
        'NascondiPrezziDiversiDaZero
        '
        Me.NascondiPrezziDiversiDaZero.AutoSize = True
        Me.NascondiPrezziDiversiDaZero.BackColor = System.Drawing.Color.Transparent
        Me.NascondiPrezziDiversiDaZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NascondiPrezziDiversiDaZero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NascondiPrezziDiversiDaZero.Location = New System.Drawing.Point(5, 115)
        Me.NascondiPrezziDiversiDaZero.Name = "NascondiPrezziDiversiDaZero"
        Me.NascondiPrezziDiversiDaZero.Size = New System.Drawing.Size(131, 19)
        Me.NascondiPrezziDiversiDaZero.TabIndex = 159
        Me.NascondiPrezziDiversiDaZero.TabStop = False
        Me.NascondiPrezziDiversiDaZero.Text = "Nasc. Vendita 1 = 0"
        Me.NascondiPrezziDiversiDaZero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NascondiPrezziDiversiDaZero.UseVisualStyleBackColor = False
        '
        'NascondiPrezziZero
        '
        Me.NascondiPrezziZero.AutoSize = True
        Me.NascondiPrezziZero.BackColor = System.Drawing.Color.Transparent
        Me.NascondiPrezziZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NascondiPrezziZero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NascondiPrezziZero.Location = New System.Drawing.Point(5, 100)
        Me.NascondiPrezziZero.Name = "NascondiPrezziZero"
        Me.NascondiPrezziZero.Size = New System.Drawing.Size(131, 19)
        Me.NascondiPrezziZero.TabIndex = 158
        Me.NascondiPrezziZero.TabStop = False
        Me.NascondiPrezziZero.Text = "Nasc. Vendita 1 = 0"
        Me.NascondiPrezziZero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NascondiPrezziZero.UseVisualStyleBackColor = False
        '
        'NoQtaMaggioreDiZero
        '
        Me.NoQtaMaggioreDiZero.AutoSize = True
        Me.NoQtaMaggioreDiZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NoQtaMaggioreDiZero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoQtaMaggioreDiZero.Location = New System.Drawing.Point(5, 40)
        Me.NoQtaMaggioreDiZero.Name = "NoQtaMaggioreDiZero"
        Me.NoQtaMaggioreDiZero.Size = New System.Drawing.Size(87, 19)
        Me.NoQtaMaggioreDiZero.TabIndex = 2
        Me.NoQtaMaggioreDiZero.TabStop = False
        Me.NoQtaMaggioreDiZero.Text = "No Q.tà > 0"
        Me.NoQtaMaggioreDiZero.UseVisualStyleBackColor = True
        '
        'NoQtaMinoreDiZero
        '
        Me.NoQtaMinoreDiZero.AutoSize = True
        Me.NoQtaMinoreDiZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NoQtaMinoreDiZero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoQtaMinoreDiZero.Location = New System.Drawing.Point(5, 25)
        Me.NoQtaMinoreDiZero.Name = "NoQtaMinoreDiZero"
        Me.NoQtaMinoreDiZero.Size = New System.Drawing.Size(87, 19)
        Me.NoQtaMinoreDiZero.TabIndex = 1
        Me.NoQtaMinoreDiZero.TabStop = False
        Me.NoQtaMinoreDiZero.Text = "No Q.tà < 0"
        Me.NoQtaMinoreDiZero.UseVisualStyleBackColor = True
        '
        'NoQtaUgualeAZero
        '
        Me.NoQtaUgualeAZero.AutoSize = True
        Me.NoQtaUgualeAZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NoQtaUgualeAZero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoQtaUgualeAZero.Location = New System.Drawing.Point(5, 10)
        Me.NoQtaUgualeAZero.Name = "NoQtaUgualeAZero"
        Me.NoQtaUgualeAZero.Size = New System.Drawing.Size(87, 19)
        Me.NoQtaUgualeAZero.TabIndex = 0
        Me.NoQtaUgualeAZero.TabStop = False
        Me.NoQtaUgualeAZero.Text = "No Q.tà = 0"
        Me.NoQtaUgualeAZero.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(137, 158)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 15)
        Me.Label16.TabIndex = 165
        Me.Label16.Text = "€"
        '
        'PrezzoDa
        '
        Me.PrezzoDa.BackColor = System.Drawing.Color.White
        Me.PrezzoDa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoDa.Location = New System.Drawing.Point(5, 134)
        Me.PrezzoDa.Name = "PrezzoDa"
        Me.PrezzoDa.Size = New System.Drawing.Size(129, 21)
        Me.PrezzoDa.TabIndex = 160
        Me.PrezzoDa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrezzoA
        '
        Me.PrezzoA.BackColor = System.Drawing.Color.White
        Me.PrezzoA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoA.Location = New System.Drawing.Point(5, 156)
        Me.PrezzoA.Name = "PrezzoA"
        Me.PrezzoA.Size = New System.Drawing.Size(129, 21)
        Me.PrezzoA.TabIndex = 163
        Me.PrezzoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(137, 137)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 15)
        Me.Label18.TabIndex = 162
        Me.Label18.Text = "€"
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelPrezzoA)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo5)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo5)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelPrezzoDa)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.PrezzoDa)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Label16)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.PrezzoA)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Label18)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        Me.GroupBoxCampiRinominabili.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(4, 499)
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(160, 182)
        Me.GroupBoxCampiRinominabili.TabIndex = 1
        Me.GroupBoxCampiRinominabili.TabStop = False
        '
        'LabelPrezzoA
        '
        Me.LabelPrezzoA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPrezzoA.BackColor = System.Drawing.Color.White
        Me.LabelPrezzoA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPrezzoA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrezzoA.ForeColor = System.Drawing.Color.Silver
        Me.LabelPrezzoA.Location = New System.Drawing.Point(7, 157)
        Me.LabelPrezzoA.Name = "LabelPrezzoA"
        Me.LabelPrezzoA.Size = New System.Drawing.Size(125, 18)
        Me.LabelPrezzoA.TabIndex = 167
        Me.LabelPrezzoA.Text = "Prezzo a ..."
        Me.LabelPrezzoA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo5
        '
        Me.LabelCampo5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampo5.BackColor = System.Drawing.Color.White
        Me.LabelCampo5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo5.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo5.Location = New System.Drawing.Point(7, 111)
        Me.LabelCampo5.Name = "LabelCampo5"
        Me.LabelCampo5.Size = New System.Drawing.Size(128, 18)
        Me.LabelCampo5.TabIndex = 44
        Me.LabelCampo5.Text = "Gruppo Provv ..."
        Me.LabelCampo5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Campo5
        '
        Me.Campo5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo5.BackColor = System.Drawing.Color.White
        Me.Campo5.FormattingEnabled = True
        Me.Campo5.IntegralHeight = False
        Me.Campo5.Location = New System.Drawing.Point(5, 109)
        Me.Campo5.Name = "Campo5"
        Me.Campo5.Size = New System.Drawing.Size(150, 23)
        Me.Campo5.TabIndex = 43
        '
        'LabelPrezzoDa
        '
        Me.LabelPrezzoDa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPrezzoDa.BackColor = System.Drawing.Color.White
        Me.LabelPrezzoDa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPrezzoDa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrezzoDa.ForeColor = System.Drawing.Color.Silver
        Me.LabelPrezzoDa.Location = New System.Drawing.Point(7, 135)
        Me.LabelPrezzoDa.Name = "LabelPrezzoDa"
        Me.LabelPrezzoDa.Size = New System.Drawing.Size(125, 18)
        Me.LabelPrezzoDa.TabIndex = 166
        Me.LabelPrezzoDa.Text = "Prezzo da ..."
        Me.LabelPrezzoDa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo4
        '
        Me.LabelCampo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampo4.BackColor = System.Drawing.Color.White
        Me.LabelCampo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo4.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo4.Location = New System.Drawing.Point(7, 86)
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Size = New System.Drawing.Size(128, 18)
        Me.LabelCampo4.TabIndex = 42
        Me.LabelCampo4.Text = "Campo 4 ..."
        Me.LabelCampo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Campo4
        '
        Me.Campo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo4.BackColor = System.Drawing.Color.White
        Me.Campo4.FormattingEnabled = True
        Me.Campo4.IntegralHeight = False
        Me.Campo4.Location = New System.Drawing.Point(5, 85)
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Size = New System.Drawing.Size(150, 23)
        Me.Campo4.TabIndex = 3
        '
        'LabelCampo3
        '
        Me.LabelCampo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampo3.BackColor = System.Drawing.Color.White
        Me.LabelCampo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo3.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo3.Location = New System.Drawing.Point(7, 63)
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Size = New System.Drawing.Size(128, 18)
        Me.LabelCampo3.TabIndex = 40
        Me.LabelCampo3.Text = "Campo 3 ..."
        Me.LabelCampo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo2
        '
        Me.LabelCampo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampo2.BackColor = System.Drawing.Color.White
        Me.LabelCampo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo2.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo2.Location = New System.Drawing.Point(7, 39)
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Size = New System.Drawing.Size(128, 18)
        Me.LabelCampo2.TabIndex = 39
        Me.LabelCampo2.Text = "Campo 2 ..."
        Me.LabelCampo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo1
        '
        Me.LabelCampo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampo1.BackColor = System.Drawing.Color.White
        Me.LabelCampo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo1.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo1.Location = New System.Drawing.Point(7, 15)
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Size = New System.Drawing.Size(128, 18)
        Me.LabelCampo1.TabIndex = 38
        Me.LabelCampo1.Text = "Campo 1 ..."
        Me.LabelCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Campo3
        '
        Me.Campo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo3.BackColor = System.Drawing.Color.White
        Me.Campo3.FormattingEnabled = True
        Me.Campo3.IntegralHeight = False
        Me.Campo3.Location = New System.Drawing.Point(5, 61)
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Size = New System.Drawing.Size(150, 23)
        Me.Campo3.TabIndex = 2
        '
        'Campo2
        '
        Me.Campo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo2.BackColor = System.Drawing.Color.White
        Me.Campo2.FormattingEnabled = True
        Me.Campo2.IntegralHeight = False
        Me.Campo2.Location = New System.Drawing.Point(5, 37)
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Size = New System.Drawing.Size(150, 23)
        Me.Campo2.TabIndex = 1
        '
        'Campo1
        '
        Me.Campo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo1.BackColor = System.Drawing.Color.White
        Me.Campo1.FormattingEnabled = True
        Me.Campo1.IntegralHeight = False
        Me.Campo1.Location = New System.Drawing.Point(5, 13)
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Size = New System.Drawing.Size(150, 23)
        Me.Campo1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelCodiceAggiuntivo)
        Me.GroupBox3.Controls.Add(Me.LabelDescrizione)
        Me.GroupBox3.Controls.Add(Me.LabelCodice)
        Me.GroupBox3.Controls.Add(Me.CodiceAggiuntivo)
        Me.GroupBox3.Controls.Add(Me.CercaIniziali)
        Me.GroupBox3.Controls.Add(Me.Descrizione)
        Me.GroupBox3.Controls.Add(Me.Codice)
        Me.GroupBox3.Controls.Add(Me.CercaEsatta)
        Me.GroupBox3.Controls.Add(Me.CercaInQualunqueParte)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 362)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 139)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'LabelCodiceAggiuntivo
        '
        Me.LabelCodiceAggiuntivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodiceAggiuntivo.BackColor = System.Drawing.Color.White
        Me.LabelCodiceAggiuntivo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceAggiuntivo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceAggiuntivo.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodiceAggiuntivo.Location = New System.Drawing.Point(7, 36)
        Me.LabelCodiceAggiuntivo.Name = "LabelCodiceAggiuntivo"
        Me.LabelCodiceAggiuntivo.Size = New System.Drawing.Size(145, 18)
        Me.LabelCodiceAggiuntivo.TabIndex = 43
        Me.LabelCodiceAggiuntivo.Text = "Codice aggiuntivo ..."
        Me.LabelCodiceAggiuntivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDescrizione
        '
        Me.LabelDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDescrizione.BackColor = System.Drawing.Color.White
        Me.LabelDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDescrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrizione.ForeColor = System.Drawing.Color.Silver
        Me.LabelDescrizione.Location = New System.Drawing.Point(7, 58)
        Me.LabelDescrizione.Name = "LabelDescrizione"
        Me.LabelDescrizione.Size = New System.Drawing.Size(145, 18)
        Me.LabelDescrizione.TabIndex = 42
        Me.LabelDescrizione.Text = "Descrizione ..."
        Me.LabelDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodice
        '
        Me.LabelCodice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodice.BackColor = System.Drawing.Color.White
        Me.LabelCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodice.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodice.Location = New System.Drawing.Point(7, 14)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(145, 18)
        Me.LabelCodice.TabIndex = 41
        Me.LabelCodice.Text = "Codice ..."
        Me.LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CodiceAggiuntivo
        '
        Me.CodiceAggiuntivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceAggiuntivo.BackColor = System.Drawing.Color.White
        Me.CodiceAggiuntivo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceAggiuntivo.Location = New System.Drawing.Point(6, 35)
        Me.CodiceAggiuntivo.Name = "CodiceAggiuntivo"
        Me.CodiceAggiuntivo.Size = New System.Drawing.Size(148, 21)
        Me.CodiceAggiuntivo.TabIndex = 6
        '
        'CercaIniziali
        '
        Me.CercaIniziali.AutoSize = True
        Me.CercaIniziali.Checked = True
        Me.CercaIniziali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaIniziali.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaIniziali.ForeColor = System.Drawing.Color.Black
        Me.CercaIniziali.Location = New System.Drawing.Point(6, 81)
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Size = New System.Drawing.Size(80, 18)
        Me.CercaIniziali.TabIndex = 4
        Me.CercaIniziali.TabStop = True
        Me.CercaIniziali.Text = "... da iniziali"
        Me.CercaIniziali.UseVisualStyleBackColor = True
        '
        'Descrizione
        '
        Me.Descrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Descrizione.BackColor = System.Drawing.Color.White
        Me.Descrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descrizione.Location = New System.Drawing.Point(6, 57)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(148, 21)
        Me.Descrizione.TabIndex = 1
        '
        'Codice
        '
        Me.Codice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Codice.BackColor = System.Drawing.Color.White
        Me.Codice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.Location = New System.Drawing.Point(6, 13)
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(148, 21)
        Me.Codice.TabIndex = 0
        '
        'CercaEsatta
        '
        Me.CercaEsatta.AutoSize = True
        Me.CercaEsatta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaEsatta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaEsatta.ForeColor = System.Drawing.Color.Black
        Me.CercaEsatta.Location = New System.Drawing.Point(6, 99)
        Me.CercaEsatta.Name = "CercaEsatta"
        Me.CercaEsatta.Size = New System.Drawing.Size(146, 18)
        Me.CercaEsatta.TabIndex = 8
        Me.CercaEsatta.Text = "... corrispondenza esatta"
        Me.CercaEsatta.UseVisualStyleBackColor = True
        '
        'CercaInQualunqueParte
        '
        Me.CercaInQualunqueParte.AutoSize = True
        Me.CercaInQualunqueParte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaInQualunqueParte.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaInQualunqueParte.ForeColor = System.Drawing.Color.Black
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(6, 117)
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(126, 18)
        Me.CercaInQualunqueParte.TabIndex = 5
        Me.CercaInQualunqueParte.Text = "... in qualunque parte"
        Me.CercaInQualunqueParte.UseVisualStyleBackColor = True
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        Me.GroupBoxMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxMagazzino.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(4, 54)
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(160, 60)
        Me.GroupBoxMagazzino.TabIndex = 256
        Me.GroupBoxMagazzino.TabStop = False
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMagazzino.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.LabelMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMagazzino.ForeColor = System.Drawing.Color.White
        Me.LabelMagazzino.Location = New System.Drawing.Point(4, 11)
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Size = New System.Drawing.Size(152, 19)
        Me.LabelMagazzino.TabIndex = 149
        Me.LabelMagazzino.Text = "Magazzino"
        Me.LabelMagazzino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CodiceMagazzino
        '
        Me.CodiceMagazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceMagazzino.FormattingEnabled = True
        Me.CodiceMagazzino.Location = New System.Drawing.Point(23, 32)
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Size = New System.Drawing.Size(39, 23)
        Me.CodiceMagazzino.TabIndex = 1
        Me.CodiceMagazzino.Visible = False
        '
        'Magazzino
        '
        Me.Magazzino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Magazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Magazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Magazzino.Enabled = False
        Me.Magazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Magazzino.FormattingEnabled = True
        Me.Magazzino.ItemHeight = 15
        Me.Magazzino.Location = New System.Drawing.Point(4, 32)
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Size = New System.Drawing.Size(152, 23)
        Me.Magazzino.TabIndex = 0
        Me.Magazzino.TabStop = False
        '
        'CancellaTuttiGliArticoli
        '
        Me.CancellaTuttiGliArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttiGliArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaTuttiGliArticoli.Image = CType(resources.GetObject("CancellaTuttiGliArticoli.Image"), System.Drawing.Image)
        Me.CancellaTuttiGliArticoli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancellaTuttiGliArticoli.Location = New System.Drawing.Point(1304, 379)
        Me.CancellaTuttiGliArticoli.Name = "CancellaTuttiGliArticoli"
        Me.CancellaTuttiGliArticoli.Size = New System.Drawing.Size(92, 42)
        Me.CancellaTuttiGliArticoli.TabIndex = 17
        Me.CancellaTuttiGliArticoli.TabStop = False
        Me.CancellaTuttiGliArticoli.Text = "Cancella Tutti gli Articoli"
        Me.CancellaTuttiGliArticoli.UseVisualStyleBackColor = True
        Me.CancellaTuttiGliArticoli.Visible = False
        '
        'TimerStampa
        '
        Me.TimerStampa.Interval = 1000
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.EsportaToolStripMenuItem, Me.TipologieMenu, Me.UtilityToolStripMenuItem, Me.ToolStripMenuItem3, Me.NuovoArticolo, Me.Etichette})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 282
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Chiudi
        '
        Me.Chiudi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Chiudi.AutoSize = False
        Me.Chiudi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chiudi.ForeColor = System.Drawing.Color.Black
        Me.Chiudi.Image = CType(resources.GetObject("Chiudi.Image"), System.Drawing.Image)
        Me.Chiudi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Chiudi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(60, 50)
        Me.Chiudi.Text = "Chiudi"
        Me.Chiudi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Chiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.AutoSize = False
        Me.EsportaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InTXTToolStripMenuItem, Me.InXMLToolStripMenuItem, Me.InCSVcompletaToolStripMenuItem})
        Me.EsportaToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportaToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.EsportaToolStripMenuItem.Image = CType(resources.GetObject("EsportaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EsportaToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EsportaToolStripMenuItem.Name = "EsportaToolStripMenuItem"
        Me.EsportaToolStripMenuItem.Size = New System.Drawing.Size(94, 50)
        Me.EsportaToolStripMenuItem.Text = "Esporta"
        Me.EsportaToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EsportaToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'InTXTToolStripMenuItem
        '
        Me.InTXTToolStripMenuItem.Name = "InTXTToolStripMenuItem"
        Me.InTXTToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.InTXTToolStripMenuItem.Text = "... in TXT"
        '
        'InXMLToolStripMenuItem
        '
        Me.InXMLToolStripMenuItem.Name = "InXMLToolStripMenuItem"
        Me.InXMLToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.InXMLToolStripMenuItem.Text = "... in XML (completa)"
        '
        'InCSVcompletaToolStripMenuItem
        '
        Me.InCSVcompletaToolStripMenuItem.Name = "InCSVcompletaToolStripMenuItem"
        Me.InCSVcompletaToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.InCSVcompletaToolStripMenuItem.Text = "... in CSV (WooCommerce.com)"
        '
        'TipologieMenu
        '
        Me.TipologieMenu.AutoSize = False
        Me.TipologieMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalcolaValoreMagazzinoToolStripMenuItem, Me.ToolStripMenuItem2, Me.NascondiColonneOrdinatiToolStripMenuItem})
        Me.TipologieMenu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipologieMenu.ForeColor = System.Drawing.Color.Black
        Me.TipologieMenu.Image = CType(resources.GetObject("TipologieMenu.Image"), System.Drawing.Image)
        Me.TipologieMenu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TipologieMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TipologieMenu.Name = "TipologieMenu"
        Me.TipologieMenu.Size = New System.Drawing.Size(94, 50)
        Me.TipologieMenu.Text = "Opzioni"
        Me.TipologieMenu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TipologieMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CalcolaValoreMagazzinoToolStripMenuItem
        '
        Me.CalcolaValoreMagazzinoToolStripMenuItem.Image = CType(resources.GetObject("CalcolaValoreMagazzinoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CalcolaValoreMagazzinoToolStripMenuItem.Name = "CalcolaValoreMagazzinoToolStripMenuItem"
        Me.CalcolaValoreMagazzinoToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CalcolaValoreMagazzinoToolStripMenuItem.Text = "Calcola Valore Magazzino"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(225, 6)
        '
        'NascondiColonneOrdinatiToolStripMenuItem
        '
        Me.NascondiColonneOrdinatiToolStripMenuItem.Name = "NascondiColonneOrdinatiToolStripMenuItem"
        Me.NascondiColonneOrdinatiToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.NascondiColonneOrdinatiToolStripMenuItem.Text = "Nascondi colonne ""Ordinati"""
        '
        'UtilityToolStripMenuItem
        '
        Me.UtilityToolStripMenuItem.AutoSize = False
        Me.UtilityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificaListiniIvaToolStripMenuItem, Me.CancellaArticoliVisualizzatiToolStripMenuItem, Me.ModificaStatoArticoliVisualizzatiInToolStripMenuItem, Me.ToolStripMenuItem1, Me.ControllaCoerenzeScontiToolStripMenuItem})
        Me.UtilityToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtilityToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.UtilityToolStripMenuItem.Image = CType(resources.GetObject("UtilityToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UtilityToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.UtilityToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UtilityToolStripMenuItem.Name = "UtilityToolStripMenuItem"
        Me.UtilityToolStripMenuItem.Size = New System.Drawing.Size(80, 50)
        Me.UtilityToolStripMenuItem.Text = "Utility"
        Me.UtilityToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.UtilityToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ModificaListiniIvaToolStripMenuItem
        '
        Me.ModificaListiniIvaToolStripMenuItem.Name = "ModificaListiniIvaToolStripMenuItem"
        Me.ModificaListiniIvaToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ModificaListiniIvaToolStripMenuItem.Text = "Modifica Listini / Iva (articoli visualizzati)"
        '
        'CancellaArticoliVisualizzatiToolStripMenuItem
        '
        Me.CancellaArticoliVisualizzatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoloArticoliNonUtilizzatiToolStripMenuItem, Me.TuttiToolStripMenuItem})
        Me.CancellaArticoliVisualizzatiToolStripMenuItem.Image = CType(resources.GetObject("CancellaArticoliVisualizzatiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CancellaArticoliVisualizzatiToolStripMenuItem.Name = "CancellaArticoliVisualizzatiToolStripMenuItem"
        Me.CancellaArticoliVisualizzatiToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.CancellaArticoliVisualizzatiToolStripMenuItem.Text = "Cancella articoli (visualizzati)"
        '
        'SoloArticoliNonUtilizzatiToolStripMenuItem
        '
        Me.SoloArticoliNonUtilizzatiToolStripMenuItem.Name = "SoloArticoliNonUtilizzatiToolStripMenuItem"
        Me.SoloArticoliNonUtilizzatiToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SoloArticoliNonUtilizzatiToolStripMenuItem.Text = "Solo articoli non utilizzati"
        '
        'TuttiToolStripMenuItem
        '
        Me.TuttiToolStripMenuItem.Name = "TuttiToolStripMenuItem"
        Me.TuttiToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.TuttiToolStripMenuItem.Text = "Tutti"
        '
        'ModificaStatoArticoliVisualizzatiInToolStripMenuItem
        '
        Me.ModificaStatoArticoliVisualizzatiInToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatoToolStripMenuItem, Me.MovimentazioneGiacenzeToolStripMenuItem, Me.ScortaMinimaToolStripMenuItem, Me.ImpostaQuantitàDiRiordinoToolStripMenuItem, Me.InserisciInTuttiIMagazziniToolStripMenuItem})
        Me.ModificaStatoArticoliVisualizzatiInToolStripMenuItem.Name = "ModificaStatoArticoliVisualizzatiInToolStripMenuItem"
        Me.ModificaStatoArticoliVisualizzatiInToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ModificaStatoArticoliVisualizzatiInToolStripMenuItem.Text = "Modifica articoli visualizzati ..."
        '
        'StatoToolStripMenuItem
        '
        Me.StatoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttivoToolStripMenuItem, Me.NonAttivoToolStripMenuItem})
        Me.StatoToolStripMenuItem.Name = "StatoToolStripMenuItem"
        Me.StatoToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.StatoToolStripMenuItem.Text = "Stato"
        '
        'AttivoToolStripMenuItem
        '
        Me.AttivoToolStripMenuItem.Name = "AttivoToolStripMenuItem"
        Me.AttivoToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.AttivoToolStripMenuItem.Text = "Attivo"
        '
        'NonAttivoToolStripMenuItem
        '
        Me.NonAttivoToolStripMenuItem.Name = "NonAttivoToolStripMenuItem"
        Me.NonAttivoToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.NonAttivoToolStripMenuItem.Text = "Non Attivo"
        '
        'MovimentazioneGiacenzeToolStripMenuItem
        '
        Me.MovimentazioneGiacenzeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovimentaToolStripMenuItem, Me.NonMovimentareToolStripMenuItem})
        Me.MovimentazioneGiacenzeToolStripMenuItem.Name = "MovimentazioneGiacenzeToolStripMenuItem"
        Me.MovimentazioneGiacenzeToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.MovimentazioneGiacenzeToolStripMenuItem.Text = "Movimentazione giacenze"
        '
        'MovimentaToolStripMenuItem
        '
        Me.MovimentaToolStripMenuItem.Name = "MovimentaToolStripMenuItem"
        Me.MovimentaToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.MovimentaToolStripMenuItem.Text = "Movimenta"
        '
        'NonMovimentareToolStripMenuItem
        '
        Me.NonMovimentareToolStripMenuItem.Name = "NonMovimentareToolStripMenuItem"
        Me.NonMovimentareToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.NonMovimentareToolStripMenuItem.Text = "Non Movimentare"
        '
        'ScortaMinimaToolStripMenuItem
        '
        Me.ScortaMinimaToolStripMenuItem.Name = "ScortaMinimaToolStripMenuItem"
        Me.ScortaMinimaToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ScortaMinimaToolStripMenuItem.Text = "Imposta scorta minima"
        '
        'ImpostaQuantitàDiRiordinoToolStripMenuItem
        '
        Me.ImpostaQuantitàDiRiordinoToolStripMenuItem.Name = "ImpostaQuantitàDiRiordinoToolStripMenuItem"
        Me.ImpostaQuantitàDiRiordinoToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ImpostaQuantitàDiRiordinoToolStripMenuItem.Text = "Imposta quantità di riordino"
        '
        'InserisciInTuttiIMagazziniToolStripMenuItem
        '
        Me.InserisciInTuttiIMagazziniToolStripMenuItem.Name = "InserisciInTuttiIMagazziniToolStripMenuItem"
        Me.InserisciInTuttiIMagazziniToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.InserisciInTuttiIMagazziniToolStripMenuItem.Text = "Inserisci in tutti i Magazzini"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(284, 6)
        '
        'ControllaCoerenzeScontiToolStripMenuItem
        '
        Me.ControllaCoerenzeScontiToolStripMenuItem.Name = "ControllaCoerenzeScontiToolStripMenuItem"
        Me.ControllaCoerenzeScontiToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.ControllaCoerenzeScontiToolStripMenuItem.Text = "Controlla Coerenze Sconti"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.AutoSize = False
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaListinoPrezzi, Me.Stampa})
        Me.ToolStripMenuItem3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem3.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripMenuItem3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(80, 50)
        Me.ToolStripMenuItem3.Text = "Stampa"
        Me.ToolStripMenuItem3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripMenuItem3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StampaListinoPrezzi
        '
        Me.StampaListinoPrezzi.Name = "StampaListinoPrezzi"
        Me.StampaListinoPrezzi.Size = New System.Drawing.Size(150, 22)
        Me.StampaListinoPrezzi.Text = "Listino Prezzi"
        '
        'Stampa
        '
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(150, 22)
        Me.Stampa.Text = "Elenco Articoli"
        '
        'NuovoArticolo
        '
        Me.NuovoArticolo.AutoSize = False
        Me.NuovoArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuovoArticolo.ForeColor = System.Drawing.Color.Black
        Me.NuovoArticolo.Image = CType(resources.GetObject("NuovoArticolo.Image"), System.Drawing.Image)
        Me.NuovoArticolo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NuovoArticolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NuovoArticolo.Name = "NuovoArticolo"
        Me.NuovoArticolo.Size = New System.Drawing.Size(120, 50)
        Me.NuovoArticolo.Text = "Crea Nuovo Articolo"
        Me.NuovoArticolo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NuovoArticolo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Etichette
        '
        Me.Etichette.AutoSize = False
        Me.Etichette.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etichette.ForeColor = System.Drawing.Color.Black
        Me.Etichette.Image = CType(resources.GetObject("Etichette.Image"), System.Drawing.Image)
        Me.Etichette.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Etichette.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Etichette.Name = "Etichette"
        Me.Etichette.Size = New System.Drawing.Size(80, 50)
        Me.Etichette.Text = "Etichette"
        Me.Etichette.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Etichette.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(932, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(269, 43)
        Me.LabelMenuTitolo.TabIndex = 299
        Me.LabelMenuTitolo.Text = "» magazzino ..."
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 300
        '
        'F_Magazzino
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.LabelContatore)
        Me.Controls.Add(Me.CancellaTuttiGliArticoli)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBoxMagazzino)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBoxElencoArticoli)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxCampiRinominabili)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_Magazzino"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Magazzino"
        Me.GroupBoxElencoArticoli.ResumeLayout(False)
        Me.GroupBoxElencoArticoli.PerformLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBoxCampiRinominabili.ResumeLayout(False)
        Me.GroupBoxCampiRinominabili.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBoxMagazzino.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
