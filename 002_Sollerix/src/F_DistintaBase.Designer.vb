Partial Class F_DistintaBase
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DistintaBase))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ListinoVisualizzato = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelCampo4 = New System.Windows.Forms.Label()
        Me.LabelCampo3 = New System.Windows.Forms.Label()
        Me.LabelCampo2 = New System.Windows.Forms.Label()
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo4 = New System.Windows.Forms.ComboBox()
        Me.Campo3 = New System.Windows.Forms.ComboBox()
        Me.Campo2 = New System.Windows.Forms.ComboBox()
        Me.Campo1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LabelDescrizione = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.ResetCampi = New System.Windows.Forms.Button()
        Me.CodiceRic = New System.Windows.Forms.TextBox()
        Me.CercaInQualunqueParte = New System.Windows.Forms.RadioButton()
        Me.DescrizioneRic = New System.Windows.Forms.TextBox()
        Me.CercaIniziali = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Ordinamento = New System.Windows.Forms.ComboBox()
        Me.GrigliaArticoli = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TipologiaArticolo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelArticolo = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxTipologiaPrezziDistinta = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TipologiaPrezziDistinta = New System.Windows.Forms.ComboBox()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.GroupBoxInfoProduzione = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxInfoKIT = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GrigliaComponenti = New System.Windows.Forms.DataGridView()
        Me.GroupBoxOpzioniKIT = New System.Windows.Forms.GroupBox()
        Me.NascondiCodiceEDescrizioneKIT = New System.Windows.Forms.CheckBox()
        Me.GroupBoxTotale = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ListinoDaAggiornare = New System.Windows.Forms.ComboBox()
        Me.TotaleDistinta = New System.Windows.Forms.TextBox()
        Me.ImpostaPrezzo = New System.Windows.Forms.Button()
        Me.AggiornaAnnulla = New System.Windows.Forms.Button()
        Me.AggiornaPrezzo = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaDistinta = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaDistinta = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.InformazioneEsportazione = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DelimitatorePuntoeVirgola = New System.Windows.Forms.RadioButton()
        Me.DelimitatoreTab = New System.Windows.Forms.RadioButton()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.AggiornaPrezziComponentiDaListino = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GrigliaArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxTipologiaPrezziDistinta.SuspendLayout()
        Me.GroupBoxInfoProduzione.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxInfoKIT.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaComponenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxOpzioniKIT.SuspendLayout()
        Me.GroupBoxTotale.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GrigliaArticoli)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 328)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1252, 352)
        Me.GroupBox1.TabIndex = 173
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Magazzino"
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.ListinoVisualizzato)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox8.Location = New System.Drawing.Point(1040, 289)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(205, 50)
        Me.GroupBox8.TabIndex = 202
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Listino visualizzato"
        '
        'ListinoVisualizzato
        '
        Me.ListinoVisualizzato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoVisualizzato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListinoVisualizzato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoVisualizzato.FormattingEnabled = True
        Me.ListinoVisualizzato.Items.AddRange(New Object() {"Acquisto", "Vendita 1", "Vendita 2", "Vendita 3", "Vendita 4", "Vendita 5"})
        Me.ListinoVisualizzato.Location = New System.Drawing.Point(7, 19)
        Me.ListinoVisualizzato.Name = "ListinoVisualizzato"
        Me.ListinoVisualizzato.Size = New System.Drawing.Size(192, 23)
        Me.ListinoVisualizzato.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.LabelCampo4)
        Me.GroupBox5.Controls.Add(Me.LabelCampo3)
        Me.GroupBox5.Controls.Add(Me.LabelCampo2)
        Me.GroupBox5.Controls.Add(Me.LabelCampo1)
        Me.GroupBox5.Controls.Add(Me.Campo4)
        Me.GroupBox5.Controls.Add(Me.Campo3)
        Me.GroupBox5.Controls.Add(Me.Campo2)
        Me.GroupBox5.Controls.Add(Me.Campo1)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(1040, 11)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(205, 228)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(199, 15)
        Me.Label2.TabIndex = 234
        Me.Label2.Text = "Filtri di Ricerca"
        '
        'LabelCampo4
        '
        Me.LabelCampo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampo4.BackColor = System.Drawing.Color.White
        Me.LabelCampo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo4.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo4.Location = New System.Drawing.Point(10, 103)
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Size = New System.Drawing.Size(172, 18)
        Me.LabelCampo4.TabIndex = 204
        Me.LabelCampo4.Text = "Campo 4 ..."
        Me.LabelCampo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo3
        '
        Me.LabelCampo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampo3.BackColor = System.Drawing.Color.White
        Me.LabelCampo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampo3.ForeColor = System.Drawing.Color.Silver
        Me.LabelCampo3.Location = New System.Drawing.Point(10, 80)
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Size = New System.Drawing.Size(172, 18)
        Me.LabelCampo3.TabIndex = 203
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
        Me.LabelCampo2.Location = New System.Drawing.Point(10, 56)
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Size = New System.Drawing.Size(172, 18)
        Me.LabelCampo2.TabIndex = 202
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
        Me.LabelCampo1.Location = New System.Drawing.Point(10, 32)
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Size = New System.Drawing.Size(172, 18)
        Me.LabelCampo1.TabIndex = 201
        Me.LabelCampo1.Text = "Campo 1 ..."
        Me.LabelCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Campo4
        '
        Me.Campo4.BackColor = System.Drawing.Color.White
        Me.Campo4.FormattingEnabled = True
        Me.Campo4.Location = New System.Drawing.Point(7, 101)
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Size = New System.Drawing.Size(192, 23)
        Me.Campo4.TabIndex = 46
        '
        'Campo3
        '
        Me.Campo3.BackColor = System.Drawing.Color.White
        Me.Campo3.FormattingEnabled = True
        Me.Campo3.Location = New System.Drawing.Point(7, 77)
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Size = New System.Drawing.Size(192, 23)
        Me.Campo3.TabIndex = 45
        '
        'Campo2
        '
        Me.Campo2.BackColor = System.Drawing.Color.White
        Me.Campo2.FormattingEnabled = True
        Me.Campo2.Location = New System.Drawing.Point(7, 53)
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Size = New System.Drawing.Size(192, 23)
        Me.Campo2.TabIndex = 44
        '
        'Campo1
        '
        Me.Campo1.BackColor = System.Drawing.Color.White
        Me.Campo1.FormattingEnabled = True
        Me.Campo1.Location = New System.Drawing.Point(7, 29)
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Size = New System.Drawing.Size(192, 23)
        Me.Campo1.TabIndex = 43
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.LabelDescrizione)
        Me.GroupBox6.Controls.Add(Me.LabelCodice)
        Me.GroupBox6.Controls.Add(Me.ResetCampi)
        Me.GroupBox6.Controls.Add(Me.CodiceRic)
        Me.GroupBox6.Controls.Add(Me.CercaInQualunqueParte)
        Me.GroupBox6.Controls.Add(Me.DescrizioneRic)
        Me.GroupBox6.Controls.Add(Me.CercaIniziali)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 121)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(191, 100)
        Me.GroupBox6.TabIndex = 200
        Me.GroupBox6.TabStop = False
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
        Me.LabelDescrizione.Size = New System.Drawing.Size(177, 18)
        Me.LabelDescrizione.TabIndex = 204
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
        Me.LabelCodice.Location = New System.Drawing.Point(7, 13)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(145, 18)
        Me.LabelCodice.TabIndex = 203
        Me.LabelCodice.Text = "Codice ..."
        Me.LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResetCampi
        '
        Me.ResetCampi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampi.Image = CType(resources.GetObject("ResetCampi.Image"), System.Drawing.Image)
        Me.ResetCampi.Location = New System.Drawing.Point(154, 11)
        Me.ResetCampi.Name = "ResetCampi"
        Me.ResetCampi.Size = New System.Drawing.Size(33, 23)
        Me.ResetCampi.TabIndex = 202
        Me.ResetCampi.UseVisualStyleBackColor = True
        '
        'CodiceRic
        '
        Me.CodiceRic.BackColor = System.Drawing.Color.White
        Me.CodiceRic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceRic.Location = New System.Drawing.Point(6, 12)
        Me.CodiceRic.MaxLength = 255
        Me.CodiceRic.Name = "CodiceRic"
        Me.CodiceRic.Size = New System.Drawing.Size(148, 21)
        Me.CodiceRic.TabIndex = 198
        '
        'CercaInQualunqueParte
        '
        Me.CercaInQualunqueParte.AutoSize = True
        Me.CercaInQualunqueParte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaInQualunqueParte.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaInQualunqueParte.ForeColor = System.Drawing.Color.Black
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(6, 77)
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(146, 18)
        Me.CercaInQualunqueParte.TabIndex = 197
        Me.CercaInQualunqueParte.Text = "Cerca in qualunque parte"
        Me.CercaInQualunqueParte.UseVisualStyleBackColor = True
        '
        'DescrizioneRic
        '
        Me.DescrizioneRic.BackColor = System.Drawing.Color.White
        Me.DescrizioneRic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrizioneRic.Location = New System.Drawing.Point(6, 35)
        Me.DescrizioneRic.MaxLength = 255
        Me.DescrizioneRic.Name = "DescrizioneRic"
        Me.DescrizioneRic.Size = New System.Drawing.Size(180, 21)
        Me.DescrizioneRic.TabIndex = 199
        '
        'CercaIniziali
        '
        Me.CercaIniziali.AutoSize = True
        Me.CercaIniziali.Checked = True
        Me.CercaIniziali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaIniziali.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaIniziali.ForeColor = System.Drawing.Color.Black
        Me.CercaIniziali.Location = New System.Drawing.Point(6, 60)
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Size = New System.Drawing.Size(100, 18)
        Me.CercaIniziali.TabIndex = 196
        Me.CercaIniziali.TabStop = True
        Me.CercaIniziali.Text = "Cerca da iniziali"
        Me.CercaIniziali.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.Ordinamento)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(1040, 237)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 50)
        Me.GroupBox7.TabIndex = 201
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Ordinamento"
        '
        'Ordinamento
        '
        Me.Ordinamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ordinamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ordinamento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ordinamento.FormattingEnabled = True
        Me.Ordinamento.Items.AddRange(New Object() {"Codice", "Descrizione"})
        Me.Ordinamento.Location = New System.Drawing.Point(7, 19)
        Me.Ordinamento.Name = "Ordinamento"
        Me.Ordinamento.Size = New System.Drawing.Size(191, 23)
        Me.Ordinamento.TabIndex = 0
        '
        'GrigliaArticoli
        '
        Me.GrigliaArticoli.AllowUserToAddRows = False
        Me.GrigliaArticoli.AllowUserToDeleteRows = False
        Me.GrigliaArticoli.AllowUserToResizeColumns = False
        Me.GrigliaArticoli.AllowUserToResizeRows = False
        Me.GrigliaArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaArticoli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaArticoli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaArticoli.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaArticoli.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaArticoli.Location = New System.Drawing.Point(6, 18)
        Me.GrigliaArticoli.MultiSelect = False
        Me.GrigliaArticoli.Name = "GrigliaArticoli"
        Me.GrigliaArticoli.RowHeadersVisible = False
        Me.GrigliaArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaArticoli.Size = New System.Drawing.Size(1028, 326)
        Me.GrigliaArticoli.TabIndex = 2
        Me.GrigliaArticoli.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TipologiaArticolo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.LabelArticolo)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1256, 37)
        Me.GroupBox2.TabIndex = 174
        Me.GroupBox2.TabStop = False
        '
        'TipologiaArticolo
        '
        Me.TipologiaArticolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TipologiaArticolo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipologiaArticolo.ForeColor = System.Drawing.Color.Gray
        Me.TipologiaArticolo.Location = New System.Drawing.Point(960, 13)
        Me.TipologiaArticolo.Name = "TipologiaArticolo"
        Me.TipologiaArticolo.Size = New System.Drawing.Size(292, 17)
        Me.TipologiaArticolo.TabIndex = 2
        Me.TipologiaArticolo.Text = "Kit / Composto"
        Me.TipologiaArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Distinta Base :"
        '
        'LabelArticolo
        '
        Me.LabelArticolo.AutoSize = True
        Me.LabelArticolo.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArticolo.ForeColor = System.Drawing.Color.Maroon
        Me.LabelArticolo.Location = New System.Drawing.Point(106, 13)
        Me.LabelArticolo.Name = "LabelArticolo"
        Me.LabelArticolo.Size = New System.Drawing.Size(73, 17)
        Me.LabelArticolo.TabIndex = 0
        Me.LabelArticolo.Text = "Articolo :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.GroupBoxTipologiaPrezziDistinta)
        Me.GroupBox3.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox3.Controls.Add(Me.GroupBoxInfoProduzione)
        Me.GroupBox3.Controls.Add(Me.GroupBoxInfoKIT)
        Me.GroupBox3.Controls.Add(Me.GrigliaComponenti)
        Me.GroupBox3.Controls.Add(Me.GroupBoxOpzioniKIT)
        Me.GroupBox3.Controls.Add(Me.GroupBoxTotale)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(5, 95)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1253, 233)
        Me.GroupBox3.TabIndex = 175
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Componenti dell'articolo"
        '
        'GroupBoxTipologiaPrezziDistinta
        '
        Me.GroupBoxTipologiaPrezziDistinta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxTipologiaPrezziDistinta.Controls.Add(Me.AggiornaPrezziComponentiDaListino)
        Me.GroupBoxTipologiaPrezziDistinta.Controls.Add(Me.Label6)
        Me.GroupBoxTipologiaPrezziDistinta.Controls.Add(Me.TipologiaPrezziDistinta)
        Me.GroupBoxTipologiaPrezziDistinta.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBoxTipologiaPrezziDistinta.Location = New System.Drawing.Point(1042, 11)
        Me.GroupBoxTipologiaPrezziDistinta.Name = "GroupBoxTipologiaPrezziDistinta"
        Me.GroupBoxTipologiaPrezziDistinta.Size = New System.Drawing.Size(205, 58)
        Me.GroupBoxTipologiaPrezziDistinta.TabIndex = 209
        Me.GroupBoxTipologiaPrezziDistinta.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(3, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(199, 15)
        Me.Label6.TabIndex = 233
        Me.Label6.Text = "Tipologia Prezzi"
        '
        'TipologiaPrezziDistinta
        '
        Me.TipologiaPrezziDistinta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TipologiaPrezziDistinta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipologiaPrezziDistinta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipologiaPrezziDistinta.ForeColor = System.Drawing.Color.Black
        Me.TipologiaPrezziDistinta.FormattingEnabled = True
        Me.TipologiaPrezziDistinta.Items.AddRange(New Object() {"Manuali", "Da Listino"})
        Me.TipologiaPrezziDistinta.Location = New System.Drawing.Point(6, 29)
        Me.TipologiaPrezziDistinta.Name = "TipologiaPrezziDistinta"
        Me.TipologiaPrezziDistinta.Size = New System.Drawing.Size(193, 23)
        Me.TipologiaPrezziDistinta.TabIndex = 204
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(628, 183)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 27)
        Me.PulsantePerImmagine.TabIndex = 146
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'GroupBoxInfoProduzione
        '
        Me.GroupBoxInfoProduzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxInfoProduzione.Controls.Add(Me.Label4)
        Me.GroupBoxInfoProduzione.Controls.Add(Me.PictureBox1)
        Me.GroupBoxInfoProduzione.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxInfoProduzione.Location = New System.Drawing.Point(1042, 69)
        Me.GroupBoxInfoProduzione.Name = "GroupBoxInfoProduzione"
        Me.GroupBoxInfoProduzione.Size = New System.Drawing.Size(205, 62)
        Me.GroupBoxInfoProduzione.TabIndex = 208
        Me.GroupBoxInfoProduzione.TabStop = False
        Me.GroupBoxInfoProduzione.Text = "    Info"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(193, 42)
        Me.Label4.TabIndex = 210
        Me.Label4.Text = "I componenti saranno movimentati tramite la ""Scheda Produzione"" e non verranno in" & _
    "seriti nel documento ..."
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 209
        Me.PictureBox1.TabStop = False
        '
        'GroupBoxInfoKIT
        '
        Me.GroupBoxInfoKIT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxInfoKIT.Controls.Add(Me.Label5)
        Me.GroupBoxInfoKIT.Controls.Add(Me.PictureBox2)
        Me.GroupBoxInfoKIT.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxInfoKIT.Location = New System.Drawing.Point(1042, 69)
        Me.GroupBoxInfoKIT.Name = "GroupBoxInfoKIT"
        Me.GroupBoxInfoKIT.Size = New System.Drawing.Size(205, 75)
        Me.GroupBoxInfoKIT.TabIndex = 209
        Me.GroupBoxInfoKIT.TabStop = False
        Me.GroupBoxInfoKIT.Text = "    Info"
        Me.GroupBoxInfoKIT.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(193, 57)
        Me.Label5.TabIndex = 210
        Me.Label5.Text = "I componenti saranno riportati direttamente nel documento al momento dell'inserimen" & _
    "to dell'articolo KIT ..."
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 209
        Me.PictureBox2.TabStop = False
        '
        'GrigliaComponenti
        '
        Me.GrigliaComponenti.AllowUserToAddRows = False
        Me.GrigliaComponenti.AllowUserToDeleteRows = False
        Me.GrigliaComponenti.AllowUserToResizeColumns = False
        Me.GrigliaComponenti.AllowUserToResizeRows = False
        Me.GrigliaComponenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaComponenti.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaComponenti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaComponenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaComponenti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaComponenti.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaComponenti.Location = New System.Drawing.Point(6, 20)
        Me.GrigliaComponenti.MultiSelect = False
        Me.GrigliaComponenti.Name = "GrigliaComponenti"
        Me.GrigliaComponenti.RowHeadersVisible = False
        Me.GrigliaComponenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaComponenti.Size = New System.Drawing.Size(1030, 205)
        Me.GrigliaComponenti.TabIndex = 2
        Me.GrigliaComponenti.TabStop = False
        '
        'GroupBoxOpzioniKIT
        '
        Me.GroupBoxOpzioniKIT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxOpzioniKIT.Controls.Add(Me.NascondiCodiceEDescrizioneKIT)
        Me.GroupBoxOpzioniKIT.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBoxOpzioniKIT.Location = New System.Drawing.Point(1042, 140)
        Me.GroupBoxOpzioniKIT.Name = "GroupBoxOpzioniKIT"
        Me.GroupBoxOpzioniKIT.Size = New System.Drawing.Size(205, 35)
        Me.GroupBoxOpzioniKIT.TabIndex = 207
        Me.GroupBoxOpzioniKIT.TabStop = False
        Me.GroupBoxOpzioniKIT.Visible = False
        '
        'NascondiCodiceEDescrizioneKIT
        '
        Me.NascondiCodiceEDescrizioneKIT.AutoSize = True
        Me.NascondiCodiceEDescrizioneKIT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NascondiCodiceEDescrizioneKIT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NascondiCodiceEDescrizioneKIT.Location = New System.Drawing.Point(8, 12)
        Me.NascondiCodiceEDescrizioneKIT.Name = "NascondiCodiceEDescrizioneKIT"
        Me.NascondiCodiceEDescrizioneKIT.Size = New System.Drawing.Size(185, 19)
        Me.NascondiCodiceEDescrizioneKIT.TabIndex = 0
        Me.NascondiCodiceEDescrizioneKIT.Text = "Nascondi articolo composto"
        Me.NascondiCodiceEDescrizioneKIT.UseVisualStyleBackColor = True
        '
        'GroupBoxTotale
        '
        Me.GroupBoxTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxTotale.Controls.Add(Me.Label7)
        Me.GroupBoxTotale.Controls.Add(Me.ListinoDaAggiornare)
        Me.GroupBoxTotale.Controls.Add(Me.TotaleDistinta)
        Me.GroupBoxTotale.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBoxTotale.Location = New System.Drawing.Point(1042, 171)
        Me.GroupBoxTotale.Name = "GroupBoxTotale"
        Me.GroupBoxTotale.Size = New System.Drawing.Size(205, 56)
        Me.GroupBoxTotale.TabIndex = 205
        Me.GroupBoxTotale.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(3, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(199, 15)
        Me.Label7.TabIndex = 234
        Me.Label7.Text = "Prezzo Articolo Composto"
        '
        'ListinoDaAggiornare
        '
        Me.ListinoDaAggiornare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoDaAggiornare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListinoDaAggiornare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoDaAggiornare.ForeColor = System.Drawing.Color.Black
        Me.ListinoDaAggiornare.FormattingEnabled = True
        Me.ListinoDaAggiornare.Items.AddRange(New Object() {"", "« Cancella Prezzi Articolo »", "Imposta come: Acquisto", "Imposta come: Vendita 1", "Imposta come: Vendita 2", "Imposta come: Vendita 3", "Imposta come: Vendita 4", "Imposta come: Vendita 5"})
        Me.ListinoDaAggiornare.Location = New System.Drawing.Point(6, 54)
        Me.ListinoDaAggiornare.Name = "ListinoDaAggiornare"
        Me.ListinoDaAggiornare.Size = New System.Drawing.Size(193, 23)
        Me.ListinoDaAggiornare.TabIndex = 204
        '
        'TotaleDistinta
        '
        Me.TotaleDistinta.BackColor = System.Drawing.SystemColors.Info
        Me.TotaleDistinta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleDistinta.ForeColor = System.Drawing.Color.Black
        Me.TotaleDistinta.Location = New System.Drawing.Point(5, 31)
        Me.TotaleDistinta.MaxLength = 255
        Me.TotaleDistinta.Name = "TotaleDistinta"
        Me.TotaleDistinta.ReadOnly = True
        Me.TotaleDistinta.Size = New System.Drawing.Size(194, 21)
        Me.TotaleDistinta.TabIndex = 205
        Me.TotaleDistinta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ImpostaPrezzo
        '
        Me.ImpostaPrezzo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImpostaPrezzo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImpostaPrezzo.Location = New System.Drawing.Point(1413, 351)
        Me.ImpostaPrezzo.Name = "ImpostaPrezzo"
        Me.ImpostaPrezzo.Size = New System.Drawing.Size(80, 25)
        Me.ImpostaPrezzo.TabIndex = 203
        Me.ImpostaPrezzo.Text = "Imposta »"
        Me.ImpostaPrezzo.UseVisualStyleBackColor = True
        Me.ImpostaPrezzo.Visible = False
        '
        'AggiornaAnnulla
        '
        Me.AggiornaAnnulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaAnnulla.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiornaAnnulla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AggiornaAnnulla.Image = CType(resources.GetObject("AggiornaAnnulla.Image"), System.Drawing.Image)
        Me.AggiornaAnnulla.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.AggiornaAnnulla.Location = New System.Drawing.Point(1413, 304)
        Me.AggiornaAnnulla.Name = "AggiornaAnnulla"
        Me.AggiornaAnnulla.Size = New System.Drawing.Size(205, 38)
        Me.AggiornaAnnulla.TabIndex = 206
        Me.AggiornaAnnulla.TabStop = False
        Me.AggiornaAnnulla.Text = "Aggiorna / Annulla"
        Me.AggiornaAnnulla.UseVisualStyleBackColor = True
        Me.AggiornaAnnulla.Visible = False
        '
        'AggiornaPrezzo
        '
        Me.AggiornaPrezzo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaPrezzo.Image = CType(resources.GetObject("AggiornaPrezzo.Image"), System.Drawing.Image)
        Me.AggiornaPrezzo.Location = New System.Drawing.Point(1413, 271)
        Me.AggiornaPrezzo.Name = "AggiornaPrezzo"
        Me.AggiornaPrezzo.Size = New System.Drawing.Size(41, 22)
        Me.AggiornaPrezzo.TabIndex = 206
        Me.AggiornaPrezzo.UseVisualStyleBackColor = True
        Me.AggiornaPrezzo.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.EsportaToolStripMenuItem, Me.Stampa, Me.SalvaDistinta, Me.CancellaDistinta})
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
        'SalvaDistinta
        '
        Me.SalvaDistinta.AutoSize = False
        Me.SalvaDistinta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalvaDistinta.ForeColor = System.Drawing.Color.Black
        Me.SalvaDistinta.Image = CType(resources.GetObject("SalvaDistinta.Image"), System.Drawing.Image)
        Me.SalvaDistinta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SalvaDistinta.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SalvaDistinta.Name = "SalvaDistinta"
        Me.SalvaDistinta.Size = New System.Drawing.Size(80, 50)
        Me.SalvaDistinta.Text = "Salva"
        Me.SalvaDistinta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SalvaDistinta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CancellaDistinta
        '
        Me.CancellaDistinta.AutoSize = False
        Me.CancellaDistinta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaDistinta.ForeColor = System.Drawing.Color.Black
        Me.CancellaDistinta.Image = CType(resources.GetObject("CancellaDistinta.Image"), System.Drawing.Image)
        Me.CancellaDistinta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancellaDistinta.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CancellaDistinta.Name = "CancellaDistinta"
        Me.CancellaDistinta.Size = New System.Drawing.Size(80, 50)
        Me.CancellaDistinta.Text = "Cancella"
        Me.CancellaDistinta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancellaDistinta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(902, 4)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(300, 43)
        Me.LabelMenuTitolo.TabIndex = 292
        Me.LabelMenuTitolo.Text = "» distinta base ..."
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 293
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.InformazioneEsportazione)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.DelimitatorePuntoeVirgola)
        Me.GroupBox4.Controls.Add(Me.DelimitatoreTab)
        Me.GroupBox4.Controls.Add(Me.Esporta)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(18, 706)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(389, 47)
        Me.GroupBox4.TabIndex = 294
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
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
        'AggiornaPrezziComponentiDaListino
        '
        Me.AggiornaPrezziComponentiDaListino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaPrezziComponentiDaListino.Image = CType(resources.GetObject("AggiornaPrezziComponentiDaListino.Image"), System.Drawing.Image)
        Me.AggiornaPrezziComponentiDaListino.Location = New System.Drawing.Point(169, 28)
        Me.AggiornaPrezziComponentiDaListino.Name = "AggiornaPrezziComponentiDaListino"
        Me.AggiornaPrezziComponentiDaListino.Size = New System.Drawing.Size(33, 25)
        Me.AggiornaPrezziComponentiDaListino.TabIndex = 234
        Me.AggiornaPrezziComponentiDaListino.UseVisualStyleBackColor = True
        Me.AggiornaPrezziComponentiDaListino.Visible = False
        '
        'F_DistintaBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.AggiornaPrezzo)
        Me.Controls.Add(Me.ImpostaPrezzo)
        Me.Controls.Add(Me.AggiornaAnnulla)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_DistintaBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Distinta Base"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.GrigliaArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBoxTipologiaPrezziDistinta.ResumeLayout(False)
        Me.GroupBoxInfoProduzione.ResumeLayout(False)
        Me.GroupBoxInfoProduzione.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxInfoKIT.ResumeLayout(False)
        Me.GroupBoxInfoKIT.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaComponenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxOpzioniKIT.ResumeLayout(False)
        Me.GroupBoxOpzioniKIT.PerformLayout()
        Me.GroupBoxTotale.ResumeLayout(False)
        Me.GroupBoxTotale.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
