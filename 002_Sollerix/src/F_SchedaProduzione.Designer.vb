Partial Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaProduzione))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBoxDatiArticolo = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IndiceArticoloDaProdurre = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AggiornaArticoloDaProdurre = New System.Windows.Forms.Button()
        Me.DataRiferimento = New System.Windows.Forms.TextBox()
        Me.QuantitaArticoloDaProdurre = New System.Windows.Forms.TextBox()
        Me.DescrizioneArticoloDaProdurre = New System.Windows.Forms.TextBox()
        Me.CodiceArticoloDaProdurre = New System.Windows.Forms.TextBox()
        Me.Annotazioni = New System.Windows.Forms.TextBox()
        Me.TipoSchedaProduzione = New System.Windows.Forms.TextBox()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.NumeroSchedaProduzione = New System.Windows.Forms.TextBox()
        Me.DataSchedaProduzione = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GrigliaDistintaBaseArticoloDaProdurre = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GrigliaComponenti = New System.Windows.Forms.DataGridView()
        Me.StatoSchedaProduzione = New System.Windows.Forms.Label()
        Me.GroupBoxStatoSchedaPrenotazione = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBoxCosto = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CostoProduzione = New System.Windows.Forms.Label()
        Me.GroupBoxInfoProduzione = New System.Windows.Forms.GroupBox()
        Me.InfoProduzione = New System.Windows.Forms.Label()
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.GroupBoxLotto = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ScadenzaLotto = New System.Windows.Forms.TextBox()
        Me.NumeroLotto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Indietro = New System.Windows.Forms.ToolStripMenuItem()
        Me.Avanti = New System.Windows.Forms.ToolStripMenuItem()
        Me.Allegati = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaSchedaProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaSchedaProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoSchedaProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiallineaPrezzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Produci = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmagineAllegati0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegati1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineStampa0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineStampa1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella1 = New System.Windows.Forms.PictureBox()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ImmagineAllegati = New System.Windows.Forms.PictureBox()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.CodiceSchedaProduzione = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ImmagineProduci0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineProduci1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.UnaRigaPerUnita = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBoxOpzioni = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBoxDatiArticolo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GrigliaDistintaBaseArticoloDaProdurre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaComponenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxStatoSchedaPrenotazione.SuspendLayout()
        Me.GroupBoxCosto.SuspendLayout()
        Me.GroupBoxInfoProduzione.SuspendLayout()
        Me.GroupBoxMagazzino.SuspendLayout()
        Me.GroupBoxLotto.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ImmagineAllegati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAllegati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ImmagineProduci0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineProduci1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxOpzioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxDatiArticolo
        '
        Me.GroupBoxDatiArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.Label4)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.IndiceArticoloDaProdurre)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.Label6)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.AggiornaArticoloDaProdurre)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.DataRiferimento)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.QuantitaArticoloDaProdurre)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.DescrizioneArticoloDaProdurre)
        Me.GroupBoxDatiArticolo.Controls.Add(Me.CodiceArticoloDaProdurre)
        Me.GroupBoxDatiArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDatiArticolo.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBoxDatiArticolo.Location = New System.Drawing.Point(193, 54)
        Me.GroupBoxDatiArticolo.Name = "GroupBoxDatiArticolo"
        Me.GroupBoxDatiArticolo.Size = New System.Drawing.Size(1067, 54)
        Me.GroupBoxDatiArticolo.TabIndex = 179
        Me.GroupBoxDatiArticolo.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(991, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 268
        Me.Label4.Text = "/ Q.tà"
        '
        'IndiceArticoloDaProdurre
        '
        Me.IndiceArticoloDaProdurre.BackColor = System.Drawing.Color.Red
        Me.IndiceArticoloDaProdurre.FormattingEnabled = True
        Me.IndiceArticoloDaProdurre.Location = New System.Drawing.Point(364, 9)
        Me.IndiceArticoloDaProdurre.Name = "IndiceArticoloDaProdurre"
        Me.IndiceArticoloDaProdurre.Size = New System.Drawing.Size(51, 23)
        Me.IndiceArticoloDaProdurre.TabIndex = 126
        Me.IndiceArticoloDaProdurre.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(3, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1061, 16)
        Me.Label6.TabIndex = 267
        Me.Label6.Text = "Data Prod.     / Cod. Articolo               Descrizione"
        '
        'AggiornaArticoloDaProdurre
        '
        Me.AggiornaArticoloDaProdurre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaArticoloDaProdurre.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiornaArticoloDaProdurre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AggiornaArticoloDaProdurre.Image = CType(resources.GetObject("AggiornaArticoloDaProdurre.Image"), System.Drawing.Image)
        Me.AggiornaArticoloDaProdurre.Location = New System.Drawing.Point(178, 28)
        Me.AggiornaArticoloDaProdurre.Name = "AggiornaArticoloDaProdurre"
        Me.AggiornaArticoloDaProdurre.Size = New System.Drawing.Size(25, 23)
        Me.AggiornaArticoloDaProdurre.TabIndex = 172
        Me.AggiornaArticoloDaProdurre.TabStop = False
        Me.AggiornaArticoloDaProdurre.UseVisualStyleBackColor = True
        '
        'DataRiferimento
        '
        Me.DataRiferimento.BackColor = System.Drawing.Color.White
        Me.DataRiferimento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRiferimento.Location = New System.Drawing.Point(4, 29)
        Me.DataRiferimento.Name = "DataRiferimento"
        Me.DataRiferimento.Size = New System.Drawing.Size(77, 21)
        Me.DataRiferimento.TabIndex = 0
        Me.DataRiferimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'QuantitaArticoloDaProdurre
        '
        Me.QuantitaArticoloDaProdurre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuantitaArticoloDaProdurre.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.QuantitaArticoloDaProdurre.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantitaArticoloDaProdurre.Location = New System.Drawing.Point(995, 29)
        Me.QuantitaArticoloDaProdurre.Name = "QuantitaArticoloDaProdurre"
        Me.QuantitaArticoloDaProdurre.Size = New System.Drawing.Size(68, 21)
        Me.QuantitaArticoloDaProdurre.TabIndex = 2
        Me.QuantitaArticoloDaProdurre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DescrizioneArticoloDaProdurre
        '
        Me.DescrizioneArticoloDaProdurre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescrizioneArticoloDaProdurre.BackColor = System.Drawing.Color.White
        Me.DescrizioneArticoloDaProdurre.Enabled = False
        Me.DescrizioneArticoloDaProdurre.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrizioneArticoloDaProdurre.Location = New System.Drawing.Point(203, 29)
        Me.DescrizioneArticoloDaProdurre.Name = "DescrizioneArticoloDaProdurre"
        Me.DescrizioneArticoloDaProdurre.ReadOnly = True
        Me.DescrizioneArticoloDaProdurre.Size = New System.Drawing.Size(791, 21)
        Me.DescrizioneArticoloDaProdurre.TabIndex = 128
        Me.DescrizioneArticoloDaProdurre.TabStop = False
        '
        'CodiceArticoloDaProdurre
        '
        Me.CodiceArticoloDaProdurre.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CodiceArticoloDaProdurre.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceArticoloDaProdurre.Location = New System.Drawing.Point(82, 29)
        Me.CodiceArticoloDaProdurre.Name = "CodiceArticoloDaProdurre"
        Me.CodiceArticoloDaProdurre.Size = New System.Drawing.Size(96, 21)
        Me.CodiceArticoloDaProdurre.TabIndex = 1
        '
        'Annotazioni
        '
        Me.Annotazioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Annotazioni.BackColor = System.Drawing.Color.White
        Me.Annotazioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annotazioni.Location = New System.Drawing.Point(4, 28)
        Me.Annotazioni.Multiline = True
        Me.Annotazioni.Name = "Annotazioni"
        Me.Annotazioni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Annotazioni.Size = New System.Drawing.Size(1059, 52)
        Me.Annotazioni.TabIndex = 3
        '
        'TipoSchedaProduzione
        '
        Me.TipoSchedaProduzione.BackColor = System.Drawing.SystemColors.Info
        Me.TipoSchedaProduzione.Enabled = False
        Me.TipoSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoSchedaProduzione.Location = New System.Drawing.Point(49, 30)
        Me.TipoSchedaProduzione.Name = "TipoSchedaProduzione"
        Me.TipoSchedaProduzione.ReadOnly = True
        Me.TipoSchedaProduzione.Size = New System.Drawing.Size(130, 21)
        Me.TipoSchedaProduzione.TabIndex = 1
        Me.TipoSchedaProduzione.TabStop = False
        Me.TipoSchedaProduzione.Text = "Scheda Produzione"
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.Color.Red
        Me.Indice.Location = New System.Drawing.Point(142, 52)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(22, 21)
        Me.Indice.TabIndex = 167
        Me.Indice.TabStop = False
        Me.Indice.Visible = False
        '
        'NumeroSchedaProduzione
        '
        Me.NumeroSchedaProduzione.BackColor = System.Drawing.SystemColors.Info
        Me.NumeroSchedaProduzione.Enabled = False
        Me.NumeroSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroSchedaProduzione.Location = New System.Drawing.Point(5, 52)
        Me.NumeroSchedaProduzione.MaxLength = 6
        Me.NumeroSchedaProduzione.Name = "NumeroSchedaProduzione"
        Me.NumeroSchedaProduzione.Size = New System.Drawing.Size(43, 21)
        Me.NumeroSchedaProduzione.TabIndex = 2
        Me.NumeroSchedaProduzione.TabStop = False
        Me.NumeroSchedaProduzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataSchedaProduzione
        '
        Me.DataSchedaProduzione.BackColor = System.Drawing.SystemColors.Info
        Me.DataSchedaProduzione.Enabled = False
        Me.DataSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataSchedaProduzione.Location = New System.Drawing.Point(49, 52)
        Me.DataSchedaProduzione.Name = "DataSchedaProduzione"
        Me.DataSchedaProduzione.Size = New System.Drawing.Size(130, 21)
        Me.DataSchedaProduzione.TabIndex = 4
        Me.DataSchedaProduzione.TabStop = False
        Me.DataSchedaProduzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Annotazioni)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(193, 598)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1067, 84)
        Me.GroupBox1.TabIndex = 183
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(3, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1762, 16)
        Me.Label3.TabIndex = 267
        Me.Label3.Text = "Annotazioni"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.GrigliaDistintaBaseArticoloDaProdurre)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.GrigliaComponenti)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(193, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1067, 494)
        Me.GroupBox3.TabIndex = 184
        Me.GroupBox3.TabStop = False
        '
        'GrigliaDistintaBaseArticoloDaProdurre
        '
        Me.GrigliaDistintaBaseArticoloDaProdurre.AllowUserToAddRows = False
        Me.GrigliaDistintaBaseArticoloDaProdurre.AllowUserToDeleteRows = False
        Me.GrigliaDistintaBaseArticoloDaProdurre.AllowUserToResizeColumns = False
        Me.GrigliaDistintaBaseArticoloDaProdurre.AllowUserToResizeRows = False
        Me.GrigliaDistintaBaseArticoloDaProdurre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaDistintaBaseArticoloDaProdurre.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaDistintaBaseArticoloDaProdurre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaDistintaBaseArticoloDaProdurre.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaDistintaBaseArticoloDaProdurre.DefaultCellStyle = DataGridViewCellStyle3
        Me.GrigliaDistintaBaseArticoloDaProdurre.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaDistintaBaseArticoloDaProdurre.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaDistintaBaseArticoloDaProdurre.Location = New System.Drawing.Point(542, 321)
        Me.GrigliaDistintaBaseArticoloDaProdurre.MultiSelect = False
        Me.GrigliaDistintaBaseArticoloDaProdurre.Name = "GrigliaDistintaBaseArticoloDaProdurre"
        Me.GrigliaDistintaBaseArticoloDaProdurre.RowHeadersVisible = False
        Me.GrigliaDistintaBaseArticoloDaProdurre.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaDistintaBaseArticoloDaProdurre.Size = New System.Drawing.Size(498, 158)
        Me.GrigliaDistintaBaseArticoloDaProdurre.TabIndex = 267
        Me.GrigliaDistintaBaseArticoloDaProdurre.TabStop = False
        Me.GrigliaDistintaBaseArticoloDaProdurre.Visible = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(3, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1061, 16)
        Me.Label13.TabIndex = 266
        Me.Label13.Text = "Componenti"
        '
        'GrigliaComponenti
        '
        Me.GrigliaComponenti.AllowUserToAddRows = False
        Me.GrigliaComponenti.AllowUserToDeleteRows = False
        Me.GrigliaComponenti.AllowUserToResizeColumns = False
        Me.GrigliaComponenti.AllowUserToResizeRows = False
        Me.GrigliaComponenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaComponenti.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaComponenti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaComponenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaComponenti.DefaultCellStyle = DataGridViewCellStyle4
        Me.GrigliaComponenti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaComponenti.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaComponenti.Location = New System.Drawing.Point(3, 28)
        Me.GrigliaComponenti.MultiSelect = False
        Me.GrigliaComponenti.Name = "GrigliaComponenti"
        Me.GrigliaComponenti.RowHeadersVisible = False
        Me.GrigliaComponenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaComponenti.Size = New System.Drawing.Size(1061, 463)
        Me.GrigliaComponenti.TabIndex = 2
        Me.GrigliaComponenti.TabStop = False
        '
        'StatoSchedaProduzione
        '
        Me.StatoSchedaProduzione.AutoSize = True
        Me.StatoSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoSchedaProduzione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StatoSchedaProduzione.Location = New System.Drawing.Point(3, 34)
        Me.StatoSchedaProduzione.Name = "StatoSchedaProduzione"
        Me.StatoSchedaProduzione.Size = New System.Drawing.Size(122, 15)
        Me.StatoSchedaProduzione.TabIndex = 186
        Me.StatoSchedaProduzione.Text = "STATO PRODUZIONE"
        '
        'GroupBoxStatoSchedaPrenotazione
        '
        Me.GroupBoxStatoSchedaPrenotazione.Controls.Add(Me.Label2)
        Me.GroupBoxStatoSchedaPrenotazione.Controls.Add(Me.StatoSchedaProduzione)
        Me.GroupBoxStatoSchedaPrenotazione.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxStatoSchedaPrenotazione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxStatoSchedaPrenotazione.Location = New System.Drawing.Point(4, 187)
        Me.GroupBoxStatoSchedaPrenotazione.Name = "GroupBoxStatoSchedaPrenotazione"
        Me.GroupBoxStatoSchedaPrenotazione.Size = New System.Drawing.Size(183, 54)
        Me.GroupBoxStatoSchedaPrenotazione.TabIndex = 187
        Me.GroupBoxStatoSchedaPrenotazione.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(177, 19)
        Me.Label2.TabIndex = 270
        Me.Label2.Text = "Stato"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxCosto
        '
        Me.GroupBoxCosto.Controls.Add(Me.Label1)
        Me.GroupBoxCosto.Controls.Add(Me.CostoProduzione)
        Me.GroupBoxCosto.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCosto.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxCosto.Location = New System.Drawing.Point(4, 282)
        Me.GroupBoxCosto.Name = "GroupBoxCosto"
        Me.GroupBoxCosto.Size = New System.Drawing.Size(183, 54)
        Me.GroupBoxCosto.TabIndex = 215
        Me.GroupBoxCosto.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 19)
        Me.Label1.TabIndex = 271
        Me.Label1.Text = "Costo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CostoProduzione
        '
        Me.CostoProduzione.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CostoProduzione.ForeColor = System.Drawing.Color.Gray
        Me.CostoProduzione.Location = New System.Drawing.Point(3, 33)
        Me.CostoProduzione.Name = "CostoProduzione"
        Me.CostoProduzione.Size = New System.Drawing.Size(174, 16)
        Me.CostoProduzione.TabIndex = 186
        Me.CostoProduzione.Text = "0,00 €"
        Me.CostoProduzione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxInfoProduzione
        '
        Me.GroupBoxInfoProduzione.Controls.Add(Me.InfoProduzione)
        Me.GroupBoxInfoProduzione.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxInfoProduzione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxInfoProduzione.Location = New System.Drawing.Point(4, 239)
        Me.GroupBoxInfoProduzione.Name = "GroupBoxInfoProduzione"
        Me.GroupBoxInfoProduzione.Size = New System.Drawing.Size(183, 45)
        Me.GroupBoxInfoProduzione.TabIndex = 214
        Me.GroupBoxInfoProduzione.TabStop = False
        '
        'InfoProduzione
        '
        Me.InfoProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoProduzione.ForeColor = System.Drawing.Color.Gray
        Me.InfoProduzione.Location = New System.Drawing.Point(6, 11)
        Me.InfoProduzione.Name = "InfoProduzione"
        Me.InfoProduzione.Size = New System.Drawing.Size(173, 30)
        Me.InfoProduzione.TabIndex = 209
        Me.InfoProduzione.Text = "Info ....."
        Me.InfoProduzione.Visible = False
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        Me.GroupBoxMagazzino.Font = New System.Drawing.Font("Arial", 3.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxMagazzino.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(4, 134)
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(183, 55)
        Me.GroupBoxMagazzino.TabIndex = 262
        Me.GroupBoxMagazzino.TabStop = False
        '
        'Magazzino
        '
        Me.Magazzino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Magazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Magazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Magazzino.Enabled = False
        Me.Magazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Magazzino.FormattingEnabled = True
        Me.Magazzino.ItemHeight = 15
        Me.Magazzino.Location = New System.Drawing.Point(4, 28)
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Size = New System.Drawing.Size(175, 23)
        Me.Magazzino.TabIndex = 0
        Me.Magazzino.TabStop = False
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMagazzino.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.LabelMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMagazzino.ForeColor = System.Drawing.Color.White
        Me.LabelMagazzino.Location = New System.Drawing.Point(4, 7)
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Size = New System.Drawing.Size(175, 19)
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
        Me.CodiceMagazzino.Location = New System.Drawing.Point(104, 28)
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Size = New System.Drawing.Size(39, 23)
        Me.CodiceMagazzino.TabIndex = 263
        Me.CodiceMagazzino.Visible = False
        '
        'GroupBoxLotto
        '
        Me.GroupBoxLotto.Controls.Add(Me.Label12)
        Me.GroupBoxLotto.Controls.Add(Me.ScadenzaLotto)
        Me.GroupBoxLotto.Controls.Add(Me.NumeroLotto)
        Me.GroupBoxLotto.Controls.Add(Me.Label10)
        Me.GroupBoxLotto.Enabled = False
        Me.GroupBoxLotto.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxLotto.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxLotto.Location = New System.Drawing.Point(4, 334)
        Me.GroupBoxLotto.Name = "GroupBoxLotto"
        Me.GroupBoxLotto.Size = New System.Drawing.Size(183, 104)
        Me.GroupBoxLotto.TabIndex = 264
        Me.GroupBoxLotto.TabStop = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(3, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(177, 19)
        Me.Label12.TabIndex = 273
        Me.Label12.Text = "Scadenza"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScadenzaLotto
        '
        Me.ScadenzaLotto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScadenzaLotto.BackColor = System.Drawing.Color.White
        Me.ScadenzaLotto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadenzaLotto.Location = New System.Drawing.Point(3, 77)
        Me.ScadenzaLotto.Multiline = True
        Me.ScadenzaLotto.Name = "ScadenzaLotto"
        Me.ScadenzaLotto.Size = New System.Drawing.Size(177, 23)
        Me.ScadenzaLotto.TabIndex = 272
        Me.ScadenzaLotto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumeroLotto
        '
        Me.NumeroLotto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumeroLotto.BackColor = System.Drawing.Color.White
        Me.NumeroLotto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroLotto.Location = New System.Drawing.Point(3, 31)
        Me.NumeroLotto.Multiline = True
        Me.NumeroLotto.Name = "NumeroLotto"
        Me.NumeroLotto.Size = New System.Drawing.Size(177, 23)
        Me.NumeroLotto.TabIndex = 271
        Me.NumeroLotto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(3, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(177, 19)
        Me.Label10.TabIndex = 270
        Me.Label10.Text = "N° Lotto"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Indietro, Me.Avanti, Me.Allegati, Me.SalvaSchedaProduzione, Me.CancellaSchedaProduzione, Me.NuovoSchedaProduzione, Me.Stampa, Me.RiallineaPrezzi, Me.Produci})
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
        'SalvaSchedaProduzione
        '
        Me.SalvaSchedaProduzione.AutoSize = False
        Me.SalvaSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalvaSchedaProduzione.ForeColor = System.Drawing.Color.Black
        Me.SalvaSchedaProduzione.Image = CType(resources.GetObject("SalvaSchedaProduzione.Image"), System.Drawing.Image)
        Me.SalvaSchedaProduzione.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SalvaSchedaProduzione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SalvaSchedaProduzione.Name = "SalvaSchedaProduzione"
        Me.SalvaSchedaProduzione.Size = New System.Drawing.Size(80, 50)
        Me.SalvaSchedaProduzione.Text = "Crea"
        Me.SalvaSchedaProduzione.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SalvaSchedaProduzione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CancellaSchedaProduzione
        '
        Me.CancellaSchedaProduzione.AutoSize = False
        Me.CancellaSchedaProduzione.Enabled = False
        Me.CancellaSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaSchedaProduzione.ForeColor = System.Drawing.Color.Black
        Me.CancellaSchedaProduzione.Image = CType(resources.GetObject("CancellaSchedaProduzione.Image"), System.Drawing.Image)
        Me.CancellaSchedaProduzione.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancellaSchedaProduzione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CancellaSchedaProduzione.Name = "CancellaSchedaProduzione"
        Me.CancellaSchedaProduzione.Size = New System.Drawing.Size(80, 50)
        Me.CancellaSchedaProduzione.Text = "Cancella"
        Me.CancellaSchedaProduzione.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancellaSchedaProduzione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NuovoSchedaProduzione
        '
        Me.NuovoSchedaProduzione.AutoSize = False
        Me.NuovoSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuovoSchedaProduzione.ForeColor = System.Drawing.Color.Black
        Me.NuovoSchedaProduzione.Image = CType(resources.GetObject("NuovoSchedaProduzione.Image"), System.Drawing.Image)
        Me.NuovoSchedaProduzione.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NuovoSchedaProduzione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NuovoSchedaProduzione.Name = "NuovoSchedaProduzione"
        Me.NuovoSchedaProduzione.Size = New System.Drawing.Size(80, 50)
        Me.NuovoSchedaProduzione.Text = "Nuovo"
        Me.NuovoSchedaProduzione.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NuovoSchedaProduzione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.RiallineaPrezzi.Size = New System.Drawing.Size(100, 50)
        Me.RiallineaPrezzi.Text = "Aggiorna Prezzi"
        Me.RiallineaPrezzi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RiallineaPrezzi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Produci
        '
        Me.Produci.AutoSize = False
        Me.Produci.Enabled = False
        Me.Produci.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Produci.ForeColor = System.Drawing.Color.Black
        Me.Produci.Image = CType(resources.GetObject("Produci.Image"), System.Drawing.Image)
        Me.Produci.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Produci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Produci.Name = "Produci"
        Me.Produci.Size = New System.Drawing.Size(120, 50)
        Me.Produci.Text = "« Produci Articolo»"
        Me.Produci.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Produci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Produci.Visible = False
        '
        'ImmagineAllegati0
        '
        Me.ImmagineAllegati0.Image = CType(resources.GetObject("ImmagineAllegati0.Image"), System.Drawing.Image)
        Me.ImmagineAllegati0.Location = New System.Drawing.Point(1035, 11)
        Me.ImmagineAllegati0.Name = "ImmagineAllegati0"
        Me.ImmagineAllegati0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati0.TabIndex = 307
        Me.ImmagineAllegati0.TabStop = False
        Me.ImmagineAllegati0.Visible = False
        '
        'ImmagineAllegati1
        '
        Me.ImmagineAllegati1.Image = CType(resources.GetObject("ImmagineAllegati1.Image"), System.Drawing.Image)
        Me.ImmagineAllegati1.Location = New System.Drawing.Point(840, -4)
        Me.ImmagineAllegati1.Name = "ImmagineAllegati1"
        Me.ImmagineAllegati1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati1.TabIndex = 306
        Me.ImmagineAllegati1.TabStop = False
        Me.ImmagineAllegati1.Visible = False
        '
        'ImmagineStampa0
        '
        Me.ImmagineStampa0.Image = CType(resources.GetObject("ImmagineStampa0.Image"), System.Drawing.Image)
        Me.ImmagineStampa0.Location = New System.Drawing.Point(885, 12)
        Me.ImmagineStampa0.Name = "ImmagineStampa0"
        Me.ImmagineStampa0.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa0.TabIndex = 305
        Me.ImmagineStampa0.TabStop = False
        Me.ImmagineStampa0.Visible = False
        '
        'ImmagineStampa1
        '
        Me.ImmagineStampa1.Image = CType(resources.GetObject("ImmagineStampa1.Image"), System.Drawing.Image)
        Me.ImmagineStampa1.Location = New System.Drawing.Point(836, 12)
        Me.ImmagineStampa1.Name = "ImmagineStampa1"
        Me.ImmagineStampa1.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa1.TabIndex = 304
        Me.ImmagineStampa1.TabStop = False
        Me.ImmagineStampa1.Visible = False
        '
        'ImmagineCancella0
        '
        Me.ImmagineCancella0.Image = CType(resources.GetObject("ImmagineCancella0.Image"), System.Drawing.Image)
        Me.ImmagineCancella0.Location = New System.Drawing.Point(796, 11)
        Me.ImmagineCancella0.Name = "ImmagineCancella0"
        Me.ImmagineCancella0.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella0.TabIndex = 303
        Me.ImmagineCancella0.TabStop = False
        Me.ImmagineCancella0.Visible = False
        '
        'ImmagineCancella1
        '
        Me.ImmagineCancella1.Image = CType(resources.GetObject("ImmagineCancella1.Image"), System.Drawing.Image)
        Me.ImmagineCancella1.Location = New System.Drawing.Point(1078, 10)
        Me.ImmagineCancella1.Name = "ImmagineCancella1"
        Me.ImmagineCancella1.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella1.TabIndex = 302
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
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(794, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(407, 43)
        Me.LabelMenuTitolo.TabIndex = 301
        Me.LabelMenuTitolo.Text = "» scheda produzione ..."
        '
        'ImmagineAllegati
        '
        Me.ImmagineAllegati.Image = CType(resources.GetObject("ImmagineAllegati.Image"), System.Drawing.Image)
        Me.ImmagineAllegati.Location = New System.Drawing.Point(798, -4)
        Me.ImmagineAllegati.Name = "ImmagineAllegati"
        Me.ImmagineAllegati.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati.TabIndex = 300
        Me.ImmagineAllegati.TabStop = False
        Me.ImmagineAllegati.Visible = False
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1266, 6)
        Me.ProgressBarMenu.TabIndex = 308
        '
        'CodiceSchedaProduzione
        '
        Me.CodiceSchedaProduzione.BackColor = System.Drawing.SystemColors.Info
        Me.CodiceSchedaProduzione.Enabled = False
        Me.CodiceSchedaProduzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CodiceSchedaProduzione.Location = New System.Drawing.Point(5, 30)
        Me.CodiceSchedaProduzione.Name = "CodiceSchedaProduzione"
        Me.CodiceSchedaProduzione.Size = New System.Drawing.Size(43, 21)
        Me.CodiceSchedaProduzione.TabIndex = 309
        Me.CodiceSchedaProduzione.Text = "SP"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Indice)
        Me.GroupBox2.Controls.Add(Me.CodiceSchedaProduzione)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.NumeroSchedaProduzione)
        Me.GroupBox2.Controls.Add(Me.TipoSchedaProduzione)
        Me.GroupBox2.Controls.Add(Me.DataSchedaProduzione)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox2.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(183, 79)
        Me.GroupBox2.TabIndex = 309
        Me.GroupBox2.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(3, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(177, 16)
        Me.Label14.TabIndex = 263
        Me.Label14.Text = "Dati Generali"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImmagineProduci0
        '
        Me.ImmagineProduci0.Image = CType(resources.GetObject("ImmagineProduci0.Image"), System.Drawing.Image)
        Me.ImmagineProduci0.Location = New System.Drawing.Point(982, 11)
        Me.ImmagineProduci0.Name = "ImmagineProduci0"
        Me.ImmagineProduci0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineProduci0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineProduci0.TabIndex = 311
        Me.ImmagineProduci0.TabStop = False
        Me.ImmagineProduci0.Visible = False
        '
        'ImmagineProduci1
        '
        Me.ImmagineProduci1.Image = CType(resources.GetObject("ImmagineProduci1.Image"), System.Drawing.Image)
        Me.ImmagineProduci1.Location = New System.Drawing.Point(933, 11)
        Me.ImmagineProduci1.Name = "ImmagineProduci1"
        Me.ImmagineProduci1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineProduci1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineProduci1.TabIndex = 310
        Me.ImmagineProduci1.TabStop = False
        Me.ImmagineProduci1.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.PictureBox3)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(4, 523)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(183, 159)
        Me.GroupBox6.TabIndex = 312
        Me.GroupBox6.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 111)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(115, 45)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 214
        Me.PictureBox3.TabStop = False
        '
        'UnaRigaPerUnita
        '
        Me.UnaRigaPerUnita.AutoSize = True
        Me.UnaRigaPerUnita.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UnaRigaPerUnita.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UnaRigaPerUnita.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnaRigaPerUnita.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.UnaRigaPerUnita.Location = New System.Drawing.Point(51, 32)
        Me.UnaRigaPerUnita.Name = "UnaRigaPerUnita"
        Me.UnaRigaPerUnita.Size = New System.Drawing.Size(126, 19)
        Me.UnaRigaPerUnita.TabIndex = 215
        Me.UnaRigaPerUnita.Text = "Una riga per unità"
        Me.UnaRigaPerUnita.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(4, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 30)
        Me.Label5.TabIndex = 216
        Me.Label5.Text = "(al fine di poter inserire un lotto per ogni quantità)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxOpzioni
        '
        Me.GroupBoxOpzioni.Controls.Add(Me.Label5)
        Me.GroupBoxOpzioni.Controls.Add(Me.Label8)
        Me.GroupBoxOpzioni.Controls.Add(Me.UnaRigaPerUnita)
        Me.GroupBoxOpzioni.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxOpzioni.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxOpzioni.Location = New System.Drawing.Point(4, 436)
        Me.GroupBoxOpzioni.Name = "GroupBoxOpzioni"
        Me.GroupBoxOpzioni.Size = New System.Drawing.Size(183, 89)
        Me.GroupBoxOpzioni.TabIndex = 313
        Me.GroupBoxOpzioni.TabStop = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(3, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(177, 19)
        Me.Label8.TabIndex = 270
        Me.Label8.Text = "Opzioni"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_SchedaProduzione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.ImmagineProduci0)
        Me.Controls.Add(Me.ImmagineProduci1)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.ImmagineAllegati0)
        Me.Controls.Add(Me.ImmagineAllegati1)
        Me.Controls.Add(Me.ImmagineStampa0)
        Me.Controls.Add(Me.ImmagineStampa1)
        Me.Controls.Add(Me.ImmagineCancella0)
        Me.Controls.Add(Me.ImmagineCancella1)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ImmagineAllegati)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBoxMagazzino)
        Me.Controls.Add(Me.GroupBoxDatiArticolo)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxStatoSchedaPrenotazione)
        Me.Controls.Add(Me.GroupBoxInfoProduzione)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxCosto)
        Me.Controls.Add(Me.GroupBoxLotto)
        Me.Controls.Add(Me.GroupBoxOpzioni)
        Me.Controls.Add(Me.GroupBox6)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_SchedaProduzione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheda Produzione"
        Me.GroupBoxDatiArticolo.ResumeLayout(False)
        Me.GroupBoxDatiArticolo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GrigliaDistintaBaseArticoloDaProdurre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaComponenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxStatoSchedaPrenotazione.ResumeLayout(False)
        Me.GroupBoxStatoSchedaPrenotazione.PerformLayout()
        Me.GroupBoxCosto.ResumeLayout(False)
        Me.GroupBoxInfoProduzione.ResumeLayout(False)
        Me.GroupBoxMagazzino.ResumeLayout(False)
        Me.GroupBoxLotto.ResumeLayout(False)
        Me.GroupBoxLotto.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ImmagineAllegati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ImmagineProduci0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineProduci1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxOpzioni.ResumeLayout(False)
        Me.GroupBoxOpzioni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
