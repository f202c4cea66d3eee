Partial Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaAutomezzo))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tipologia = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Note = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Indice = New System.Windows.Forms.ComboBox()
        Me.Descrizione = New System.Windows.Forms.ComboBox()
        Me.NumeroTelaio = New System.Windows.Forms.TextBox()
        Me.Targa = New System.Windows.Forms.TextBox()
        Me.DataImmatricolazione = New System.Windows.Forms.TextBox()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.GroupBoxManutenzioni = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelKmOre = New System.Windows.Forms.Label()
        Me.Litri = New System.Windows.Forms.TextBox()
        Me.ImmagineAllegatoBianca = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegato = New System.Windows.Forms.PictureBox()
        Me.PulsanteAllegati = New System.Windows.Forms.Button()
        Me.IndiceManutenzione = New System.Windows.Forms.TextBox()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.ResetCampi = New System.Windows.Forms.Button()
        Me.Inserisci = New System.Windows.Forms.Button()
        Me.Km = New System.Windows.Forms.TextBox()
        Me.Imponibile = New System.Windows.Forms.TextBox()
        Me.DocumentoDiRiferimento = New System.Windows.Forms.TextBox()
        Me.Autofficina = New System.Windows.Forms.TextBox()
        Me.DescrizioneManutenzione = New System.Windows.Forms.TextBox()
        Me.Data = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TipoManutenzione = New System.Windows.Forms.ComboBox()
        Me.ImportoBollo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Attivo = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ResetCampiAssicurazione = New System.Windows.Forms.Button()
        Me.IndiceAssicurazione = New System.Windows.Forms.TextBox()
        Me.DataAssicurazione = New System.Windows.Forms.TextBox()
        Me.InserisciAssicurazione = New System.Windows.Forms.Button()
        Me.ImportoAssicurazione = New System.Windows.Forms.TextBox()
        Me.TipologiaAssicurazione = New System.Windows.Forms.TextBox()
        Me.NumeroPolizzaAssicurazione = New System.Windows.Forms.TextBox()
        Me.CompagniaAssicurazione = New System.Windows.Forms.TextBox()
        Me.GrigliaAssicurazione = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ResetCampiBollo = New System.Windows.Forms.Button()
        Me.IndiceBollo = New System.Windows.Forms.TextBox()
        Me.NumeroIdentificativoBollo = New System.Windows.Forms.TextBox()
        Me.DataBollo = New System.Windows.Forms.TextBox()
        Me.InserisciBollo = New System.Windows.Forms.Button()
        Me.GrigliaBollo = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GrigliaRiepilogo = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CopriScadenzaRevisione = New System.Windows.Forms.Panel()
        Me.AbilitaScadenzaRevisione = New System.Windows.Forms.CheckBox()
        Me.ScadenzaRevisione = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.CopriScadenzaBollo = New System.Windows.Forms.Panel()
        Me.AbilitaScadenzaBollo = New System.Windows.Forms.CheckBox()
        Me.ScadenzaBollo = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CopriScadenzaAssicurazione = New System.Windows.Forms.Panel()
        Me.AbilitaScadenzaAssicurazione = New System.Windows.Forms.CheckBox()
        Me.ScadenzaAssicurazione = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TimerTabBollo = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.InfoAnnoDiRiferimento = New System.Windows.Forms.PictureBox()
        Me.PulisciAnnoDiRiferimento = New System.Windows.Forms.Button()
        Me.FiltraPerAnnoDiRiferimento = New System.Windows.Forms.Button()
        Me.AnnoDiRiferimento = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Allegati = New System.Windows.Forms.ToolStripMenuItem()
        Me.Salva = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cancella = New System.Windows.Forms.ToolStripMenuItem()
        Me.Nuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmagineAllegati0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegati1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineStampa0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineStampa1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegati = New System.Windows.Forms.PictureBox()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxManutenzioni.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegatoBianca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.GrigliaAssicurazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.GrigliaBollo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GrigliaRiepilogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.InfoAnnoDiRiferimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        CType(Me.ImmagineAllegati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Tipologia)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Note)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Indice)
        Me.GroupBox1.Controls.Add(Me.Descrizione)
        Me.GroupBox1.Controls.Add(Me.NumeroTelaio)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox1.Location = New System.Drawing.Point(4, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(471, 192)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(18, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Tipologia:"
        '
        'Tipologia
        '
        Me.Tipologia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tipologia.FormattingEnabled = True
        Me.Tipologia.IntegralHeight = False
        Me.Tipologia.Location = New System.Drawing.Point(81, 55)
        Me.Tipologia.MaxLength = 255
        Me.Tipologia.Name = "Tipologia"
        Me.Tipologia.Size = New System.Drawing.Size(383, 23)
        Me.Tipologia.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(43, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 15)
        Me.Label19.TabIndex = 151
        Me.Label19.Text = "Note:"
        '
        'Note
        '
        Me.Note.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note.Location = New System.Drawing.Point(81, 101)
        Me.Note.MaxLength = 0
        Me.Note.Multiline = True
        Me.Note.Name = "Note"
        Me.Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Note.Size = New System.Drawing.Size(383, 86)
        Me.Note.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(19, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "N° Telaio:"
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(3, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(465, 17)
        Me.Label18.TabIndex = 149
        Me.Label18.Text = "Dati Anagrafici Automezzo"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Descrizione:"
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.Color.Red
        Me.Indice.FormattingEnabled = True
        Me.Indice.Location = New System.Drawing.Point(399, 34)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(48, 23)
        Me.Indice.TabIndex = 3
        Me.Indice.TabStop = False
        Me.Indice.Visible = False
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.SystemColors.Info
        Me.Descrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descrizione.FormattingEnabled = True
        Me.Descrizione.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Descrizione.IntegralHeight = False
        Me.Descrizione.ItemHeight = 15
        Me.Descrizione.Location = New System.Drawing.Point(81, 31)
        Me.Descrizione.MaxLength = 255
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(383, 23)
        Me.Descrizione.TabIndex = 0
        '
        'NumeroTelaio
        '
        Me.NumeroTelaio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroTelaio.Location = New System.Drawing.Point(81, 79)
        Me.NumeroTelaio.MaxLength = 255
        Me.NumeroTelaio.Name = "NumeroTelaio"
        Me.NumeroTelaio.Size = New System.Drawing.Size(383, 21)
        Me.NumeroTelaio.TabIndex = 2
        '
        'Targa
        '
        Me.Targa.BackColor = System.Drawing.SystemColors.Info
        Me.Targa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Targa.Location = New System.Drawing.Point(202, 30)
        Me.Targa.MaxLength = 10
        Me.Targa.Name = "Targa"
        Me.Targa.Size = New System.Drawing.Size(84, 21)
        Me.Targa.TabIndex = 1
        Me.Targa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataImmatricolazione
        '
        Me.DataImmatricolazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataImmatricolazione.Location = New System.Drawing.Point(80, 30)
        Me.DataImmatricolazione.MaxLength = 255
        Me.DataImmatricolazione.Name = "DataImmatricolazione"
        Me.DataImmatricolazione.Size = New System.Drawing.Size(121, 21)
        Me.DataImmatricolazione.TabIndex = 0
        Me.DataImmatricolazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Codice
        '
        Me.Codice.BackColor = System.Drawing.SystemColors.Info
        Me.Codice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.Location = New System.Drawing.Point(4, 30)
        Me.Codice.MaxLength = 20
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(75, 21)
        Me.Codice.TabIndex = 0
        '
        'GroupBoxManutenzioni
        '
        Me.GroupBoxManutenzioni.Controls.Add(Me.PictureBox1)
        Me.GroupBoxManutenzioni.Controls.Add(Me.LabelKmOre)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Litri)
        Me.GroupBoxManutenzioni.Controls.Add(Me.ImmagineAllegatoBianca)
        Me.GroupBoxManutenzioni.Controls.Add(Me.ImmagineAllegato)
        Me.GroupBoxManutenzioni.Controls.Add(Me.PulsanteAllegati)
        Me.GroupBoxManutenzioni.Controls.Add(Me.IndiceManutenzione)
        Me.GroupBoxManutenzioni.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBoxManutenzioni.Controls.Add(Me.ResetCampi)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Inserisci)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Km)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Imponibile)
        Me.GroupBoxManutenzioni.Controls.Add(Me.DocumentoDiRiferimento)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Autofficina)
        Me.GroupBoxManutenzioni.Controls.Add(Me.DescrizioneManutenzione)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Data)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Griglia)
        Me.GroupBoxManutenzioni.Controls.Add(Me.Label2)
        Me.GroupBoxManutenzioni.Controls.Add(Me.TipoManutenzione)
        Me.GroupBoxManutenzioni.Enabled = False
        Me.GroupBoxManutenzioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxManutenzioni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBoxManutenzioni.Location = New System.Drawing.Point(4, 376)
        Me.GroupBoxManutenzioni.Name = "GroupBoxManutenzioni"
        Me.GroupBoxManutenzioni.Size = New System.Drawing.Size(1266, 317)
        Me.GroupBoxManutenzioni.TabIndex = 9
        Me.GroupBoxManutenzioni.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 264
        Me.PictureBox1.TabStop = False
        '
        'LabelKmOre
        '
        Me.LabelKmOre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKmOre.BackColor = System.Drawing.Color.White
        Me.LabelKmOre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelKmOre.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKmOre.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelKmOre.Location = New System.Drawing.Point(1028, 58)
        Me.LabelKmOre.Name = "LabelKmOre"
        Me.LabelKmOre.Size = New System.Drawing.Size(56, 19)
        Me.LabelKmOre.TabIndex = 263
        Me.LabelKmOre.Text = "Km"
        Me.LabelKmOre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Litri
        '
        Me.Litri.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Litri.Location = New System.Drawing.Point(1087, 30)
        Me.Litri.MaxLength = 10
        Me.Litri.Multiline = True
        Me.Litri.Name = "Litri"
        Me.Litri.Size = New System.Drawing.Size(50, 23)
        Me.Litri.TabIndex = 6
        Me.Litri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ImmagineAllegatoBianca
        '
        Me.ImmagineAllegatoBianca.BackColor = System.Drawing.Color.White
        Me.ImmagineAllegatoBianca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineAllegatoBianca.Image = CType(resources.GetObject("ImmagineAllegatoBianca.Image"), System.Drawing.Image)
        Me.ImmagineAllegatoBianca.Location = New System.Drawing.Point(286, 117)
        Me.ImmagineAllegatoBianca.Name = "ImmagineAllegatoBianca"
        Me.ImmagineAllegatoBianca.Size = New System.Drawing.Size(15, 15)
        Me.ImmagineAllegatoBianca.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegatoBianca.TabIndex = 262
        Me.ImmagineAllegatoBianca.TabStop = False
        Me.ImmagineAllegatoBianca.Visible = False
        '
        'ImmagineAllegato
        '
        Me.ImmagineAllegato.BackColor = System.Drawing.Color.White
        Me.ImmagineAllegato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineAllegato.Image = CType(resources.GetObject("ImmagineAllegato.Image"), System.Drawing.Image)
        Me.ImmagineAllegato.Location = New System.Drawing.Point(260, 117)
        Me.ImmagineAllegato.Name = "ImmagineAllegato"
        Me.ImmagineAllegato.Size = New System.Drawing.Size(15, 15)
        Me.ImmagineAllegato.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegato.TabIndex = 260
        Me.ImmagineAllegato.TabStop = False
        Me.ImmagineAllegato.Visible = False
        '
        'PulsanteAllegati
        '
        Me.PulsanteAllegati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PulsanteAllegati.Enabled = False
        Me.PulsanteAllegati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulsanteAllegati.ForeColor = System.Drawing.SystemColors.InfoText
        Me.PulsanteAllegati.Image = CType(resources.GetObject("PulsanteAllegati.Image"), System.Drawing.Image)
        Me.PulsanteAllegati.Location = New System.Drawing.Point(3, 29)
        Me.PulsanteAllegati.Name = "PulsanteAllegati"
        Me.PulsanteAllegati.Size = New System.Drawing.Size(42, 25)
        Me.PulsanteAllegati.TabIndex = 209
        Me.PulsanteAllegati.TabStop = False
        Me.PulsanteAllegati.UseVisualStyleBackColor = True
        '
        'IndiceManutenzione
        '
        Me.IndiceManutenzione.BackColor = System.Drawing.Color.White
        Me.IndiceManutenzione.Location = New System.Drawing.Point(199, 117)
        Me.IndiceManutenzione.Name = "IndiceManutenzione"
        Me.IndiceManutenzione.Size = New System.Drawing.Size(39, 21)
        Me.IndiceManutenzione.TabIndex = 208
        Me.IndiceManutenzione.Visible = False
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(487, 131)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 27)
        Me.PulsantePerImmagine.TabIndex = 207
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'ResetCampi
        '
        Me.ResetCampi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResetCampi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetCampi.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetCampi.Image = CType(resources.GetObject("ResetCampi.Image"), System.Drawing.Image)
        Me.ResetCampi.Location = New System.Drawing.Point(1236, 29)
        Me.ResetCampi.Name = "ResetCampi"
        Me.ResetCampi.Size = New System.Drawing.Size(26, 25)
        Me.ResetCampi.TabIndex = 206
        Me.ResetCampi.TabStop = False
        Me.ResetCampi.UseVisualStyleBackColor = True
        '
        'Inserisci
        '
        Me.Inserisci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Inserisci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Inserisci.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inserisci.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Inserisci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Inserisci.Location = New System.Drawing.Point(1208, 29)
        Me.Inserisci.Name = "Inserisci"
        Me.Inserisci.Size = New System.Drawing.Size(29, 25)
        Me.Inserisci.TabIndex = 205
        Me.Inserisci.TabStop = False
        Me.Inserisci.Text = "»"
        Me.Inserisci.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Inserisci.UseVisualStyleBackColor = True
        '
        'Km
        '
        Me.Km.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Km.Location = New System.Drawing.Point(1026, 30)
        Me.Km.MaxLength = 10
        Me.Km.Multiline = True
        Me.Km.Name = "Km"
        Me.Km.Size = New System.Drawing.Size(60, 23)
        Me.Km.TabIndex = 5
        Me.Km.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Imponibile
        '
        Me.Imponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imponibile.Location = New System.Drawing.Point(1138, 30)
        Me.Imponibile.MaxLength = 20
        Me.Imponibile.Multiline = True
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.Size = New System.Drawing.Size(70, 23)
        Me.Imponibile.TabIndex = 7
        Me.Imponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DocumentoDiRiferimento
        '
        Me.DocumentoDiRiferimento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentoDiRiferimento.Location = New System.Drawing.Point(709, 30)
        Me.DocumentoDiRiferimento.MaxLength = 255
        Me.DocumentoDiRiferimento.Multiline = True
        Me.DocumentoDiRiferimento.Name = "DocumentoDiRiferimento"
        Me.DocumentoDiRiferimento.Size = New System.Drawing.Size(316, 23)
        Me.DocumentoDiRiferimento.TabIndex = 4
        '
        'Autofficina
        '
        Me.Autofficina.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Autofficina.Location = New System.Drawing.Point(514, 30)
        Me.Autofficina.MaxLength = 255
        Me.Autofficina.Multiline = True
        Me.Autofficina.Name = "Autofficina"
        Me.Autofficina.Size = New System.Drawing.Size(194, 23)
        Me.Autofficina.TabIndex = 3
        '
        'DescrizioneManutenzione
        '
        Me.DescrizioneManutenzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrizioneManutenzione.Location = New System.Drawing.Point(218, 30)
        Me.DescrizioneManutenzione.MaxLength = 255
        Me.DescrizioneManutenzione.Multiline = True
        Me.DescrizioneManutenzione.Name = "DescrizioneManutenzione"
        Me.DescrizioneManutenzione.Size = New System.Drawing.Size(295, 23)
        Me.DescrizioneManutenzione.TabIndex = 2
        '
        'Data
        '
        Me.Data.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data.Location = New System.Drawing.Point(143, 30)
        Me.Data.MaxLength = 255
        Me.Data.Multiline = True
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(74, 23)
        Me.Data.TabIndex = 1
        Me.Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Griglia.Location = New System.Drawing.Point(4, 55)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(1257, 257)
        Me.Griglia.TabIndex = 151
        Me.Griglia.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1260, 17)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "      Manutenzioni ..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TipoManutenzione
        '
        Me.TipoManutenzione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TipoManutenzione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoManutenzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoManutenzione.FormattingEnabled = True
        Me.TipoManutenzione.Items.AddRange(New Object() {"", "Ordinaria", "Straordinaria", "Carburante", "Revisione", "Rata", "Pedaggi", "Varie"})
        Me.TipoManutenzione.Location = New System.Drawing.Point(45, 30)
        Me.TipoManutenzione.MaxLength = 255
        Me.TipoManutenzione.Name = "TipoManutenzione"
        Me.TipoManutenzione.Size = New System.Drawing.Size(97, 23)
        Me.TipoManutenzione.TabIndex = 0
        '
        'ImportoBollo
        '
        Me.ImportoBollo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportoBollo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportoBollo.Location = New System.Drawing.Point(651, 3)
        Me.ImportoBollo.MaxLength = 9
        Me.ImportoBollo.Name = "ImportoBollo"
        Me.ImportoBollo.Size = New System.Drawing.Size(67, 21)
        Me.ImportoBollo.TabIndex = 2
        Me.ImportoBollo.Tag = ""
        Me.ImportoBollo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(3, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(465, 17)
        Me.Label7.TabIndex = 148
        Me.Label7.Text = "Prossime Scadenze"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Attivo
        '
        Me.Attivo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Attivo.Checked = True
        Me.Attivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Attivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Attivo.ForeColor = System.Drawing.Color.Green
        Me.Attivo.Location = New System.Drawing.Point(6, 32)
        Me.Attivo.Name = "Attivo"
        Me.Attivo.Size = New System.Drawing.Size(162, 19)
        Me.Attivo.TabIndex = 0
        Me.Attivo.TabStop = False
        Me.Attivo.Text = "Automezzo Attivo"
        Me.Attivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Attivo.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(4, 31)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(783, 236)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ResetCampiAssicurazione)
        Me.TabPage3.Controls.Add(Me.IndiceAssicurazione)
        Me.TabPage3.Controls.Add(Me.DataAssicurazione)
        Me.TabPage3.Controls.Add(Me.InserisciAssicurazione)
        Me.TabPage3.Controls.Add(Me.ImportoAssicurazione)
        Me.TabPage3.Controls.Add(Me.TipologiaAssicurazione)
        Me.TabPage3.Controls.Add(Me.NumeroPolizzaAssicurazione)
        Me.TabPage3.Controls.Add(Me.CompagniaAssicurazione)
        Me.TabPage3.Controls.Add(Me.GrigliaAssicurazione)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(775, 208)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "  Assicurazione  "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ResetCampiAssicurazione
        '
        Me.ResetCampiAssicurazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResetCampiAssicurazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampiAssicurazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetCampiAssicurazione.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetCampiAssicurazione.Image = CType(resources.GetObject("ResetCampiAssicurazione.Image"), System.Drawing.Image)
        Me.ResetCampiAssicurazione.Location = New System.Drawing.Point(747, 2)
        Me.ResetCampiAssicurazione.Name = "ResetCampiAssicurazione"
        Me.ResetCampiAssicurazione.Size = New System.Drawing.Size(26, 23)
        Me.ResetCampiAssicurazione.TabIndex = 285
        Me.ResetCampiAssicurazione.TabStop = False
        Me.ResetCampiAssicurazione.UseVisualStyleBackColor = True
        '
        'IndiceAssicurazione
        '
        Me.IndiceAssicurazione.BackColor = System.Drawing.Color.White
        Me.IndiceAssicurazione.Location = New System.Drawing.Point(241, 59)
        Me.IndiceAssicurazione.Name = "IndiceAssicurazione"
        Me.IndiceAssicurazione.Size = New System.Drawing.Size(39, 21)
        Me.IndiceAssicurazione.TabIndex = 284
        Me.IndiceAssicurazione.Visible = False
        '
        'DataAssicurazione
        '
        Me.DataAssicurazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataAssicurazione.Location = New System.Drawing.Point(1, 3)
        Me.DataAssicurazione.MaxLength = 255
        Me.DataAssicurazione.Name = "DataAssicurazione"
        Me.DataAssicurazione.Size = New System.Drawing.Size(75, 21)
        Me.DataAssicurazione.TabIndex = 0
        Me.DataAssicurazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InserisciAssicurazione
        '
        Me.InserisciAssicurazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciAssicurazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciAssicurazione.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciAssicurazione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InserisciAssicurazione.Location = New System.Drawing.Point(718, 2)
        Me.InserisciAssicurazione.Name = "InserisciAssicurazione"
        Me.InserisciAssicurazione.Size = New System.Drawing.Size(30, 23)
        Me.InserisciAssicurazione.TabIndex = 5
        Me.InserisciAssicurazione.TabStop = False
        Me.InserisciAssicurazione.Text = "»"
        Me.InserisciAssicurazione.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciAssicurazione.UseVisualStyleBackColor = True
        '
        'ImportoAssicurazione
        '
        Me.ImportoAssicurazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportoAssicurazione.Location = New System.Drawing.Point(618, 3)
        Me.ImportoAssicurazione.MaxLength = 9
        Me.ImportoAssicurazione.Name = "ImportoAssicurazione"
        Me.ImportoAssicurazione.Size = New System.Drawing.Size(100, 21)
        Me.ImportoAssicurazione.TabIndex = 4
        Me.ImportoAssicurazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TipologiaAssicurazione
        '
        Me.TipologiaAssicurazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipologiaAssicurazione.Location = New System.Drawing.Point(77, 3)
        Me.TipologiaAssicurazione.MaxLength = 255
        Me.TipologiaAssicurazione.Name = "TipologiaAssicurazione"
        Me.TipologiaAssicurazione.Size = New System.Drawing.Size(152, 21)
        Me.TipologiaAssicurazione.TabIndex = 1
        '
        'NumeroPolizzaAssicurazione
        '
        Me.NumeroPolizzaAssicurazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroPolizzaAssicurazione.Location = New System.Drawing.Point(467, 3)
        Me.NumeroPolizzaAssicurazione.MaxLength = 255
        Me.NumeroPolizzaAssicurazione.Name = "NumeroPolizzaAssicurazione"
        Me.NumeroPolizzaAssicurazione.Size = New System.Drawing.Size(150, 21)
        Me.NumeroPolizzaAssicurazione.TabIndex = 3
        '
        'CompagniaAssicurazione
        '
        Me.CompagniaAssicurazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompagniaAssicurazione.Location = New System.Drawing.Point(230, 3)
        Me.CompagniaAssicurazione.MaxLength = 255
        Me.CompagniaAssicurazione.Name = "CompagniaAssicurazione"
        Me.CompagniaAssicurazione.Size = New System.Drawing.Size(236, 21)
        Me.CompagniaAssicurazione.TabIndex = 2
        '
        'GrigliaAssicurazione
        '
        Me.GrigliaAssicurazione.AllowUserToAddRows = False
        Me.GrigliaAssicurazione.AllowUserToDeleteRows = False
        Me.GrigliaAssicurazione.AllowUserToResizeColumns = False
        Me.GrigliaAssicurazione.AllowUserToResizeRows = False
        Me.GrigliaAssicurazione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaAssicurazione.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaAssicurazione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaAssicurazione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaAssicurazione.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaAssicurazione.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaAssicurazione.Location = New System.Drawing.Point(1, 26)
        Me.GrigliaAssicurazione.Name = "GrigliaAssicurazione"
        Me.GrigliaAssicurazione.RowHeadersVisible = False
        Me.GrigliaAssicurazione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaAssicurazione.Size = New System.Drawing.Size(771, 180)
        Me.GrigliaAssicurazione.TabIndex = 277
        Me.GrigliaAssicurazione.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ResetCampiBollo)
        Me.TabPage4.Controls.Add(Me.IndiceBollo)
        Me.TabPage4.Controls.Add(Me.NumeroIdentificativoBollo)
        Me.TabPage4.Controls.Add(Me.DataBollo)
        Me.TabPage4.Controls.Add(Me.InserisciBollo)
        Me.TabPage4.Controls.Add(Me.ImportoBollo)
        Me.TabPage4.Controls.Add(Me.GrigliaBollo)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(775, 208)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "  Bollo  "
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ResetCampiBollo
        '
        Me.ResetCampiBollo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResetCampiBollo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampiBollo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetCampiBollo.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetCampiBollo.Image = CType(resources.GetObject("ResetCampiBollo.Image"), System.Drawing.Image)
        Me.ResetCampiBollo.Location = New System.Drawing.Point(747, 2)
        Me.ResetCampiBollo.Name = "ResetCampiBollo"
        Me.ResetCampiBollo.Size = New System.Drawing.Size(26, 23)
        Me.ResetCampiBollo.TabIndex = 288
        Me.ResetCampiBollo.TabStop = False
        Me.ResetCampiBollo.UseVisualStyleBackColor = True
        '
        'IndiceBollo
        '
        Me.IndiceBollo.BackColor = System.Drawing.Color.White
        Me.IndiceBollo.Location = New System.Drawing.Point(241, 59)
        Me.IndiceBollo.Name = "IndiceBollo"
        Me.IndiceBollo.Size = New System.Drawing.Size(39, 21)
        Me.IndiceBollo.TabIndex = 287
        Me.IndiceBollo.Visible = False
        '
        'NumeroIdentificativoBollo
        '
        Me.NumeroIdentificativoBollo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumeroIdentificativoBollo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroIdentificativoBollo.Location = New System.Drawing.Point(77, 3)
        Me.NumeroIdentificativoBollo.MaxLength = 255
        Me.NumeroIdentificativoBollo.Name = "NumeroIdentificativoBollo"
        Me.NumeroIdentificativoBollo.Size = New System.Drawing.Size(573, 21)
        Me.NumeroIdentificativoBollo.TabIndex = 1
        Me.NumeroIdentificativoBollo.Tag = ""
        '
        'DataBollo
        '
        Me.DataBollo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataBollo.Location = New System.Drawing.Point(1, 3)
        Me.DataBollo.MaxLength = 255
        Me.DataBollo.Name = "DataBollo"
        Me.DataBollo.Size = New System.Drawing.Size(75, 21)
        Me.DataBollo.TabIndex = 0
        Me.DataBollo.Tag = ""
        Me.DataBollo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InserisciBollo
        '
        Me.InserisciBollo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciBollo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciBollo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciBollo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InserisciBollo.Location = New System.Drawing.Point(718, 2)
        Me.InserisciBollo.Name = "InserisciBollo"
        Me.InserisciBollo.Size = New System.Drawing.Size(30, 23)
        Me.InserisciBollo.TabIndex = 3
        Me.InserisciBollo.Text = "»"
        Me.InserisciBollo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciBollo.UseVisualStyleBackColor = True
        '
        'GrigliaBollo
        '
        Me.GrigliaBollo.AllowUserToAddRows = False
        Me.GrigliaBollo.AllowUserToDeleteRows = False
        Me.GrigliaBollo.AllowUserToResizeColumns = False
        Me.GrigliaBollo.AllowUserToResizeRows = False
        Me.GrigliaBollo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaBollo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaBollo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaBollo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaBollo.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaBollo.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaBollo.Location = New System.Drawing.Point(1, 26)
        Me.GrigliaBollo.Name = "GrigliaBollo"
        Me.GrigliaBollo.RowHeadersVisible = False
        Me.GrigliaBollo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaBollo.Size = New System.Drawing.Size(771, 180)
        Me.GrigliaBollo.TabIndex = 277
        Me.GrigliaBollo.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.GrigliaRiepilogo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(775, 208)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "  Riepilogo costi  "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(716, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 15)
        Me.Label4.TabIndex = 277
        Me.Label4.Text = "(anno)"
        '
        'GrigliaRiepilogo
        '
        Me.GrigliaRiepilogo.AllowUserToAddRows = False
        Me.GrigliaRiepilogo.AllowUserToDeleteRows = False
        Me.GrigliaRiepilogo.AllowUserToResizeColumns = False
        Me.GrigliaRiepilogo.AllowUserToResizeRows = False
        Me.GrigliaRiepilogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaRiepilogo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaRiepilogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaRiepilogo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaRiepilogo.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaRiepilogo.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaRiepilogo.Location = New System.Drawing.Point(1, 3)
        Me.GrigliaRiepilogo.Name = "GrigliaRiepilogo"
        Me.GrigliaRiepilogo.RowHeadersVisible = False
        Me.GrigliaRiepilogo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaRiepilogo.Size = New System.Drawing.Size(777, 203)
        Me.GrigliaRiepilogo.TabIndex = 276
        Me.GrigliaRiepilogo.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Codice)
        Me.GroupBox3.Controls.Add(Me.DataImmatricolazione)
        Me.GroupBox3.Controls.Add(Me.Targa)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox3.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(291, 56)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(3, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(285, 17)
        Me.Label8.TabIndex = 150
        Me.Label8.Text = "Codice           / Immatricolazione      / Targa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.Controls.Add(Me.GroupBox8)
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(4, 298)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(471, 80)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.CopriScadenzaRevisione)
        Me.GroupBox9.Controls.Add(Me.AbilitaScadenzaRevisione)
        Me.GroupBox9.Controls.Add(Me.ScadenzaRevisione)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(325, 28)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(141, 47)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Revisione"
        '
        'CopriScadenzaRevisione
        '
        Me.CopriScadenzaRevisione.BackColor = System.Drawing.Color.White
        Me.CopriScadenzaRevisione.Location = New System.Drawing.Point(26, 22)
        Me.CopriScadenzaRevisione.Name = "CopriScadenzaRevisione"
        Me.CopriScadenzaRevisione.Size = New System.Drawing.Size(106, 15)
        Me.CopriScadenzaRevisione.TabIndex = 282
        '
        'AbilitaScadenzaRevisione
        '
        Me.AbilitaScadenzaRevisione.AutoSize = True
        Me.AbilitaScadenzaRevisione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AbilitaScadenzaRevisione.Location = New System.Drawing.Point(6, 23)
        Me.AbilitaScadenzaRevisione.Name = "AbilitaScadenzaRevisione"
        Me.AbilitaScadenzaRevisione.Size = New System.Drawing.Size(15, 14)
        Me.AbilitaScadenzaRevisione.TabIndex = 279
        Me.AbilitaScadenzaRevisione.UseVisualStyleBackColor = True
        '
        'ScadenzaRevisione
        '
        Me.ScadenzaRevisione.CustomFormat = "MMMM yyyy"
        Me.ScadenzaRevisione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadenzaRevisione.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ScadenzaRevisione.Location = New System.Drawing.Point(23, 19)
        Me.ScadenzaRevisione.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.ScadenzaRevisione.MinDate = New Date(1990, 1, 1, 0, 0, 0, 0)
        Me.ScadenzaRevisione.Name = "ScadenzaRevisione"
        Me.ScadenzaRevisione.ShowUpDown = True
        Me.ScadenzaRevisione.Size = New System.Drawing.Size(112, 21)
        Me.ScadenzaRevisione.TabIndex = 278
        Me.ScadenzaRevisione.TabStop = False
        Me.ScadenzaRevisione.Value = New Date(2016, 11, 2, 15, 55, 0, 0)
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CopriScadenzaBollo)
        Me.GroupBox8.Controls.Add(Me.AbilitaScadenzaBollo)
        Me.GroupBox8.Controls.Add(Me.ScadenzaBollo)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox8.Location = New System.Drawing.Point(180, 28)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(141, 47)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Bollo"
        '
        'CopriScadenzaBollo
        '
        Me.CopriScadenzaBollo.BackColor = System.Drawing.Color.White
        Me.CopriScadenzaBollo.Location = New System.Drawing.Point(27, 22)
        Me.CopriScadenzaBollo.Name = "CopriScadenzaBollo"
        Me.CopriScadenzaBollo.Size = New System.Drawing.Size(106, 15)
        Me.CopriScadenzaBollo.TabIndex = 281
        '
        'AbilitaScadenzaBollo
        '
        Me.AbilitaScadenzaBollo.AutoSize = True
        Me.AbilitaScadenzaBollo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AbilitaScadenzaBollo.Location = New System.Drawing.Point(6, 23)
        Me.AbilitaScadenzaBollo.Name = "AbilitaScadenzaBollo"
        Me.AbilitaScadenzaBollo.Size = New System.Drawing.Size(15, 14)
        Me.AbilitaScadenzaBollo.TabIndex = 278
        Me.AbilitaScadenzaBollo.UseVisualStyleBackColor = True
        '
        'ScadenzaBollo
        '
        Me.ScadenzaBollo.CustomFormat = "MMMM yyyy"
        Me.ScadenzaBollo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadenzaBollo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ScadenzaBollo.Location = New System.Drawing.Point(23, 19)
        Me.ScadenzaBollo.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.ScadenzaBollo.MinDate = New Date(1990, 1, 1, 0, 0, 0, 0)
        Me.ScadenzaBollo.Name = "ScadenzaBollo"
        Me.ScadenzaBollo.ShowUpDown = True
        Me.ScadenzaBollo.Size = New System.Drawing.Size(112, 21)
        Me.ScadenzaBollo.TabIndex = 277
        Me.ScadenzaBollo.TabStop = False
        Me.ScadenzaBollo.Value = New Date(2016, 3, 2, 15, 55, 0, 0)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CopriScadenzaAssicurazione)
        Me.GroupBox7.Controls.Add(Me.AbilitaScadenzaAssicurazione)
        Me.GroupBox7.Controls.Add(Me.ScadenzaAssicurazione)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(5, 28)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(171, 47)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Assicurazione"
        '
        'CopriScadenzaAssicurazione
        '
        Me.CopriScadenzaAssicurazione.BackColor = System.Drawing.Color.White
        Me.CopriScadenzaAssicurazione.Location = New System.Drawing.Point(25, 22)
        Me.CopriScadenzaAssicurazione.Name = "CopriScadenzaAssicurazione"
        Me.CopriScadenzaAssicurazione.Size = New System.Drawing.Size(132, 15)
        Me.CopriScadenzaAssicurazione.TabIndex = 280
        '
        'AbilitaScadenzaAssicurazione
        '
        Me.AbilitaScadenzaAssicurazione.AutoSize = True
        Me.AbilitaScadenzaAssicurazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AbilitaScadenzaAssicurazione.Location = New System.Drawing.Point(6, 23)
        Me.AbilitaScadenzaAssicurazione.Name = "AbilitaScadenzaAssicurazione"
        Me.AbilitaScadenzaAssicurazione.Size = New System.Drawing.Size(15, 14)
        Me.AbilitaScadenzaAssicurazione.TabIndex = 279
        Me.AbilitaScadenzaAssicurazione.UseVisualStyleBackColor = True
        '
        'ScadenzaAssicurazione
        '
        Me.ScadenzaAssicurazione.CustomFormat = "dd MMMM yyyy"
        Me.ScadenzaAssicurazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadenzaAssicurazione.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ScadenzaAssicurazione.Location = New System.Drawing.Point(23, 19)
        Me.ScadenzaAssicurazione.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.ScadenzaAssicurazione.MinDate = New Date(1990, 1, 1, 0, 0, 0, 0)
        Me.ScadenzaAssicurazione.Name = "ScadenzaAssicurazione"
        Me.ScadenzaAssicurazione.Size = New System.Drawing.Size(141, 21)
        Me.ScadenzaAssicurazione.TabIndex = 276
        Me.ScadenzaAssicurazione.TabStop = False
        Me.ScadenzaAssicurazione.Value = New Date(2016, 11, 2, 15, 55, 0, 0)
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(493, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 23)
        Me.Button1.TabIndex = 288
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TimerTabBollo
        '
        Me.TimerTabBollo.Interval = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.InfoAnnoDiRiferimento)
        Me.GroupBox5.Controls.Add(Me.PulisciAnnoDiRiferimento)
        Me.GroupBox5.Controls.Add(Me.FiltraPerAnnoDiRiferimento)
        Me.GroupBox5.Controls.Add(Me.AnnoDiRiferimento)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox5.Location = New System.Drawing.Point(481, 54)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(185, 56)
        Me.GroupBox5.TabIndex = 274
        Me.GroupBox5.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(3, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 17)
        Me.Label6.TabIndex = 262
        Me.Label6.Text = "Filtra per Anno di Riferimento"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InfoAnnoDiRiferimento
        '
        Me.InfoAnnoDiRiferimento.BackColor = System.Drawing.SystemColors.Control
        Me.InfoAnnoDiRiferimento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InfoAnnoDiRiferimento.Image = CType(resources.GetObject("InfoAnnoDiRiferimento.Image"), System.Drawing.Image)
        Me.InfoAnnoDiRiferimento.Location = New System.Drawing.Point(161, 32)
        Me.InfoAnnoDiRiferimento.Name = "InfoAnnoDiRiferimento"
        Me.InfoAnnoDiRiferimento.Size = New System.Drawing.Size(18, 18)
        Me.InfoAnnoDiRiferimento.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoAnnoDiRiferimento.TabIndex = 261
        Me.InfoAnnoDiRiferimento.TabStop = False
        '
        'PulisciAnnoDiRiferimento
        '
        Me.PulisciAnnoDiRiferimento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PulisciAnnoDiRiferimento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulisciAnnoDiRiferimento.ForeColor = System.Drawing.SystemColors.InfoText
        Me.PulisciAnnoDiRiferimento.Image = CType(resources.GetObject("PulisciAnnoDiRiferimento.Image"), System.Drawing.Image)
        Me.PulisciAnnoDiRiferimento.Location = New System.Drawing.Point(131, 29)
        Me.PulisciAnnoDiRiferimento.Name = "PulisciAnnoDiRiferimento"
        Me.PulisciAnnoDiRiferimento.Size = New System.Drawing.Size(25, 23)
        Me.PulisciAnnoDiRiferimento.TabIndex = 207
        Me.PulisciAnnoDiRiferimento.TabStop = False
        Me.PulisciAnnoDiRiferimento.UseVisualStyleBackColor = True
        '
        'FiltraPerAnnoDiRiferimento
        '
        Me.FiltraPerAnnoDiRiferimento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FiltraPerAnnoDiRiferimento.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FiltraPerAnnoDiRiferimento.ForeColor = System.Drawing.Color.Gray
        Me.FiltraPerAnnoDiRiferimento.Image = CType(resources.GetObject("FiltraPerAnnoDiRiferimento.Image"), System.Drawing.Image)
        Me.FiltraPerAnnoDiRiferimento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FiltraPerAnnoDiRiferimento.Location = New System.Drawing.Point(106, 29)
        Me.FiltraPerAnnoDiRiferimento.Name = "FiltraPerAnnoDiRiferimento"
        Me.FiltraPerAnnoDiRiferimento.Size = New System.Drawing.Size(26, 23)
        Me.FiltraPerAnnoDiRiferimento.TabIndex = 206
        Me.FiltraPerAnnoDiRiferimento.TabStop = False
        Me.FiltraPerAnnoDiRiferimento.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.FiltraPerAnnoDiRiferimento.UseVisualStyleBackColor = True
        '
        'AnnoDiRiferimento
        '
        Me.AnnoDiRiferimento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnoDiRiferimento.Location = New System.Drawing.Point(5, 30)
        Me.AnnoDiRiferimento.MaxLength = 255
        Me.AnnoDiRiferimento.Name = "AnnoDiRiferimento"
        Me.AnnoDiRiferimento.Size = New System.Drawing.Size(100, 21)
        Me.AnnoDiRiferimento.TabIndex = 2
        Me.AnnoDiRiferimento.TabStop = False
        Me.AnnoDiRiferimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.TabControl1)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox10.Location = New System.Drawing.Point(481, 108)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(789, 270)
        Me.GroupBox10.TabIndex = 275
        Me.GroupBox10.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(3, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(783, 17)
        Me.Label9.TabIndex = 149
        Me.Label9.Text = "Assicurazione / Bollo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Allegati, Me.Salva, Me.Cancella, Me.Nuovo, Me.Stampa})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1274, 50)
        Me.MenuStrip2.TabIndex = 280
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
        'Allegati
        '
        Me.Allegati.AutoSize = False
        Me.Allegati.Enabled = False
        Me.Allegati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Allegati.ForeColor = System.Drawing.Color.Black
        Me.Allegati.Image = CType(resources.GetObject("Allegati.Image"), System.Drawing.Image)
        Me.Allegati.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Allegati.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Allegati.Name = "Allegati"
        Me.Allegati.Size = New System.Drawing.Size(80, 50)
        Me.Allegati.Text = "Allegati ..."
        Me.Allegati.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Allegati.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Salva
        '
        Me.Salva.AutoSize = False
        Me.Salva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salva.ForeColor = System.Drawing.Color.Black
        Me.Salva.Image = CType(resources.GetObject("Salva.Image"), System.Drawing.Image)
        Me.Salva.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Salva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(80, 50)
        Me.Salva.Text = "Crea"
        Me.Salva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Salva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cancella
        '
        Me.Cancella.AutoSize = False
        Me.Cancella.Enabled = False
        Me.Cancella.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancella.ForeColor = System.Drawing.Color.Black
        Me.Cancella.Image = CType(resources.GetObject("Cancella.Image"), System.Drawing.Image)
        Me.Cancella.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancella.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Size = New System.Drawing.Size(80, 50)
        Me.Cancella.Text = "Cancella"
        Me.Cancella.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cancella.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Nuovo
        '
        Me.Nuovo.AutoSize = False
        Me.Nuovo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nuovo.ForeColor = System.Drawing.Color.Black
        Me.Nuovo.Image = CType(resources.GetObject("Nuovo.Image"), System.Drawing.Image)
        Me.Nuovo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Nuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Size = New System.Drawing.Size(80, 50)
        Me.Nuovo.Text = "Nuovo"
        Me.Nuovo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Nuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Stampa
        '
        Me.Stampa.AutoSize = False
        Me.Stampa.Enabled = False
        Me.Stampa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stampa.ForeColor = System.Drawing.Color.Black
        Me.Stampa.Image = CType(resources.GetObject("Stampa.Image"), System.Drawing.Image)
        Me.Stampa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Stampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(80, 50)
        Me.Stampa.Text = "Stampa"
        Me.Stampa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Stampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ImmagineAllegati0
        '
        Me.ImmagineAllegati0.Image = CType(resources.GetObject("ImmagineAllegati0.Image"), System.Drawing.Image)
        Me.ImmagineAllegati0.Location = New System.Drawing.Point(710, 12)
        Me.ImmagineAllegati0.Name = "ImmagineAllegati0"
        Me.ImmagineAllegati0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati0.TabIndex = 306
        Me.ImmagineAllegati0.TabStop = False
        Me.ImmagineAllegati0.Visible = False
        '
        'ImmagineAllegati1
        '
        Me.ImmagineAllegati1.Image = CType(resources.GetObject("ImmagineAllegati1.Image"), System.Drawing.Image)
        Me.ImmagineAllegati1.Location = New System.Drawing.Point(667, 12)
        Me.ImmagineAllegati1.Name = "ImmagineAllegati1"
        Me.ImmagineAllegati1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati1.TabIndex = 305
        Me.ImmagineAllegati1.TabStop = False
        Me.ImmagineAllegati1.Visible = False
        '
        'ImmagineStampa0
        '
        Me.ImmagineStampa0.Image = CType(resources.GetObject("ImmagineStampa0.Image"), System.Drawing.Image)
        Me.ImmagineStampa0.Location = New System.Drawing.Point(882, 12)
        Me.ImmagineStampa0.Name = "ImmagineStampa0"
        Me.ImmagineStampa0.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa0.TabIndex = 304
        Me.ImmagineStampa0.TabStop = False
        Me.ImmagineStampa0.Visible = False
        '
        'ImmagineStampa1
        '
        Me.ImmagineStampa1.Image = CType(resources.GetObject("ImmagineStampa1.Image"), System.Drawing.Image)
        Me.ImmagineStampa1.Location = New System.Drawing.Point(833, 12)
        Me.ImmagineStampa1.Name = "ImmagineStampa1"
        Me.ImmagineStampa1.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa1.TabIndex = 303
        Me.ImmagineStampa1.TabStop = False
        Me.ImmagineStampa1.Visible = False
        '
        'ImmagineCancella0
        '
        Me.ImmagineCancella0.Image = CType(resources.GetObject("ImmagineCancella0.Image"), System.Drawing.Image)
        Me.ImmagineCancella0.Location = New System.Drawing.Point(793, 11)
        Me.ImmagineCancella0.Name = "ImmagineCancella0"
        Me.ImmagineCancella0.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella0.TabIndex = 302
        Me.ImmagineCancella0.TabStop = False
        Me.ImmagineCancella0.Visible = False
        '
        'ImmagineCancella1
        '
        Me.ImmagineCancella1.Image = CType(resources.GetObject("ImmagineCancella1.Image"), System.Drawing.Image)
        Me.ImmagineCancella1.Location = New System.Drawing.Point(753, 11)
        Me.ImmagineCancella1.Name = "ImmagineCancella1"
        Me.ImmagineCancella1.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella1.TabIndex = 301
        Me.ImmagineCancella1.TabStop = False
        Me.ImmagineCancella1.Visible = False
        '
        'ImmagineAllegati
        '
        Me.ImmagineAllegati.Image = CType(resources.GetObject("ImmagineAllegati.Image"), System.Drawing.Image)
        Me.ImmagineAllegati.Location = New System.Drawing.Point(625, 12)
        Me.ImmagineAllegati.Name = "ImmagineAllegati"
        Me.ImmagineAllegati.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati.TabIndex = 300
        Me.ImmagineAllegati.TabStop = False
        Me.ImmagineAllegati.Visible = False
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 307
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(807, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(403, 43)
        Me.LabelMenuTitolo.TabIndex = 308
        Me.LabelMenuTitolo.Text = "» scheda automezzo ..."
        '
        'GroupBox2
        '
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox2.Location = New System.Drawing.Point(672, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(598, 56)
        Me.GroupBox2.TabIndex = 309
        Me.GroupBox2.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Attivo)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox4.Location = New System.Drawing.Point(301, 54)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(174, 56)
        Me.GroupBox4.TabIndex = 310
        Me.GroupBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(3, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 17)
        Me.Label10.TabIndex = 150
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_SchedaAutomezzo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1274, 696)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.ImmagineAllegati0)
        Me.Controls.Add(Me.ImmagineAllegati1)
        Me.Controls.Add(Me.ImmagineStampa0)
        Me.Controls.Add(Me.ImmagineStampa1)
        Me.Controls.Add(Me.ImmagineCancella0)
        Me.Controls.Add(Me.ImmagineCancella1)
        Me.Controls.Add(Me.ImmagineAllegati)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBoxManutenzioni)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_SchedaAutomezzo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheda Automezzo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxManutenzioni.ResumeLayout(False)
        Me.GroupBoxManutenzioni.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegatoBianca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.GrigliaAssicurazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GrigliaBollo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.GrigliaRiepilogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.InfoAnnoDiRiferimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        CType(Me.ImmagineAllegati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
