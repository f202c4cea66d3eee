Partial Class F_MovimentiMagazzino
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MovimentiMagazzino))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.GrigliaTemp = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SoloMovimentati = New System.Windows.Forms.RadioButton()
        Me.Tutti = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.LabelDal = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.DescrizioneArticolo = New System.Windows.Forms.TextBox()
        Me.CodiceArticolo = New System.Windows.Forms.TextBox()
        Me.CodiceRagioneSociale = New System.Windows.Forms.TextBox()
        Me.IndiceAnagrafica = New System.Windows.Forms.ComboBox()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.GroupBoxCampiRinominabili = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelRagioneSociale = New System.Windows.Forms.Label()
        Me.LabelCodiceRagioneSociale = New System.Windows.Forms.Label()
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerticaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrizzontaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Aggiorna = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificaERiallineaGiacenze = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ImmagineRiallineaMagazzino0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineRiallineaMagazzino1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.VisualizzaDatiLotto = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CodiceDocumento = New System.Windows.Forms.ComboBox()
        Me.TipoDocumento = New System.Windows.Forms.TextBox()
        Me.Doc = New System.Windows.Forms.ComboBox()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBoxCampiRinominabili.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBoxMagazzino.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        CType(Me.ImmagineRiallineaMagazzino0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineRiallineaMagazzino1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Griglia)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox4.Location = New System.Drawing.Point(204, 54)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1056, 628)
        Me.GroupBox4.TabIndex = 216
        Me.GroupBox4.TabStop = False
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeColumns = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Griglia.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Griglia.DefaultCellStyle = DataGridViewCellStyle1
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(4, 11)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Griglia.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(1048, 613)
        Me.Griglia.TabIndex = 2
        Me.Griglia.TabStop = False
        '
        'GrigliaTemp
        '
        Me.GrigliaTemp.AllowUserToAddRows = False
        Me.GrigliaTemp.AllowUserToDeleteRows = False
        Me.GrigliaTemp.AllowUserToResizeColumns = False
        Me.GrigliaTemp.AllowUserToResizeRows = False
        Me.GrigliaTemp.BackgroundColor = System.Drawing.Color.LightGray
        Me.GrigliaTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaTemp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GrigliaTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaTemp.DefaultCellStyle = DataGridViewCellStyle3
        Me.GrigliaTemp.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaTemp.Location = New System.Drawing.Point(13, 20)
        Me.GrigliaTemp.MultiSelect = False
        Me.GrigliaTemp.Name = "GrigliaTemp"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaTemp.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GrigliaTemp.RowHeadersVisible = False
        Me.GrigliaTemp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaTemp.Size = New System.Drawing.Size(155, 83)
        Me.GrigliaTemp.TabIndex = 232
        Me.GrigliaTemp.TabStop = False
        Me.GrigliaTemp.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GrigliaTemp)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 565)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 117)
        Me.GroupBox1.TabIndex = 218
        Me.GroupBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 67)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(115, 45)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 233
        Me.PictureBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SoloMovimentati)
        Me.GroupBox3.Controls.Add(Me.Tutti)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(194, 60)
        Me.GroupBox3.TabIndex = 218
        Me.GroupBox3.TabStop = False
        '
        'SoloMovimentati
        '
        Me.SoloMovimentati.AutoSize = True
        Me.SoloMovimentati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloMovimentati.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloMovimentati.ForeColor = System.Drawing.Color.Silver
        Me.SoloMovimentati.Location = New System.Drawing.Point(6, 33)
        Me.SoloMovimentati.Name = "SoloMovimentati"
        Me.SoloMovimentati.Size = New System.Drawing.Size(113, 21)
        Me.SoloMovimentati.TabIndex = 2
        Me.SoloMovimentati.Text = "Movimentati"
        Me.SoloMovimentati.UseVisualStyleBackColor = True
        '
        'Tutti
        '
        Me.Tutti.AutoSize = True
        Me.Tutti.Checked = True
        Me.Tutti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tutti.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tutti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tutti.Location = New System.Drawing.Point(6, 12)
        Me.Tutti.Name = "Tutti"
        Me.Tutti.Size = New System.Drawing.Size(58, 21)
        Me.Tutti.TabIndex = 0
        Me.Tutti.TabStop = True
        Me.Tutti.Text = "Tutti"
        Me.Tutti.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LabelAl)
        Me.GroupBox5.Controls.Add(Me.LabelDal)
        Me.GroupBox5.Controls.Add(Me.Al)
        Me.GroupBox5.Controls.Add(Me.Dal)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 171)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(194, 37)
        Me.GroupBox5.TabIndex = 219
        Me.GroupBox5.TabStop = False
        '
        'LabelAl
        '
        Me.LabelAl.BackColor = System.Drawing.Color.White
        Me.LabelAl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelAl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAl.ForeColor = System.Drawing.Color.Silver
        Me.LabelAl.Location = New System.Drawing.Point(101, 12)
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Size = New System.Drawing.Size(88, 18)
        Me.LabelAl.TabIndex = 277
        Me.LabelAl.Text = "Al ..."
        Me.LabelAl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDal
        '
        Me.LabelDal.BackColor = System.Drawing.Color.White
        Me.LabelDal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDal.ForeColor = System.Drawing.Color.Silver
        Me.LabelDal.Location = New System.Drawing.Point(6, 12)
        Me.LabelDal.Name = "LabelDal"
        Me.LabelDal.Size = New System.Drawing.Size(88, 18)
        Me.LabelDal.TabIndex = 276
        Me.LabelDal.Text = "Dal ..."
        Me.LabelDal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Al
        '
        Me.Al.BackColor = System.Drawing.Color.White
        Me.Al.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Al.Location = New System.Drawing.Point(98, 11)
        Me.Al.Name = "Al"
        Me.Al.Size = New System.Drawing.Size(92, 21)
        Me.Al.TabIndex = 183
        Me.Al.TabStop = False
        Me.Al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Dal
        '
        Me.Dal.BackColor = System.Drawing.Color.White
        Me.Dal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dal.Location = New System.Drawing.Point(5, 11)
        Me.Dal.Name = "Dal"
        Me.Dal.Size = New System.Drawing.Size(92, 21)
        Me.Dal.TabIndex = 182
        Me.Dal.TabStop = False
        Me.Dal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.LabelDescrizione)
        Me.GroupBox6.Controls.Add(Me.LabelCodice)
        Me.GroupBox6.Controls.Add(Me.DescrizioneArticolo)
        Me.GroupBox6.Controls.Add(Me.CodiceArticolo)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 206)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(194, 74)
        Me.GroupBox6.TabIndex = 222
        Me.GroupBox6.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(4, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(186, 15)
        Me.Label3.TabIndex = 238
        Me.Label3.Text = "Articolo"
        '
        'LabelDescrizione
        '
        Me.LabelDescrizione.BackColor = System.Drawing.Color.White
        Me.LabelDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDescrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrizione.ForeColor = System.Drawing.Color.Silver
        Me.LabelDescrizione.Location = New System.Drawing.Point(6, 50)
        Me.LabelDescrizione.Name = "LabelDescrizione"
        Me.LabelDescrizione.Size = New System.Drawing.Size(182, 18)
        Me.LabelDescrizione.TabIndex = 235
        Me.LabelDescrizione.Text = "Descrizione Articolo ..."
        Me.LabelDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodice
        '
        Me.LabelCodice.BackColor = System.Drawing.Color.White
        Me.LabelCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodice.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodice.Location = New System.Drawing.Point(5, 28)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(66, 18)
        Me.LabelCodice.TabIndex = 234
        Me.LabelCodice.Text = "Codice ..."
        Me.LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DescrizioneArticolo
        '
        Me.DescrizioneArticolo.BackColor = System.Drawing.Color.White
        Me.DescrizioneArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrizioneArticolo.Location = New System.Drawing.Point(4, 49)
        Me.DescrizioneArticolo.Name = "DescrizioneArticolo"
        Me.DescrizioneArticolo.Size = New System.Drawing.Size(186, 21)
        Me.DescrizioneArticolo.TabIndex = 233
        Me.DescrizioneArticolo.TabStop = False
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.BackColor = System.Drawing.Color.White
        Me.CodiceArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceArticolo.Location = New System.Drawing.Point(4, 27)
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Size = New System.Drawing.Size(68, 21)
        Me.CodiceArticolo.TabIndex = 232
        Me.CodiceArticolo.TabStop = False
        '
        'CodiceRagioneSociale
        '
        Me.CodiceRagioneSociale.BackColor = System.Drawing.Color.White
        Me.CodiceRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceRagioneSociale.Location = New System.Drawing.Point(4, 27)
        Me.CodiceRagioneSociale.Name = "CodiceRagioneSociale"
        Me.CodiceRagioneSociale.Size = New System.Drawing.Size(70, 21)
        Me.CodiceRagioneSociale.TabIndex = 230
        Me.CodiceRagioneSociale.TabStop = False
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.BackColor = System.Drawing.Color.Red
        Me.IndiceAnagrafica.FormattingEnabled = True
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(112, 26)
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(48, 23)
        Me.IndiceAnagrafica.TabIndex = 225
        Me.IndiceAnagrafica.TabStop = False
        Me.IndiceAnagrafica.Visible = False
        '
        'RagioneSociale
        '
        Me.RagioneSociale.BackColor = System.Drawing.Color.White
        Me.RagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale.FormattingEnabled = True
        Me.RagioneSociale.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RagioneSociale.IntegralHeight = False
        Me.RagioneSociale.ItemHeight = 15
        Me.RagioneSociale.Location = New System.Drawing.Point(4, 49)
        Me.RagioneSociale.MaxLength = 255
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(185, 23)
        Me.RagioneSociale.TabIndex = 223
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Label2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        Me.GroupBoxCampiRinominabili.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(4, 404)
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(194, 130)
        Me.GroupBoxCampiRinominabili.TabIndex = 225
        Me.GroupBoxCampiRinominabili.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(186, 15)
        Me.Label2.TabIndex = 237
        Me.Label2.Text = "Gruppi"
        '
        'LabelCampo4
        '
        Me.LabelCampo4.BackColor = System.Drawing.Color.White
        Me.LabelCampo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo4.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo4.Location = New System.Drawing.Point(8, 104)
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Size = New System.Drawing.Size(164, 18)
        Me.LabelCampo4.TabIndex = 236
        Me.LabelCampo4.Text = "Campo 4 ..."
        Me.LabelCampo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo3
        '
        Me.LabelCampo3.BackColor = System.Drawing.Color.White
        Me.LabelCampo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo3.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo3.Location = New System.Drawing.Point(8, 80)
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Size = New System.Drawing.Size(164, 18)
        Me.LabelCampo3.TabIndex = 235
        Me.LabelCampo3.Text = "Campo 3 ..."
        Me.LabelCampo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo2
        '
        Me.LabelCampo2.BackColor = System.Drawing.Color.White
        Me.LabelCampo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo2.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo2.Location = New System.Drawing.Point(8, 54)
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Size = New System.Drawing.Size(164, 18)
        Me.LabelCampo2.TabIndex = 234
        Me.LabelCampo2.Text = "Campo 2 ..."
        Me.LabelCampo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo1
        '
        Me.LabelCampo1.BackColor = System.Drawing.Color.White
        Me.LabelCampo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo1.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo1.Location = New System.Drawing.Point(8, 29)
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Size = New System.Drawing.Size(164, 18)
        Me.LabelCampo1.TabIndex = 233
        Me.LabelCampo1.Text = "Campo 1 ..."
        Me.LabelCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Campo4
        '
        Me.Campo4.BackColor = System.Drawing.Color.White
        Me.Campo4.FormattingEnabled = True
        Me.Campo4.IntegralHeight = False
        Me.Campo4.Location = New System.Drawing.Point(4, 102)
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Size = New System.Drawing.Size(186, 23)
        Me.Campo4.TabIndex = 3
        '
        'Campo3
        '
        Me.Campo3.BackColor = System.Drawing.Color.White
        Me.Campo3.FormattingEnabled = True
        Me.Campo3.IntegralHeight = False
        Me.Campo3.Location = New System.Drawing.Point(4, 77)
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Size = New System.Drawing.Size(186, 23)
        Me.Campo3.TabIndex = 2
        '
        'Campo2
        '
        Me.Campo2.BackColor = System.Drawing.Color.White
        Me.Campo2.FormattingEnabled = True
        Me.Campo2.IntegralHeight = False
        Me.Campo2.Location = New System.Drawing.Point(4, 52)
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Size = New System.Drawing.Size(186, 23)
        Me.Campo2.TabIndex = 1
        '
        'Campo1
        '
        Me.Campo1.BackColor = System.Drawing.Color.White
        Me.Campo1.FormattingEnabled = True
        Me.Campo1.IntegralHeight = False
        Me.Campo1.Location = New System.Drawing.Point(4, 27)
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Size = New System.Drawing.Size(186, 23)
        Me.Campo1.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.IndiceAnagrafica)
        Me.GroupBox7.Controls.Add(Me.LabelRagioneSociale)
        Me.GroupBox7.Controls.Add(Me.LabelCodiceRagioneSociale)
        Me.GroupBox7.Controls.Add(Me.CodiceRagioneSociale)
        Me.GroupBox7.Controls.Add(Me.RagioneSociale)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox7.Location = New System.Drawing.Point(4, 278)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(194, 77)
        Me.GroupBox7.TabIndex = 231
        Me.GroupBox7.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 15)
        Me.Label1.TabIndex = 271
        Me.Label1.Text = "Cliente / Fornitore"
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.BackColor = System.Drawing.Color.White
        Me.LabelRagioneSociale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSociale.ForeColor = System.Drawing.Color.Silver
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(5, 50)
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(166, 21)
        Me.LabelRagioneSociale.TabIndex = 270
        Me.LabelRagioneSociale.Text = "Ragione Sociale ..."
        Me.LabelRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodiceRagioneSociale
        '
        Me.LabelCodiceRagioneSociale.BackColor = System.Drawing.Color.White
        Me.LabelCodiceRagioneSociale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceRagioneSociale.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodiceRagioneSociale.Location = New System.Drawing.Point(6, 28)
        Me.LabelCodiceRagioneSociale.Name = "LabelCodiceRagioneSociale"
        Me.LabelCodiceRagioneSociale.Size = New System.Drawing.Size(65, 19)
        Me.LabelCodiceRagioneSociale.TabIndex = 269
        Me.LabelCodiceRagioneSociale.Text = "Codice ..."
        Me.LabelCodiceRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        Me.GroupBoxMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxMagazzino.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(4, 112)
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(194, 61)
        Me.GroupBoxMagazzino.TabIndex = 262
        Me.GroupBoxMagazzino.TabStop = False
        '
        'CodiceMagazzino
        '
        Me.CodiceMagazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceMagazzino.FormattingEnabled = True
        Me.CodiceMagazzino.Location = New System.Drawing.Point(120, 34)
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Size = New System.Drawing.Size(39, 23)
        Me.CodiceMagazzino.TabIndex = 263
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
        Me.Magazzino.Location = New System.Drawing.Point(4, 33)
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Size = New System.Drawing.Size(186, 23)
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
        Me.LabelMagazzino.Location = New System.Drawing.Point(4, 12)
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Size = New System.Drawing.Size(186, 19)
        Me.LabelMagazzino.TabIndex = 149
        Me.LabelMagazzino.Text = "Magazzino"
        Me.LabelMagazzino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Stampa, Me.Aggiorna, Me.VerificaERiallineaGiacenze})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 284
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
        'Stampa
        '
        Me.Stampa.AutoSize = False
        Me.Stampa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerticaleToolStripMenuItem, Me.OrizzontaleToolStripMenuItem})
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
        'VerticaleToolStripMenuItem
        '
        Me.VerticaleToolStripMenuItem.Name = "VerticaleToolStripMenuItem"
        Me.VerticaleToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.VerticaleToolStripMenuItem.Text = "Verticale"
        '
        'OrizzontaleToolStripMenuItem
        '
        Me.OrizzontaleToolStripMenuItem.Name = "OrizzontaleToolStripMenuItem"
        Me.OrizzontaleToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.OrizzontaleToolStripMenuItem.Text = "Orizzontale"
        '
        'Aggiorna
        '
        Me.Aggiorna.AutoSize = False
        Me.Aggiorna.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aggiorna.ForeColor = System.Drawing.Color.Black
        Me.Aggiorna.Image = CType(resources.GetObject("Aggiorna.Image"), System.Drawing.Image)
        Me.Aggiorna.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Aggiorna.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Size = New System.Drawing.Size(100, 50)
        Me.Aggiorna.Text = "Aggiorna Dati"
        Me.Aggiorna.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Aggiorna.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'VerificaERiallineaGiacenze
        '
        Me.VerificaERiallineaGiacenze.AutoSize = False
        Me.VerificaERiallineaGiacenze.Enabled = False
        Me.VerificaERiallineaGiacenze.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerificaERiallineaGiacenze.ForeColor = System.Drawing.Color.Black
        Me.VerificaERiallineaGiacenze.Image = CType(resources.GetObject("VerificaERiallineaGiacenze.Image"), System.Drawing.Image)
        Me.VerificaERiallineaGiacenze.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.VerificaERiallineaGiacenze.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VerificaERiallineaGiacenze.Name = "VerificaERiallineaGiacenze"
        Me.VerificaERiallineaGiacenze.Size = New System.Drawing.Size(110, 50)
        Me.VerificaERiallineaGiacenze.Text = "Riallinea Q.tà..."
        Me.VerificaERiallineaGiacenze.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.VerificaERiallineaGiacenze.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(754, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(447, 43)
        Me.LabelMenuTitolo.TabIndex = 301
        Me.LabelMenuTitolo.Text = "» movimenti magazzino ..."
        '
        'ImmagineRiallineaMagazzino0
        '
        Me.ImmagineRiallineaMagazzino0.Image = CType(resources.GetObject("ImmagineRiallineaMagazzino0.Image"), System.Drawing.Image)
        Me.ImmagineRiallineaMagazzino0.Location = New System.Drawing.Point(583, 3)
        Me.ImmagineRiallineaMagazzino0.Name = "ImmagineRiallineaMagazzino0"
        Me.ImmagineRiallineaMagazzino0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineRiallineaMagazzino0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineRiallineaMagazzino0.TabIndex = 308
        Me.ImmagineRiallineaMagazzino0.TabStop = False
        Me.ImmagineRiallineaMagazzino0.Visible = False
        '
        'ImmagineRiallineaMagazzino1
        '
        Me.ImmagineRiallineaMagazzino1.Image = CType(resources.GetObject("ImmagineRiallineaMagazzino1.Image"), System.Drawing.Image)
        Me.ImmagineRiallineaMagazzino1.Location = New System.Drawing.Point(544, 3)
        Me.ImmagineRiallineaMagazzino1.Name = "ImmagineRiallineaMagazzino1"
        Me.ImmagineRiallineaMagazzino1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineRiallineaMagazzino1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineRiallineaMagazzino1.TabIndex = 307
        Me.ImmagineRiallineaMagazzino1.TabStop = False
        Me.ImmagineRiallineaMagazzino1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VisualizzaDatiLotto)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 531)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(194, 37)
        Me.GroupBox2.TabIndex = 309
        Me.GroupBox2.TabStop = False
        '
        'VisualizzaDatiLotto
        '
        Me.VisualizzaDatiLotto.AutoSize = True
        Me.VisualizzaDatiLotto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaDatiLotto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualizzaDatiLotto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VisualizzaDatiLotto.Location = New System.Drawing.Point(6, 13)
        Me.VisualizzaDatiLotto.Name = "VisualizzaDatiLotto"
        Me.VisualizzaDatiLotto.Size = New System.Drawing.Size(135, 19)
        Me.VisualizzaDatiLotto.TabIndex = 0
        Me.VisualizzaDatiLotto.Text = "Visualizza dati lotto"
        Me.VisualizzaDatiLotto.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.CodiceDocumento)
        Me.GroupBox8.Controls.Add(Me.TipoDocumento)
        Me.GroupBox8.Controls.Add(Me.Doc)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox8.Location = New System.Drawing.Point(4, 352)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(194, 55)
        Me.GroupBox8.TabIndex = 310
        Me.GroupBox8.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(4, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(186, 15)
        Me.Label4.TabIndex = 272
        Me.Label4.Text = "Documento"
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodiceDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceDocumento.FormattingEnabled = True
        Me.CodiceDocumento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CodiceDocumento.ItemHeight = 15
        Me.CodiceDocumento.Location = New System.Drawing.Point(0, 75)
        Me.CodiceDocumento.MaxDropDownItems = 30
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Size = New System.Drawing.Size(78, 23)
        Me.CodiceDocumento.TabIndex = 0
        Me.CodiceDocumento.TabStop = False
        Me.CodiceDocumento.Visible = False
        '
        'TipoDocumento
        '
        Me.TipoDocumento.BackColor = System.Drawing.SystemColors.Info
        Me.TipoDocumento.Enabled = False
        Me.TipoDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDocumento.Location = New System.Drawing.Point(5, 55)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.ReadOnly = True
        Me.TipoDocumento.Size = New System.Drawing.Size(163, 21)
        Me.TipoDocumento.TabIndex = 1
        Me.TipoDocumento.TabStop = False
        Me.TipoDocumento.Visible = False
        '
        'Doc
        '
        Me.Doc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Doc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Doc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Doc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Doc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Doc.FormattingEnabled = True
        Me.Doc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Doc.IntegralHeight = False
        Me.Doc.ItemHeight = 15
        Me.Doc.Location = New System.Drawing.Point(4, 27)
        Me.Doc.MaxDropDownItems = 15
        Me.Doc.Name = "Doc"
        Me.Doc.Size = New System.Drawing.Size(186, 23)
        Me.Doc.TabIndex = 0
        Me.Doc.TabStop = False
        '
        'F_MovimentiMagazzino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.ImmagineRiallineaMagazzino0)
        Me.Controls.Add(Me.ImmagineRiallineaMagazzino1)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBoxMagazzino)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBoxCampiRinominabili)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_MovimentiMagazzino"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimenti Magazzino"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBoxCampiRinominabili.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBoxMagazzino.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        CType(Me.ImmagineRiallineaMagazzino0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineRiallineaMagazzino1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
