Partial Class F_GestioneEvasi
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_GestioneEvasi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GrigliaTemp = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.LabelDal = New System.Windows.Forms.Label()
        Me.ResetDalAl = New System.Windows.Forms.Button()
        Me.Mese = New System.Windows.Forms.ComboBox()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.Anno = New System.Windows.Forms.ComboBox()
        Me.MeseCorrente = New System.Windows.Forms.Button()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.IndiceAnagrafica = New System.Windows.Forms.ComboBox()
        Me.LabelPartitaIva = New System.Windows.Forms.Label()
        Me.LabelRagioneSociale = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.CodiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.ResetRagioneSociale = New System.Windows.Forms.Button()
        Me.PartitaIva = New System.Windows.Forms.TextBox()
        Me.GroupBoxMagazzino = New System.Windows.Forms.GroupBox()
        Me.LabelMagazzino = New System.Windows.Forms.Label()
        Me.CodiceMagazzino = New System.Windows.Forms.ComboBox()
        Me.Magazzino = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ResetArticolo = New System.Windows.Forms.Button()
        Me.Cerca = New System.Windows.Forms.Button()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.LabelCodiceArticolo = New System.Windows.Forms.Label()
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.GroupBoxCampiRinominabili = New System.Windows.Forms.GroupBox()
        Me.LabelCampo5 = New System.Windows.Forms.Label()
        Me.Campo5 = New System.Windows.Forms.ComboBox()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboRiferimentoDocumento = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.EvadiArticoli = New System.Windows.Forms.Button()
        Me.CreaDocumento = New System.Windows.Forms.Button()
        Me.Doc = New System.Windows.Forms.ComboBox()
        Me.TipoDocumento = New System.Windows.Forms.TextBox()
        Me.CodiceDocumento = New System.Windows.Forms.ComboBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.TimerProgressBar = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.InformazioneEsportazione = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DelimitatorePuntoeVirgola = New System.Windows.Forms.RadioButton()
        Me.DelimitatoreTab = New System.Windows.Forms.RadioButton()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.TimerStampa = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TotaleOF = New System.Windows.Forms.TextBox()
        Me.TotaleOC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GrigliaEvasioneArticoli = New Sollerix.DataGridViewEnterChangeCellAndNotRow()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GrigliaTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBoxMagazzino.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBoxCampiRinominabili.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.GrigliaEvasioneArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GrigliaEvasioneArticoli)
        Me.GroupBox1.Controls.Add(Me.GrigliaTemp)
        Me.GroupBox1.Location = New System.Drawing.Point(295, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(964, 576)
        Me.GroupBox1.TabIndex = 263
        Me.GroupBox1.TabStop = False
        '
        'GrigliaTemp
        '
        Me.GrigliaTemp.AllowUserToAddRows = False
        Me.GrigliaTemp.AllowUserToDeleteRows = False
        Me.GrigliaTemp.AllowUserToResizeColumns = False
        Me.GrigliaTemp.AllowUserToResizeRows = False
        Me.GrigliaTemp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaTemp.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaTemp.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaTemp.Location = New System.Drawing.Point(6, 432)
        Me.GrigliaTemp.MultiSelect = False
        Me.GrigliaTemp.Name = "GrigliaTemp"
        Me.GrigliaTemp.RowHeadersVisible = False
        Me.GrigliaTemp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaTemp.Size = New System.Drawing.Size(951, 124)
        Me.GrigliaTemp.TabIndex = 17
        Me.GrigliaTemp.TabStop = False
        Me.GrigliaTemp.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelAl)
        Me.GroupBox4.Controls.Add(Me.LabelDal)
        Me.GroupBox4.Controls.Add(Me.ResetDalAl)
        Me.GroupBox4.Controls.Add(Me.Mese)
        Me.GroupBox4.Controls.Add(Me.Dal)
        Me.GroupBox4.Controls.Add(Me.Anno)
        Me.GroupBox4.Controls.Add(Me.MeseCorrente)
        Me.GroupBox4.Controls.Add(Me.Al)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(273, 64)
        Me.GroupBox4.TabIndex = 264
        Me.GroupBox4.TabStop = False
        '
        'LabelAl
        '
        Me.LabelAl.BackColor = System.Drawing.Color.White
        Me.LabelAl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelAl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAl.ForeColor = System.Drawing.Color.Silver
        Me.LabelAl.Location = New System.Drawing.Point(85, 13)
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Size = New System.Drawing.Size(76, 18)
        Me.LabelAl.TabIndex = 549
        Me.LabelAl.Text = "Al ..."
        Me.LabelAl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDal
        '
        Me.LabelDal.BackColor = System.Drawing.Color.White
        Me.LabelDal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDal.ForeColor = System.Drawing.Color.Silver
        Me.LabelDal.Location = New System.Drawing.Point(6, 13)
        Me.LabelDal.Name = "LabelDal"
        Me.LabelDal.Size = New System.Drawing.Size(76, 18)
        Me.LabelDal.TabIndex = 548
        Me.LabelDal.Text = "Dal ..."
        Me.LabelDal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResetDalAl
        '
        Me.ResetDalAl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetDalAl.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetDalAl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ResetDalAl.Image = CType(resources.GetObject("ResetDalAl.Image"), System.Drawing.Image)
        Me.ResetDalAl.Location = New System.Drawing.Point(244, 35)
        Me.ResetDalAl.Name = "ResetDalAl"
        Me.ResetDalAl.Size = New System.Drawing.Size(25, 25)
        Me.ResetDalAl.TabIndex = 174
        Me.ResetDalAl.TabStop = False
        Me.ResetDalAl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ResetDalAl.UseVisualStyleBackColor = True
        '
        'Mese
        '
        Me.Mese.BackColor = System.Drawing.Color.White
        Me.Mese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Mese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mese.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mese.FormattingEnabled = True
        Me.Mese.IntegralHeight = False
        Me.Mese.Items.AddRange(New Object() {"", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.Mese.Location = New System.Drawing.Point(5, 36)
        Me.Mese.Name = "Mese"
        Me.Mese.Size = New System.Drawing.Size(157, 23)
        Me.Mese.TabIndex = 173
        Me.Mese.TabStop = False
        '
        'Dal
        '
        Me.Dal.BackColor = System.Drawing.Color.White
        Me.Dal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dal.Location = New System.Drawing.Point(5, 11)
        Me.Dal.Multiline = True
        Me.Dal.Name = "Dal"
        Me.Dal.Size = New System.Drawing.Size(78, 23)
        Me.Dal.TabIndex = 547
        Me.Dal.TabStop = False
        Me.Dal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.White
        Me.Anno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Anno.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anno.FormattingEnabled = True
        Me.Anno.IntegralHeight = False
        Me.Anno.Location = New System.Drawing.Point(163, 36)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(81, 23)
        Me.Anno.TabIndex = 2
        Me.Anno.TabStop = False
        '
        'MeseCorrente
        '
        Me.MeseCorrente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MeseCorrente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeseCorrente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MeseCorrente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MeseCorrente.Location = New System.Drawing.Point(162, 10)
        Me.MeseCorrente.Name = "MeseCorrente"
        Me.MeseCorrente.Size = New System.Drawing.Size(107, 25)
        Me.MeseCorrente.TabIndex = 173
        Me.MeseCorrente.TabStop = False
        Me.MeseCorrente.Text = "Mese corrente"
        Me.MeseCorrente.UseVisualStyleBackColor = True
        '
        'Al
        '
        Me.Al.BackColor = System.Drawing.Color.White
        Me.Al.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Al.Location = New System.Drawing.Point(84, 11)
        Me.Al.Multiline = True
        Me.Al.Name = "Al"
        Me.Al.Size = New System.Drawing.Size(78, 23)
        Me.Al.TabIndex = 1
        Me.Al.TabStop = False
        Me.Al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBoxMagazzino)
        Me.GroupBox2.Controls.Add(Me.GroupBox9)
        Me.GroupBox2.Controls.Add(Me.GroupBoxCampiRinominabili)
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(285, 510)
        Me.GroupBox2.TabIndex = 265
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(6, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(273, 16)
        Me.Label2.TabIndex = 148
        Me.Label2.Text = "Parametri di Ricerca"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.IndiceAnagrafica)
        Me.GroupBox5.Controls.Add(Me.LabelPartitaIva)
        Me.GroupBox5.Controls.Add(Me.LabelRagioneSociale)
        Me.GroupBox5.Controls.Add(Me.LabelCodice)
        Me.GroupBox5.Controls.Add(Me.RagioneSociale)
        Me.GroupBox5.Controls.Add(Me.CodiceAnagrafica)
        Me.GroupBox5.Controls.Add(Me.ResetRagioneSociale)
        Me.GroupBox5.Controls.Add(Me.PartitaIva)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 85)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(273, 64)
        Me.GroupBox5.TabIndex = 149
        Me.GroupBox5.TabStop = False
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.IndiceAnagrafica.FormattingEnabled = True
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(113, 35)
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(48, 23)
        Me.IndiceAnagrafica.TabIndex = 140
        Me.IndiceAnagrafica.TabStop = False
        Me.IndiceAnagrafica.Visible = False
        '
        'LabelPartitaIva
        '
        Me.LabelPartitaIva.BackColor = System.Drawing.Color.White
        Me.LabelPartitaIva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPartitaIva.ForeColor = System.Drawing.Color.Silver
        Me.LabelPartitaIva.Location = New System.Drawing.Point(7, 37)
        Me.LabelPartitaIva.Name = "LabelPartitaIva"
        Me.LabelPartitaIva.Size = New System.Drawing.Size(236, 21)
        Me.LabelPartitaIva.TabIndex = 272
        Me.LabelPartitaIva.Text = "P.Iva ..."
        Me.LabelPartitaIva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.BackColor = System.Drawing.Color.White
        Me.LabelRagioneSociale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSociale.ForeColor = System.Drawing.Color.Silver
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(67, 12)
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(182, 21)
        Me.LabelRagioneSociale.TabIndex = 271
        Me.LabelRagioneSociale.Text = "Ragione Sociale ..."
        Me.LabelRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodice
        '
        Me.LabelCodice.BackColor = System.Drawing.Color.White
        Me.LabelCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodice.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodice.Location = New System.Drawing.Point(6, 12)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(56, 21)
        Me.LabelCodice.TabIndex = 270
        Me.LabelCodice.Text = "Codice"
        Me.LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RagioneSociale
        '
        Me.RagioneSociale.BackColor = System.Drawing.Color.White
        Me.RagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale.FormattingEnabled = True
        Me.RagioneSociale.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RagioneSociale.IntegralHeight = False
        Me.RagioneSociale.ItemHeight = 15
        Me.RagioneSociale.Location = New System.Drawing.Point(65, 11)
        Me.RagioneSociale.MaxLength = 255
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(203, 23)
        Me.RagioneSociale.TabIndex = 5
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.BackColor = System.Drawing.Color.White
        Me.CodiceAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(5, 11)
        Me.CodiceAnagrafica.Multiline = True
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(59, 23)
        Me.CodiceAnagrafica.TabIndex = 4
        '
        'ResetRagioneSociale
        '
        Me.ResetRagioneSociale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetRagioneSociale.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetRagioneSociale.Image = CType(resources.GetObject("ResetRagioneSociale.Image"), System.Drawing.Image)
        Me.ResetRagioneSociale.Location = New System.Drawing.Point(244, 35)
        Me.ResetRagioneSociale.Name = "ResetRagioneSociale"
        Me.ResetRagioneSociale.Size = New System.Drawing.Size(25, 25)
        Me.ResetRagioneSociale.TabIndex = 144
        Me.ResetRagioneSociale.TabStop = False
        Me.ResetRagioneSociale.UseVisualStyleBackColor = True
        '
        'PartitaIva
        '
        Me.PartitaIva.BackColor = System.Drawing.Color.White
        Me.PartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartitaIva.Location = New System.Drawing.Point(5, 36)
        Me.PartitaIva.Multiline = True
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Size = New System.Drawing.Size(239, 23)
        Me.PartitaIva.TabIndex = 6
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        Me.GroupBoxMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxMagazzino.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(6, 147)
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(273, 60)
        Me.GroupBoxMagazzino.TabIndex = 304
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
        Me.LabelMagazzino.Size = New System.Drawing.Size(265, 19)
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
        Me.Magazzino.Size = New System.Drawing.Size(265, 23)
        Me.Magazzino.TabIndex = 0
        Me.Magazzino.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ResetArticolo)
        Me.GroupBox9.Controls.Add(Me.Cerca)
        Me.GroupBox9.Controls.Add(Me.LabelDescrizione)
        Me.GroupBox9.Controls.Add(Me.LabelCodiceArticolo)
        Me.GroupBox9.Controls.Add(Me.Descrizione)
        Me.GroupBox9.Controls.Add(Me.Codice)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(6, 206)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(273, 88)
        Me.GroupBox9.TabIndex = 302
        Me.GroupBox9.TabStop = False
        '
        'ResetArticolo
        '
        Me.ResetArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetArticolo.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetArticolo.Image = CType(resources.GetObject("ResetArticolo.Image"), System.Drawing.Image)
        Me.ResetArticolo.Location = New System.Drawing.Point(243, 57)
        Me.ResetArticolo.Name = "ResetArticolo"
        Me.ResetArticolo.Size = New System.Drawing.Size(25, 25)
        Me.ResetArticolo.TabIndex = 306
        Me.ResetArticolo.TabStop = False
        Me.ResetArticolo.UseVisualStyleBackColor = True
        '
        'Cerca
        '
        Me.Cerca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cerca.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cerca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Cerca.Image = CType(resources.GetObject("Cerca.Image"), System.Drawing.Image)
        Me.Cerca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cerca.Location = New System.Drawing.Point(5, 57)
        Me.Cerca.Name = "Cerca"
        Me.Cerca.Size = New System.Drawing.Size(239, 25)
        Me.Cerca.TabIndex = 305
        Me.Cerca.TabStop = False
        Me.Cerca.Text = "Cerca ..."
        Me.Cerca.UseVisualStyleBackColor = True
        '
        'LabelDescrizione
        '
        Me.LabelDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDescrizione.BackColor = System.Drawing.Color.White
        Me.LabelDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDescrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrizione.ForeColor = System.Drawing.Color.Silver
        Me.LabelDescrizione.Location = New System.Drawing.Point(7, 36)
        Me.LabelDescrizione.Name = "LabelDescrizione"
        Me.LabelDescrizione.Size = New System.Drawing.Size(258, 18)
        Me.LabelDescrizione.TabIndex = 42
        Me.LabelDescrizione.Text = "Descrizione ..."
        Me.LabelDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodiceArticolo
        '
        Me.LabelCodiceArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodiceArticolo.BackColor = System.Drawing.Color.White
        Me.LabelCodiceArticolo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceArticolo.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodiceArticolo.Location = New System.Drawing.Point(7, 14)
        Me.LabelCodiceArticolo.Name = "LabelCodiceArticolo"
        Me.LabelCodiceArticolo.Size = New System.Drawing.Size(258, 18)
        Me.LabelCodiceArticolo.TabIndex = 41
        Me.LabelCodiceArticolo.Text = "Codice ..."
        Me.LabelCodiceArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Descrizione
        '
        Me.Descrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Descrizione.BackColor = System.Drawing.Color.White
        Me.Descrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descrizione.Location = New System.Drawing.Point(6, 35)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(261, 21)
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
        Me.Codice.Size = New System.Drawing.Size(261, 21)
        Me.Codice.TabIndex = 0
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo5)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo5)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        Me.GroupBoxCampiRinominabili.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(6, 292)
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(273, 138)
        Me.GroupBoxCampiRinominabili.TabIndex = 303
        Me.GroupBoxCampiRinominabili.TabStop = False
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
        Me.LabelCampo5.Size = New System.Drawing.Size(241, 18)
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
        Me.Campo5.Size = New System.Drawing.Size(263, 23)
        Me.Campo5.TabIndex = 43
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
        Me.LabelCampo4.Size = New System.Drawing.Size(241, 18)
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
        Me.Campo4.Size = New System.Drawing.Size(263, 23)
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
        Me.LabelCampo3.Size = New System.Drawing.Size(241, 18)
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
        Me.LabelCampo2.Size = New System.Drawing.Size(241, 18)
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
        Me.LabelCampo1.Size = New System.Drawing.Size(241, 18)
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
        Me.Campo3.Size = New System.Drawing.Size(263, 23)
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
        Me.Campo2.Size = New System.Drawing.Size(263, 23)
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
        Me.Campo1.Size = New System.Drawing.Size(263, 23)
        Me.Campo1.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.ComboRiferimentoDocumento)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 427)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(273, 54)
        Me.GroupBox7.TabIndex = 305
        Me.GroupBox7.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(167, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 12)
        Me.Label3.TabIndex = 196
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboRiferimentoDocumento
        '
        Me.ComboRiferimentoDocumento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboRiferimentoDocumento.BackColor = System.Drawing.Color.White
        Me.ComboRiferimentoDocumento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboRiferimentoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRiferimentoDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboRiferimentoDocumento.FormattingEnabled = True
        Me.ComboRiferimentoDocumento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ComboRiferimentoDocumento.IntegralHeight = False
        Me.ComboRiferimentoDocumento.ItemHeight = 15
        Me.ComboRiferimentoDocumento.Location = New System.Drawing.Point(4, 27)
        Me.ComboRiferimentoDocumento.MaxLength = 255
        Me.ComboRiferimentoDocumento.Name = "ComboRiferimentoDocumento"
        Me.ComboRiferimentoDocumento.Size = New System.Drawing.Size(265, 23)
        Me.ComboRiferimentoDocumento.TabIndex = 2
        Me.ComboRiferimentoDocumento.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(267, 15)
        Me.Label5.TabIndex = 264
        Me.Label5.Text = "Riferimento"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 561)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(285, 120)
        Me.GroupBox3.TabIndex = 266
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(273, 16)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Evasione Articoli ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.EvadiArticoli)
        Me.GroupBox6.Controls.Add(Me.CreaDocumento)
        Me.GroupBox6.Controls.Add(Me.Doc)
        Me.GroupBox6.Controls.Add(Me.TipoDocumento)
        Me.GroupBox6.Controls.Add(Me.CodiceDocumento)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(273, 90)
        Me.GroupBox6.TabIndex = 220
        Me.GroupBox6.TabStop = False
        '
        'EvadiArticoli
        '
        Me.EvadiArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EvadiArticoli.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EvadiArticoli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EvadiArticoli.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EvadiArticoli.Location = New System.Drawing.Point(192, 36)
        Me.EvadiArticoli.Name = "EvadiArticoli"
        Me.EvadiArticoli.Size = New System.Drawing.Size(77, 49)
        Me.EvadiArticoli.TabIndex = 219
        Me.EvadiArticoli.TabStop = False
        Me.EvadiArticoli.Text = "Evadi ..."
        Me.EvadiArticoli.UseVisualStyleBackColor = True
        '
        'CreaDocumento
        '
        Me.CreaDocumento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CreaDocumento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CreaDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreaDocumento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CreaDocumento.Image = CType(resources.GetObject("CreaDocumento.Image"), System.Drawing.Image)
        Me.CreaDocumento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CreaDocumento.Location = New System.Drawing.Point(4, 36)
        Me.CreaDocumento.Name = "CreaDocumento"
        Me.CreaDocumento.Size = New System.Drawing.Size(189, 49)
        Me.CreaDocumento.TabIndex = 267
        Me.CreaDocumento.TabStop = False
        Me.CreaDocumento.Text = "          Crea documento ed evadi"
        Me.CreaDocumento.UseVisualStyleBackColor = True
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
        Me.Doc.Location = New System.Drawing.Point(5, 12)
        Me.Doc.MaxDropDownItems = 15
        Me.Doc.Name = "Doc"
        Me.Doc.Size = New System.Drawing.Size(263, 23)
        Me.Doc.TabIndex = 0
        Me.Doc.TabStop = False
        '
        'TipoDocumento
        '
        Me.TipoDocumento.BackColor = System.Drawing.SystemColors.Info
        Me.TipoDocumento.Enabled = False
        Me.TipoDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDocumento.Location = New System.Drawing.Point(65, 12)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.ReadOnly = True
        Me.TipoDocumento.Size = New System.Drawing.Size(163, 21)
        Me.TipoDocumento.TabIndex = 1
        Me.TipoDocumento.TabStop = False
        Me.TipoDocumento.Visible = False
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodiceDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceDocumento.FormattingEnabled = True
        Me.CodiceDocumento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CodiceDocumento.ItemHeight = 15
        Me.CodiceDocumento.Location = New System.Drawing.Point(95, 13)
        Me.CodiceDocumento.MaxDropDownItems = 30
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Size = New System.Drawing.Size(78, 23)
        Me.CodiceDocumento.TabIndex = 0
        Me.CodiceDocumento.TabStop = False
        Me.CodiceDocumento.Visible = False
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.EsportaToolStripMenuItem, Me.Stampa})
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
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.AutoSize = False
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
        'Stampa
        '
        Me.Stampa.AutoSize = False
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
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 298
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(844, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(358, 43)
        Me.LabelMenuTitolo.TabIndex = 299
        Me.LabelMenuTitolo.Text = "» evasione articoli ..."
        '
        'TimerProgressBar
        '
        Me.TimerProgressBar.Interval = 1000
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.InformazioneEsportazione)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.DelimitatorePuntoeVirgola)
        Me.GroupBox8.Controls.Add(Me.DelimitatoreTab)
        Me.GroupBox8.Controls.Add(Me.Esporta)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(20, 700)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(389, 47)
        Me.GroupBox8.TabIndex = 301
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Visible = False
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
        'TimerStampa
        '
        Me.TimerStampa.Interval = 1000
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.TotaleOF)
        Me.GroupBox10.Controls.Add(Me.TotaleOC)
        Me.GroupBox10.Controls.Add(Me.Label6)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox10.Location = New System.Drawing.Point(295, 627)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(964, 54)
        Me.GroupBox10.TabIndex = 306
        Me.GroupBox10.TabStop = False
        '
        'TotaleOF
        '
        Me.TotaleOF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotaleOF.BackColor = System.Drawing.Color.White
        Me.TotaleOF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleOF.Location = New System.Drawing.Point(741, 28)
        Me.TotaleOF.Name = "TotaleOF"
        Me.TotaleOF.ReadOnly = True
        Me.TotaleOF.Size = New System.Drawing.Size(70, 21)
        Me.TotaleOF.TabIndex = 266
        Me.TotaleOF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleOC
        '
        Me.TotaleOC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotaleOC.BackColor = System.Drawing.Color.White
        Me.TotaleOC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleOC.Location = New System.Drawing.Point(811, 28)
        Me.TotaleOC.Name = "TotaleOC"
        Me.TotaleOC.ReadOnly = True
        Me.TotaleOC.Size = New System.Drawing.Size(70, 21)
        Me.TotaleOC.TabIndex = 265
        Me.TotaleOC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label6.Size = New System.Drawing.Size(958, 15)
        Me.Label6.TabIndex = 264
        Me.Label6.Text = "Totali"
        '
        'GrigliaEvasioneArticoli
        '
        Me.GrigliaEvasioneArticoli.AllowUserToDeleteRows = False
        Me.GrigliaEvasioneArticoli.AllowUserToResizeRows = False
        Me.GrigliaEvasioneArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaEvasioneArticoli.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrigliaEvasioneArticoli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaEvasioneArticoli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaEvasioneArticoli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GrigliaEvasioneArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaEvasioneArticoli.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrigliaEvasioneArticoli.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GrigliaEvasioneArticoli.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaEvasioneArticoli.Location = New System.Drawing.Point(4, 11)
        Me.GrigliaEvasioneArticoli.MultiSelect = False
        Me.GrigliaEvasioneArticoli.Name = "GrigliaEvasioneArticoli"
        Me.GrigliaEvasioneArticoli.RowHeadersVisible = False
        Me.GrigliaEvasioneArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaEvasioneArticoli.Size = New System.Drawing.Size(955, 560)
        Me.GrigliaEvasioneArticoli.TabIndex = 149
        Me.GrigliaEvasioneArticoli.TabStop = False
        '
        'F_GestioneEvasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox10)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_GestioneEvasi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evasione Articoli"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GrigliaTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBoxMagazzino.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBoxCampiRinominabili.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.GrigliaEvasioneArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
