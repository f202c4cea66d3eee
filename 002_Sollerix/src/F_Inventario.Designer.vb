Partial Class F_Inventario
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Inventario))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelAnnotazioni = New System.Windows.Forms.Label()
        Me.Annotazioni = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TipoInventario = New System.Windows.Forms.TextBox()
        Me.CodiceInventario = New System.Windows.Forms.TextBox()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumeroInventario = New System.Windows.Forms.TextBox()
        Me.DataInventario = New System.Windows.Forms.TextBox()
        Me.DataRiferimentoInventario = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PulisciCampiSpese = New System.Windows.Forms.PictureBox()
        Me.ImpostaQtaAZero = New System.Windows.Forms.Button()
        Me.InserimentoVelocePrezzo = New System.Windows.Forms.Button()
        Me.InserimentoVeloceQta = New System.Windows.Forms.Button()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.IndiceSelezione = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.LabelNumeroArticoli = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ValoreArticoliMaggioriDiZero = New System.Windows.Forms.TextBox()
        Me.CalcolaValoreInventario = New System.Windows.Forms.Button()
        Me.Valore = New System.Windows.Forms.TextBox()
        Me.GroupBoxTipoCalcolo = New System.Windows.Forms.GroupBox()
        Me.PrezzoMedio = New System.Windows.Forms.RadioButton()
        Me.PrezzoDaListino = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Indietro = New System.Windows.Forms.ToolStripMenuItem()
        Me.Avanti = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoCompletoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloArticoliConQtà0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiallineaMagazzino = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiallineaPrezzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.ImmagineStampa0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineStampa1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella1 = New System.Windows.Forms.PictureBox()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ImmagineRiallineaMagazzino0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineRiallineaMagazzino1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineRiallineaPrezzi0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineRiallineaPrezzi1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelCodiceAggiuntivo = New System.Windows.Forms.Label()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.CodiceAggiuntivo = New System.Windows.Forms.TextBox()
        Me.CercaIniziali = New System.Windows.Forms.RadioButton()
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.CercaEsatta = New System.Windows.Forms.RadioButton()
        Me.CercaInQualunqueParte = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.InformazioneEsportazione = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DelimitatorePuntoeVirgola = New System.Windows.Forms.RadioButton()
        Me.DelimitatoreTab = New System.Windows.Forms.RadioButton()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBoxCampiRinominabili = New System.Windows.Forms.GroupBox()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PulisciCampiSpese, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBoxTipoCalcolo.SuspendLayout()
        Me.GroupBoxMagazzino.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineRiallineaMagazzino0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineRiallineaMagazzino1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineRiallineaPrezzi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineRiallineaPrezzi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCampiRinominabili.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.LabelAnnotazioni)
        Me.GroupBox1.Controls.Add(Me.Annotazioni)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 601)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1255, 40)
        Me.GroupBox1.TabIndex = 177
        Me.GroupBox1.TabStop = False
        '
        'LabelAnnotazioni
        '
        Me.LabelAnnotazioni.BackColor = System.Drawing.Color.White
        Me.LabelAnnotazioni.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelAnnotazioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnnotazioni.ForeColor = System.Drawing.Color.Silver
        Me.LabelAnnotazioni.Location = New System.Drawing.Point(8, 14)
        Me.LabelAnnotazioni.Name = "LabelAnnotazioni"
        Me.LabelAnnotazioni.Size = New System.Drawing.Size(1240, 18)
        Me.LabelAnnotazioni.TabIndex = 236
        Me.LabelAnnotazioni.Text = "Annotazioni Inventario ..."
        Me.LabelAnnotazioni.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Annotazioni
        '
        Me.Annotazioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Annotazioni.BackColor = System.Drawing.Color.White
        Me.Annotazioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annotazioni.Location = New System.Drawing.Point(6, 13)
        Me.Annotazioni.Name = "Annotazioni"
        Me.Annotazioni.Size = New System.Drawing.Size(1243, 21)
        Me.Annotazioni.TabIndex = 0
        Me.Annotazioni.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TipoInventario)
        Me.GroupBox5.Controls.Add(Me.CodiceInventario)
        Me.GroupBox5.Controls.Add(Me.Indice)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.NumeroInventario)
        Me.GroupBox5.Controls.Add(Me.DataInventario)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox5.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(160, 79)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'TipoInventario
        '
        Me.TipoInventario.BackColor = System.Drawing.SystemColors.Info
        Me.TipoInventario.Enabled = False
        Me.TipoInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoInventario.Location = New System.Drawing.Point(49, 30)
        Me.TipoInventario.Name = "TipoInventario"
        Me.TipoInventario.Size = New System.Drawing.Size(106, 21)
        Me.TipoInventario.TabIndex = 265
        Me.TipoInventario.Text = "Inventario"
        '
        'CodiceInventario
        '
        Me.CodiceInventario.BackColor = System.Drawing.SystemColors.Info
        Me.CodiceInventario.Enabled = False
        Me.CodiceInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceInventario.Location = New System.Drawing.Point(5, 30)
        Me.CodiceInventario.Name = "CodiceInventario"
        Me.CodiceInventario.Size = New System.Drawing.Size(43, 21)
        Me.CodiceInventario.TabIndex = 264
        Me.CodiceInventario.Text = "INV"
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.Color.Red
        Me.Indice.Location = New System.Drawing.Point(100, 11)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(22, 21)
        Me.Indice.TabIndex = 167
        Me.Indice.TabStop = False
        Me.Indice.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(3, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 16)
        Me.Label8.TabIndex = 263
        Me.Label8.Text = "Dati Generali"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumeroInventario
        '
        Me.NumeroInventario.BackColor = System.Drawing.SystemColors.Info
        Me.NumeroInventario.Enabled = False
        Me.NumeroInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroInventario.Location = New System.Drawing.Point(5, 53)
        Me.NumeroInventario.MaxLength = 6
        Me.NumeroInventario.Name = "NumeroInventario"
        Me.NumeroInventario.Size = New System.Drawing.Size(43, 21)
        Me.NumeroInventario.TabIndex = 2
        Me.NumeroInventario.TabStop = False
        Me.NumeroInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataInventario
        '
        Me.DataInventario.BackColor = System.Drawing.SystemColors.Info
        Me.DataInventario.Enabled = False
        Me.DataInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataInventario.Location = New System.Drawing.Point(49, 53)
        Me.DataInventario.Name = "DataInventario"
        Me.DataInventario.Size = New System.Drawing.Size(106, 21)
        Me.DataInventario.TabIndex = 4
        Me.DataInventario.TabStop = False
        Me.DataInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataRiferimentoInventario
        '
        Me.DataRiferimentoInventario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataRiferimentoInventario.BackColor = System.Drawing.Color.White
        Me.DataRiferimentoInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRiferimentoInventario.Location = New System.Drawing.Point(5, 29)
        Me.DataRiferimentoInventario.Name = "DataRiferimentoInventario"
        Me.DataRiferimentoInventario.Size = New System.Drawing.Size(150, 21)
        Me.DataRiferimentoInventario.TabIndex = 0
        Me.DataRiferimentoInventario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.PulisciCampiSpese)
        Me.GroupBox2.Controls.Add(Me.ImpostaQtaAZero)
        Me.GroupBox2.Controls.Add(Me.InserimentoVelocePrezzo)
        Me.GroupBox2.Controls.Add(Me.InserimentoVeloceQta)
        Me.GroupBox2.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox2.Controls.Add(Me.IndiceSelezione)
        Me.GroupBox2.Controls.Add(Me.Griglia)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(167, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1092, 549)
        Me.GroupBox2.TabIndex = 178
        Me.GroupBox2.TabStop = False
        '
        'PulisciCampiSpese
        '
        Me.PulisciCampiSpese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PulisciCampiSpese.Image = CType(resources.GetObject("PulisciCampiSpese.Image"), System.Drawing.Image)
        Me.PulisciCampiSpese.Location = New System.Drawing.Point(78, 107)
        Me.PulisciCampiSpese.Name = "PulisciCampiSpese"
        Me.PulisciCampiSpese.Size = New System.Drawing.Size(20, 20)
        Me.PulisciCampiSpese.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PulisciCampiSpese.TabIndex = 187
        Me.PulisciCampiSpese.TabStop = False
        Me.PulisciCampiSpese.Visible = False
        '
        'ImpostaQtaAZero
        '
        Me.ImpostaQtaAZero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImpostaQtaAZero.BackColor = System.Drawing.SystemColors.Control
        Me.ImpostaQtaAZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImpostaQtaAZero.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ImpostaQtaAZero.Location = New System.Drawing.Point(911, 14)
        Me.ImpostaQtaAZero.Name = "ImpostaQtaAZero"
        Me.ImpostaQtaAZero.Size = New System.Drawing.Size(31, 21)
        Me.ImpostaQtaAZero.TabIndex = 182
        Me.ImpostaQtaAZero.TabStop = False
        Me.ImpostaQtaAZero.Text = "=0"
        Me.ImpostaQtaAZero.UseVisualStyleBackColor = True
        '
        'InserimentoVelocePrezzo
        '
        Me.InserimentoVelocePrezzo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserimentoVelocePrezzo.BackColor = System.Drawing.SystemColors.Control
        Me.InserimentoVelocePrezzo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserimentoVelocePrezzo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserimentoVelocePrezzo.Location = New System.Drawing.Point(566, 14)
        Me.InserimentoVelocePrezzo.Name = "InserimentoVelocePrezzo"
        Me.InserimentoVelocePrezzo.Size = New System.Drawing.Size(111, 21)
        Me.InserimentoVelocePrezzo.TabIndex = 181
        Me.InserimentoVelocePrezzo.TabStop = False
        Me.InserimentoVelocePrezzo.Text = "Modifica Prezzi"
        Me.InserimentoVelocePrezzo.UseVisualStyleBackColor = True
        '
        'InserimentoVeloceQta
        '
        Me.InserimentoVeloceQta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserimentoVeloceQta.BackColor = System.Drawing.SystemColors.Control
        Me.InserimentoVeloceQta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserimentoVeloceQta.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.InserimentoVeloceQta.Location = New System.Drawing.Point(941, 14)
        Me.InserimentoVeloceQta.Name = "InserimentoVeloceQta"
        Me.InserimentoVeloceQta.Size = New System.Drawing.Size(96, 21)
        Me.InserimentoVeloceQta.TabIndex = 180
        Me.InserimentoVeloceQta.TabStop = False
        Me.InserimentoVeloceQta.Text = "Modifica Q.tà"
        Me.InserimentoVeloceQta.UseVisualStyleBackColor = True
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(109, 135)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 27)
        Me.PulsantePerImmagine.TabIndex = 147
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'IndiceSelezione
        '
        Me.IndiceSelezione.BackColor = System.Drawing.Color.White
        Me.IndiceSelezione.Location = New System.Drawing.Point(26, 135)
        Me.IndiceSelezione.Name = "IndiceSelezione"
        Me.IndiceSelezione.Size = New System.Drawing.Size(39, 21)
        Me.IndiceSelezione.TabIndex = 146
        Me.IndiceSelezione.Visible = False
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
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(5, 12)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(1082, 532)
        Me.Griglia.TabIndex = 145
        Me.Griglia.TabStop = False
        '
        'LabelNumeroArticoli
        '
        Me.LabelNumeroArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNumeroArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumeroArticoli.ForeColor = System.Drawing.Color.DimGray
        Me.LabelNumeroArticoli.Location = New System.Drawing.Point(4, 10)
        Me.LabelNumeroArticoli.Name = "LabelNumeroArticoli"
        Me.LabelNumeroArticoli.Size = New System.Drawing.Size(150, 16)
        Me.LabelNumeroArticoli.TabIndex = 179
        Me.LabelNumeroArticoli.Text = "Numero articoli"
        Me.LabelNumeroArticoli.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 13)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1109, 20)
        Me.ProgressBar1.TabIndex = 150
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.ProgressBar1)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 641)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1122, 39)
        Me.GroupBox3.TabIndex = 180
        Me.GroupBox3.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 14)
        Me.Label7.TabIndex = 151
        Me.Label7.Text = "Inserimento ..."
        Me.Label7.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.ValoreArticoliMaggioriDiZero)
        Me.GroupBox4.Controls.Add(Me.CalcolaValoreInventario)
        Me.GroupBox4.Controls.Add(Me.Valore)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(1129, 640)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(130, 39)
        Me.GroupBox4.TabIndex = 181
        Me.GroupBox4.TabStop = False
        '
        'ValoreArticoliMaggioriDiZero
        '
        Me.ValoreArticoliMaggioriDiZero.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValoreArticoliMaggioriDiZero.BackColor = System.Drawing.Color.White
        Me.ValoreArticoliMaggioriDiZero.Location = New System.Drawing.Point(76, 9)
        Me.ValoreArticoliMaggioriDiZero.Name = "ValoreArticoliMaggioriDiZero"
        Me.ValoreArticoliMaggioriDiZero.ReadOnly = True
        Me.ValoreArticoliMaggioriDiZero.Size = New System.Drawing.Size(48, 21)
        Me.ValoreArticoliMaggioriDiZero.TabIndex = 5
        Me.ValoreArticoliMaggioriDiZero.TabStop = False
        Me.ValoreArticoliMaggioriDiZero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ValoreArticoliMaggioriDiZero.Visible = False
        '
        'CalcolaValoreInventario
        '
        Me.CalcolaValoreInventario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcolaValoreInventario.Enabled = False
        Me.CalcolaValoreInventario.Image = CType(resources.GetObject("CalcolaValoreInventario.Image"), System.Drawing.Image)
        Me.CalcolaValoreInventario.Location = New System.Drawing.Point(24, 13)
        Me.CalcolaValoreInventario.Name = "CalcolaValoreInventario"
        Me.CalcolaValoreInventario.Size = New System.Drawing.Size(26, 21)
        Me.CalcolaValoreInventario.TabIndex = 4
        Me.CalcolaValoreInventario.UseVisualStyleBackColor = True
        Me.CalcolaValoreInventario.Visible = False
        '
        'Valore
        '
        Me.Valore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Valore.BackColor = System.Drawing.Color.White
        Me.Valore.Location = New System.Drawing.Point(6, 13)
        Me.Valore.Name = "Valore"
        Me.Valore.ReadOnly = True
        Me.Valore.Size = New System.Drawing.Size(118, 21)
        Me.Valore.TabIndex = 0
        Me.Valore.TabStop = False
        Me.Valore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBoxTipoCalcolo
        '
        Me.GroupBoxTipoCalcolo.Controls.Add(Me.PrezzoMedio)
        Me.GroupBoxTipoCalcolo.Controls.Add(Me.PrezzoDaListino)
        Me.GroupBoxTipoCalcolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTipoCalcolo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBoxTipoCalcolo.Location = New System.Drawing.Point(4, 183)
        Me.GroupBoxTipoCalcolo.Name = "GroupBoxTipoCalcolo"
        Me.GroupBoxTipoCalcolo.Size = New System.Drawing.Size(160, 70)
        Me.GroupBoxTipoCalcolo.TabIndex = 260
        Me.GroupBoxTipoCalcolo.TabStop = False
        '
        'PrezzoMedio
        '
        Me.PrezzoMedio.AutoSize = True
        Me.PrezzoMedio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrezzoMedio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoMedio.ForeColor = System.Drawing.Color.Black
        Me.PrezzoMedio.Location = New System.Drawing.Point(5, 46)
        Me.PrezzoMedio.Name = "PrezzoMedio"
        Me.PrezzoMedio.Size = New System.Drawing.Size(58, 19)
        Me.PrezzoMedio.TabIndex = 188
        Me.PrezzoMedio.Text = "Medio"
        Me.PrezzoMedio.UseVisualStyleBackColor = True
        '
        'PrezzoDaListino
        '
        Me.PrezzoDaListino.AutoSize = True
        Me.PrezzoDaListino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrezzoDaListino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoDaListino.ForeColor = System.Drawing.Color.Black
        Me.PrezzoDaListino.Location = New System.Drawing.Point(5, 28)
        Me.PrezzoDaListino.Name = "PrezzoDaListino"
        Me.PrezzoDaListino.Size = New System.Drawing.Size(81, 19)
        Me.PrezzoDaListino.TabIndex = 187
        Me.PrezzoDaListino.Text = "Da Listino"
        Me.PrezzoDaListino.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(7, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 16)
        Me.Label1.TabIndex = 264
        Me.Label1.Text = "Calcolo Prezzo ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxMagazzino.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        Me.GroupBoxMagazzino.Font = New System.Drawing.Font("Arial", 3.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxMagazzino.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(4, 516)
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(160, 55)
        Me.GroupBoxMagazzino.TabIndex = 261
        Me.GroupBoxMagazzino.TabStop = False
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
        Me.Magazzino.Location = New System.Drawing.Point(4, 28)
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Size = New System.Drawing.Size(152, 23)
        Me.Magazzino.TabIndex = 0
        Me.Magazzino.TabStop = False
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMagazzino.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.LabelMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMagazzino.ForeColor = System.Drawing.Color.White
        Me.LabelMagazzino.Location = New System.Drawing.Point(4, 7)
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
        Me.CodiceMagazzino.Location = New System.Drawing.Point(111, 28)
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Size = New System.Drawing.Size(39, 23)
        Me.CodiceMagazzino.TabIndex = 1
        Me.CodiceMagazzino.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.LabelNumeroArticoli)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox6.Location = New System.Drawing.Point(4, 569)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(160, 33)
        Me.GroupBox6.TabIndex = 262
        Me.GroupBox6.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Indietro, Me.Avanti, Me.SalvaInventario, Me.CancellaInventario, Me.NuovoInventario, Me.StampaInventario, Me.RiallineaMagazzino, Me.RiallineaPrezzi, Me.EsportaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip1.TabIndex = 279
        Me.MenuStrip1.Text = "MenuStrip2"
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
        'Indietro
        '
        Me.Indietro.AutoSize = False
        Me.Indietro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Indietro.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indietro.ForeColor = System.Drawing.Color.Gray
        Me.Indietro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Indietro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Indietro.Name = "Indietro"
        Me.Indietro.Size = New System.Drawing.Size(30, 50)
        Me.Indietro.Text = "«"
        Me.Indietro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Avanti
        '
        Me.Avanti.AutoSize = False
        Me.Avanti.AutoToolTip = True
        Me.Avanti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Avanti.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Avanti.ForeColor = System.Drawing.Color.Gray
        Me.Avanti.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Avanti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Avanti.Name = "Avanti"
        Me.Avanti.Size = New System.Drawing.Size(30, 50)
        Me.Avanti.Text = "»"
        Me.Avanti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Avanti.ToolTipText = "Avanti"
        '
        'SalvaInventario
        '
        Me.SalvaInventario.AutoSize = False
        Me.SalvaInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalvaInventario.ForeColor = System.Drawing.Color.Black
        Me.SalvaInventario.Image = CType(resources.GetObject("SalvaInventario.Image"), System.Drawing.Image)
        Me.SalvaInventario.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SalvaInventario.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SalvaInventario.Name = "SalvaInventario"
        Me.SalvaInventario.Size = New System.Drawing.Size(80, 50)
        Me.SalvaInventario.Text = "Crea"
        Me.SalvaInventario.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SalvaInventario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CancellaInventario
        '
        Me.CancellaInventario.AutoSize = False
        Me.CancellaInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaInventario.ForeColor = System.Drawing.Color.Black
        Me.CancellaInventario.Image = CType(resources.GetObject("CancellaInventario.Image"), System.Drawing.Image)
        Me.CancellaInventario.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancellaInventario.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CancellaInventario.Name = "CancellaInventario"
        Me.CancellaInventario.Size = New System.Drawing.Size(80, 50)
        Me.CancellaInventario.Text = "Cancella"
        Me.CancellaInventario.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancellaInventario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NuovoInventario
        '
        Me.NuovoInventario.AutoSize = False
        Me.NuovoInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuovoInventario.ForeColor = System.Drawing.Color.Black
        Me.NuovoInventario.Image = CType(resources.GetObject("NuovoInventario.Image"), System.Drawing.Image)
        Me.NuovoInventario.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NuovoInventario.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NuovoInventario.Name = "NuovoInventario"
        Me.NuovoInventario.Size = New System.Drawing.Size(80, 50)
        Me.NuovoInventario.Text = "Nuovo"
        Me.NuovoInventario.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NuovoInventario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StampaInventario
        '
        Me.StampaInventario.AutoSize = False
        Me.StampaInventario.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ElencoCompletoToolStripMenuItem, Me.SoloArticoliConQtà0ToolStripMenuItem})
        Me.StampaInventario.Enabled = False
        Me.StampaInventario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaInventario.ForeColor = System.Drawing.Color.Black
        Me.StampaInventario.Image = CType(resources.GetObject("StampaInventario.Image"), System.Drawing.Image)
        Me.StampaInventario.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.StampaInventario.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.StampaInventario.Name = "StampaInventario"
        Me.StampaInventario.Size = New System.Drawing.Size(80, 50)
        Me.StampaInventario.Text = "Stampa"
        Me.StampaInventario.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.StampaInventario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ElencoCompletoToolStripMenuItem
        '
        Me.ElencoCompletoToolStripMenuItem.Name = "ElencoCompletoToolStripMenuItem"
        Me.ElencoCompletoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ElencoCompletoToolStripMenuItem.Text = "Elenco Completo"
        '
        'SoloArticoliConQtà0ToolStripMenuItem
        '
        Me.SoloArticoliConQtà0ToolStripMenuItem.Name = "SoloArticoliConQtà0ToolStripMenuItem"
        Me.SoloArticoliConQtà0ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SoloArticoliConQtà0ToolStripMenuItem.Text = "Solo Articoli con Q.tà > 0"
        '
        'RiallineaMagazzino
        '
        Me.RiallineaMagazzino.AutoSize = False
        Me.RiallineaMagazzino.Enabled = False
        Me.RiallineaMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RiallineaMagazzino.ForeColor = System.Drawing.Color.Black
        Me.RiallineaMagazzino.Image = CType(resources.GetObject("RiallineaMagazzino.Image"), System.Drawing.Image)
        Me.RiallineaMagazzino.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RiallineaMagazzino.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RiallineaMagazzino.Name = "RiallineaMagazzino"
        Me.RiallineaMagazzino.Size = New System.Drawing.Size(110, 50)
        Me.RiallineaMagazzino.Text = "Riallinea Q.tà..."
        Me.RiallineaMagazzino.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RiallineaMagazzino.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RiallineaPrezzi
        '
        Me.RiallineaPrezzi.AutoSize = False
        Me.RiallineaPrezzi.Enabled = False
        Me.RiallineaPrezzi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RiallineaPrezzi.ForeColor = System.Drawing.Color.Black
        Me.RiallineaPrezzi.Image = CType(resources.GetObject("RiallineaPrezzi.Image"), System.Drawing.Image)
        Me.RiallineaPrezzi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RiallineaPrezzi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RiallineaPrezzi.Name = "RiallineaPrezzi"
        Me.RiallineaPrezzi.Size = New System.Drawing.Size(110, 50)
        Me.RiallineaPrezzi.Text = "Riallinea Prezzi..."
        Me.RiallineaPrezzi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RiallineaPrezzi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.AutoSize = False
        Me.EsportaToolStripMenuItem.Enabled = False
        Me.EsportaToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportaToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.EsportaToolStripMenuItem.Image = CType(resources.GetObject("EsportaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EsportaToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EsportaToolStripMenuItem.Name = "EsportaToolStripMenuItem"
        Me.EsportaToolStripMenuItem.Size = New System.Drawing.Size(80, 50)
        Me.EsportaToolStripMenuItem.Text = "Esporta"
        Me.EsportaToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EsportaToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 280
        '
        'ImmagineStampa0
        '
        Me.ImmagineStampa0.Image = CType(resources.GetObject("ImmagineStampa0.Image"), System.Drawing.Image)
        Me.ImmagineStampa0.Location = New System.Drawing.Point(985, 12)
        Me.ImmagineStampa0.Name = "ImmagineStampa0"
        Me.ImmagineStampa0.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa0.TabIndex = 301
        Me.ImmagineStampa0.TabStop = False
        Me.ImmagineStampa0.Visible = False
        '
        'ImmagineStampa1
        '
        Me.ImmagineStampa1.Image = CType(resources.GetObject("ImmagineStampa1.Image"), System.Drawing.Image)
        Me.ImmagineStampa1.Location = New System.Drawing.Point(941, 12)
        Me.ImmagineStampa1.Name = "ImmagineStampa1"
        Me.ImmagineStampa1.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa1.TabIndex = 300
        Me.ImmagineStampa1.TabStop = False
        Me.ImmagineStampa1.Visible = False
        '
        'ImmagineCancella0
        '
        Me.ImmagineCancella0.Image = CType(resources.GetObject("ImmagineCancella0.Image"), System.Drawing.Image)
        Me.ImmagineCancella0.Location = New System.Drawing.Point(906, 11)
        Me.ImmagineCancella0.Name = "ImmagineCancella0"
        Me.ImmagineCancella0.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella0.TabIndex = 299
        Me.ImmagineCancella0.TabStop = False
        Me.ImmagineCancella0.Visible = False
        '
        'ImmagineCancella1
        '
        Me.ImmagineCancella1.Image = CType(resources.GetObject("ImmagineCancella1.Image"), System.Drawing.Image)
        Me.ImmagineCancella1.Location = New System.Drawing.Point(871, 11)
        Me.ImmagineCancella1.Name = "ImmagineCancella1"
        Me.ImmagineCancella1.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella1.TabIndex = 298
        Me.ImmagineCancella1.TabStop = False
        Me.ImmagineCancella1.Visible = False
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(948, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(252, 43)
        Me.LabelMenuTitolo.TabIndex = 302
        Me.LabelMenuTitolo.Text = "» inventario ..."
        '
        'ImmagineRiallineaMagazzino0
        '
        Me.ImmagineRiallineaMagazzino0.Image = CType(resources.GetObject("ImmagineRiallineaMagazzino0.Image"), System.Drawing.Image)
        Me.ImmagineRiallineaMagazzino0.Location = New System.Drawing.Point(833, 12)
        Me.ImmagineRiallineaMagazzino0.Name = "ImmagineRiallineaMagazzino0"
        Me.ImmagineRiallineaMagazzino0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineRiallineaMagazzino0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineRiallineaMagazzino0.TabIndex = 306
        Me.ImmagineRiallineaMagazzino0.TabStop = False
        Me.ImmagineRiallineaMagazzino0.Visible = False
        '
        'ImmagineRiallineaMagazzino1
        '
        Me.ImmagineRiallineaMagazzino1.Image = CType(resources.GetObject("ImmagineRiallineaMagazzino1.Image"), System.Drawing.Image)
        Me.ImmagineRiallineaMagazzino1.Location = New System.Drawing.Point(794, 12)
        Me.ImmagineRiallineaMagazzino1.Name = "ImmagineRiallineaMagazzino1"
        Me.ImmagineRiallineaMagazzino1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineRiallineaMagazzino1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineRiallineaMagazzino1.TabIndex = 305
        Me.ImmagineRiallineaMagazzino1.TabStop = False
        Me.ImmagineRiallineaMagazzino1.Visible = False
        '
        'ImmagineRiallineaPrezzi0
        '
        Me.ImmagineRiallineaPrezzi0.Image = CType(resources.GetObject("ImmagineRiallineaPrezzi0.Image"), System.Drawing.Image)
        Me.ImmagineRiallineaPrezzi0.Location = New System.Drawing.Point(754, 11)
        Me.ImmagineRiallineaPrezzi0.Name = "ImmagineRiallineaPrezzi0"
        Me.ImmagineRiallineaPrezzi0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineRiallineaPrezzi0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineRiallineaPrezzi0.TabIndex = 304
        Me.ImmagineRiallineaPrezzi0.TabStop = False
        Me.ImmagineRiallineaPrezzi0.Visible = False
        '
        'ImmagineRiallineaPrezzi1
        '
        Me.ImmagineRiallineaPrezzi1.Image = CType(resources.GetObject("ImmagineRiallineaPrezzi1.Image"), System.Drawing.Image)
        Me.ImmagineRiallineaPrezzi1.Location = New System.Drawing.Point(714, 11)
        Me.ImmagineRiallineaPrezzi1.Name = "ImmagineRiallineaPrezzi1"
        Me.ImmagineRiallineaPrezzi1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineRiallineaPrezzi1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineRiallineaPrezzi1.TabIndex = 303
        Me.ImmagineRiallineaPrezzi1.TabStop = False
        Me.ImmagineRiallineaPrezzi1.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.TextBox2)
        Me.GroupBox7.Controls.Add(Me.TextBox3)
        Me.GroupBox7.Controls.Add(Me.DataRiferimentoInventario)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox7.Location = New System.Drawing.Point(4, 131)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(160, 56)
        Me.GroupBox7.TabIndex = 307
        Me.GroupBox7.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 16)
        Me.Label4.TabIndex = 263
        Me.Label4.Text = "Data Riferimento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(-562, 54)
        Me.TextBox2.MaxLength = 6
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(43, 21)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.TabStop = False
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(-518, 54)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(92, 21)
        Me.TextBox3.TabIndex = 4
        Me.TextBox3.TabStop = False
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.LabelCodiceAggiuntivo)
        Me.GroupBox8.Controls.Add(Me.LabelDescrizione)
        Me.GroupBox8.Controls.Add(Me.LabelCodice)
        Me.GroupBox8.Controls.Add(Me.CodiceAggiuntivo)
        Me.GroupBox8.Controls.Add(Me.CercaIniziali)
        Me.GroupBox8.Controls.Add(Me.Descrizione)
        Me.GroupBox8.Controls.Add(Me.Codice)
        Me.GroupBox8.Controls.Add(Me.CercaEsatta)
        Me.GroupBox8.Controls.Add(Me.CercaInQualunqueParte)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(4, 249)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(160, 154)
        Me.GroupBox8.TabIndex = 308
        Me.GroupBox8.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(3, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 16)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "Filtri di ricerca"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCodiceAggiuntivo
        '
        Me.LabelCodiceAggiuntivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodiceAggiuntivo.BackColor = System.Drawing.Color.White
        Me.LabelCodiceAggiuntivo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceAggiuntivo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceAggiuntivo.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodiceAggiuntivo.Location = New System.Drawing.Point(7, 53)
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
        Me.LabelDescrizione.Location = New System.Drawing.Point(7, 75)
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
        Me.LabelCodice.Location = New System.Drawing.Point(7, 31)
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
        Me.CodiceAggiuntivo.Location = New System.Drawing.Point(6, 52)
        Me.CodiceAggiuntivo.Name = "CodiceAggiuntivo"
        Me.CodiceAggiuntivo.Size = New System.Drawing.Size(148, 21)
        Me.CodiceAggiuntivo.TabIndex = 6
        Me.CodiceAggiuntivo.TabStop = False
        '
        'CercaIniziali
        '
        Me.CercaIniziali.AutoSize = True
        Me.CercaIniziali.Checked = True
        Me.CercaIniziali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaIniziali.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaIniziali.ForeColor = System.Drawing.Color.Black
        Me.CercaIniziali.Location = New System.Drawing.Point(6, 97)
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
        Me.Descrizione.Location = New System.Drawing.Point(6, 74)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(148, 21)
        Me.Descrizione.TabIndex = 1
        Me.Descrizione.TabStop = False
        '
        'Codice
        '
        Me.Codice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Codice.BackColor = System.Drawing.Color.White
        Me.Codice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.Location = New System.Drawing.Point(6, 30)
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(148, 21)
        Me.Codice.TabIndex = 0
        Me.Codice.TabStop = False
        '
        'CercaEsatta
        '
        Me.CercaEsatta.AutoSize = True
        Me.CercaEsatta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaEsatta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaEsatta.ForeColor = System.Drawing.Color.Black
        Me.CercaEsatta.Location = New System.Drawing.Point(6, 114)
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
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(6, 131)
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(126, 18)
        Me.CercaInQualunqueParte.TabIndex = 5
        Me.CercaInQualunqueParte.Text = "... in qualunque parte"
        Me.CercaInQualunqueParte.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.InformazioneEsportazione)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.DelimitatorePuntoeVirgola)
        Me.GroupBox9.Controls.Add(Me.DelimitatoreTab)
        Me.GroupBox9.Controls.Add(Me.Esporta)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox9.Location = New System.Drawing.Point(1, 700)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(389, 47)
        Me.GroupBox9.TabIndex = 309
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Visible = False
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
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        Me.GroupBoxCampiRinominabili.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(4, 400)
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(160, 114)
        Me.GroupBoxCampiRinominabili.TabIndex = 310
        Me.GroupBoxCampiRinominabili.TabStop = False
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
        'F_Inventario
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ImmagineRiallineaMagazzino0)
        Me.Controls.Add(Me.ImmagineRiallineaMagazzino1)
        Me.Controls.Add(Me.ImmagineRiallineaPrezzi0)
        Me.Controls.Add(Me.ImmagineRiallineaPrezzi1)
        Me.Controls.Add(Me.ImmagineStampa0)
        Me.Controls.Add(Me.ImmagineStampa1)
        Me.Controls.Add(Me.ImmagineCancella0)
        Me.Controls.Add(Me.ImmagineCancella1)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.GroupBoxMagazzino)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBoxTipoCalcolo)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxCampiRinominabili)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_Inventario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inventario"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PulisciCampiSpese, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBoxTipoCalcolo.ResumeLayout(False)
        Me.GroupBoxTipoCalcolo.PerformLayout()
        Me.GroupBoxMagazzino.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineRiallineaMagazzino0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineRiallineaMagazzino1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineRiallineaPrezzi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineRiallineaPrezzi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCampiRinominabili.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
