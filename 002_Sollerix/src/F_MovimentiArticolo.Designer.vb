<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MovimentiArticolo
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MovimentiArticolo))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.CodiceArticolo = New System.Windows.Forms.TextBox()
        Me.ImmagineBianca = New System.Windows.Forms.Button()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.Titolo = New System.Windows.Forms.Label()
        Me.SoloOrdinatiDaCliente = New System.Windows.Forms.CheckBox()
        Me.SoloCarico = New System.Windows.Forms.CheckBox()
        Me.SoloOrdinatiAFornitore = New System.Windows.Forms.CheckBox()
        Me.SoloScarico = New System.Windows.Forms.CheckBox()
        Me.IndiceDocumento = New System.Windows.Forms.TextBox()
        Me.GrigliaMovimentiArticolo = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TotaleOrdinaAFornitore = New System.Windows.Forms.TextBox()
        Me.TotaleOrdinaPerCliente = New System.Windows.Forms.TextBox()
        Me.TotaleCarica = New System.Windows.Forms.TextBox()
        Me.TotaleScarica = New System.Windows.Forms.TextBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.InformazioneEsportazione = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DelimitatorePuntoeVirgola = New System.Windows.Forms.RadioButton()
        Me.DelimitatoreTab = New System.Windows.Forms.RadioButton()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.TotaleImpegnati = New System.Windows.Forms.TextBox()
        Me.SoloImpegnati = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GrigliaMovimentiArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SoloImpegnati)
        Me.GroupBox1.Controls.Add(Me.Indice)
        Me.GroupBox1.Controls.Add(Me.CodiceArticolo)
        Me.GroupBox1.Controls.Add(Me.ImmagineBianca)
        Me.GroupBox1.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox1.Controls.Add(Me.Titolo)
        Me.GroupBox1.Controls.Add(Me.SoloOrdinatiDaCliente)
        Me.GroupBox1.Controls.Add(Me.SoloCarico)
        Me.GroupBox1.Controls.Add(Me.SoloOrdinatiAFornitore)
        Me.GroupBox1.Controls.Add(Me.SoloScarico)
        Me.GroupBox1.Controls.Add(Me.IndiceDocumento)
        Me.GroupBox1.Controls.Add(Me.GrigliaMovimentiArticolo)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1256, 596)
        Me.GroupBox1.TabIndex = 167
        Me.GroupBox1.TabStop = False
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.Color.Red
        Me.Indice.Location = New System.Drawing.Point(12, 114)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(30, 21)
        Me.Indice.TabIndex = 148
        Me.Indice.Visible = False
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.BackColor = System.Drawing.Color.White
        Me.CodiceArticolo.Location = New System.Drawing.Point(54, 44)
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Size = New System.Drawing.Size(294, 21)
        Me.CodiceArticolo.TabIndex = 147
        Me.CodiceArticolo.Visible = False
        '
        'ImmagineBianca
        '
        Me.ImmagineBianca.Image = CType(resources.GetObject("ImmagineBianca.Image"), System.Drawing.Image)
        Me.ImmagineBianca.Location = New System.Drawing.Point(51, 71)
        Me.ImmagineBianca.Name = "ImmagineBianca"
        Me.ImmagineBianca.Size = New System.Drawing.Size(33, 27)
        Me.ImmagineBianca.TabIndex = 146
        Me.ImmagineBianca.UseVisualStyleBackColor = True
        Me.ImmagineBianca.Visible = False
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(12, 71)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 27)
        Me.PulsantePerImmagine.TabIndex = 145
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'Titolo
        '
        Me.Titolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Titolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Titolo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Titolo.ForeColor = System.Drawing.Color.Gray
        Me.Titolo.Location = New System.Drawing.Point(4, 11)
        Me.Titolo.Name = "Titolo"
        Me.Titolo.Size = New System.Drawing.Size(1247, 18)
        Me.Titolo.TabIndex = 16
        Me.Titolo.Text = "Articolo"
        '
        'SoloOrdinatiDaCliente
        '
        Me.SoloOrdinatiDaCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SoloOrdinatiDaCliente.AutoSize = True
        Me.SoloOrdinatiDaCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloOrdinatiDaCliente.Location = New System.Drawing.Point(1053, 37)
        Me.SoloOrdinatiDaCliente.Name = "SoloOrdinatiDaCliente"
        Me.SoloOrdinatiDaCliente.Size = New System.Drawing.Size(15, 14)
        Me.SoloOrdinatiDaCliente.TabIndex = 15
        Me.SoloOrdinatiDaCliente.TabStop = False
        Me.SoloOrdinatiDaCliente.UseVisualStyleBackColor = True
        '
        'SoloCarico
        '
        Me.SoloCarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SoloCarico.AutoSize = True
        Me.SoloCarico.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloCarico.Location = New System.Drawing.Point(973, 37)
        Me.SoloCarico.Name = "SoloCarico"
        Me.SoloCarico.Size = New System.Drawing.Size(15, 14)
        Me.SoloCarico.TabIndex = 14
        Me.SoloCarico.TabStop = False
        Me.SoloCarico.UseVisualStyleBackColor = True
        '
        'SoloOrdinatiAFornitore
        '
        Me.SoloOrdinatiAFornitore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SoloOrdinatiAFornitore.AutoSize = True
        Me.SoloOrdinatiAFornitore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloOrdinatiAFornitore.Location = New System.Drawing.Point(1133, 37)
        Me.SoloOrdinatiAFornitore.Name = "SoloOrdinatiAFornitore"
        Me.SoloOrdinatiAFornitore.Size = New System.Drawing.Size(15, 14)
        Me.SoloOrdinatiAFornitore.TabIndex = 13
        Me.SoloOrdinatiAFornitore.TabStop = False
        Me.SoloOrdinatiAFornitore.UseVisualStyleBackColor = True
        '
        'SoloScarico
        '
        Me.SoloScarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SoloScarico.AutoSize = True
        Me.SoloScarico.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloScarico.Location = New System.Drawing.Point(893, 37)
        Me.SoloScarico.Name = "SoloScarico"
        Me.SoloScarico.Size = New System.Drawing.Size(15, 14)
        Me.SoloScarico.TabIndex = 12
        Me.SoloScarico.TabStop = False
        Me.SoloScarico.UseVisualStyleBackColor = True
        '
        'IndiceDocumento
        '
        Me.IndiceDocumento.BackColor = System.Drawing.Color.Red
        Me.IndiceDocumento.Location = New System.Drawing.Point(12, 44)
        Me.IndiceDocumento.Name = "IndiceDocumento"
        Me.IndiceDocumento.Size = New System.Drawing.Size(30, 21)
        Me.IndiceDocumento.TabIndex = 11
        Me.IndiceDocumento.Visible = False
        '
        'GrigliaMovimentiArticolo
        '
        Me.GrigliaMovimentiArticolo.AllowUserToAddRows = False
        Me.GrigliaMovimentiArticolo.AllowUserToDeleteRows = False
        Me.GrigliaMovimentiArticolo.AllowUserToResizeColumns = False
        Me.GrigliaMovimentiArticolo.AllowUserToResizeRows = False
        Me.GrigliaMovimentiArticolo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaMovimentiArticolo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaMovimentiArticolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaMovimentiArticolo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaMovimentiArticolo.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaMovimentiArticolo.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaMovimentiArticolo.Location = New System.Drawing.Point(4, 31)
        Me.GrigliaMovimentiArticolo.MultiSelect = False
        Me.GrigliaMovimentiArticolo.Name = "GrigliaMovimentiArticolo"
        Me.GrigliaMovimentiArticolo.RowHeadersVisible = False
        Me.GrigliaMovimentiArticolo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaMovimentiArticolo.Size = New System.Drawing.Size(1247, 560)
        Me.GrigliaMovimentiArticolo.TabIndex = 10
        Me.GrigliaMovimentiArticolo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TotaleImpegnati)
        Me.GroupBox2.Controls.Add(Me.TotaleOrdinaAFornitore)
        Me.GroupBox2.Controls.Add(Me.TotaleOrdinaPerCliente)
        Me.GroupBox2.Controls.Add(Me.TotaleCarica)
        Me.GroupBox2.Controls.Add(Me.TotaleScarica)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 646)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1256, 35)
        Me.GroupBox2.TabIndex = 260
        Me.GroupBox2.TabStop = False
        '
        'TotaleOrdinaAFornitore
        '
        Me.TotaleOrdinaAFornitore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotaleOrdinaAFornitore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TotaleOrdinaAFornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleOrdinaAFornitore.Location = New System.Drawing.Point(1073, 10)
        Me.TotaleOrdinaAFornitore.Name = "TotaleOrdinaAFornitore"
        Me.TotaleOrdinaAFornitore.ReadOnly = True
        Me.TotaleOrdinaAFornitore.Size = New System.Drawing.Size(79, 21)
        Me.TotaleOrdinaAFornitore.TabIndex = 7
        Me.TotaleOrdinaAFornitore.TabStop = False
        Me.TotaleOrdinaAFornitore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleOrdinaPerCliente
        '
        Me.TotaleOrdinaPerCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotaleOrdinaPerCliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TotaleOrdinaPerCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleOrdinaPerCliente.Location = New System.Drawing.Point(993, 10)
        Me.TotaleOrdinaPerCliente.Name = "TotaleOrdinaPerCliente"
        Me.TotaleOrdinaPerCliente.ReadOnly = True
        Me.TotaleOrdinaPerCliente.Size = New System.Drawing.Size(79, 21)
        Me.TotaleOrdinaPerCliente.TabIndex = 6
        Me.TotaleOrdinaPerCliente.TabStop = False
        Me.TotaleOrdinaPerCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleCarica
        '
        Me.TotaleCarica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotaleCarica.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TotaleCarica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleCarica.Location = New System.Drawing.Point(912, 10)
        Me.TotaleCarica.Name = "TotaleCarica"
        Me.TotaleCarica.ReadOnly = True
        Me.TotaleCarica.Size = New System.Drawing.Size(80, 21)
        Me.TotaleCarica.TabIndex = 5
        Me.TotaleCarica.TabStop = False
        Me.TotaleCarica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleScarica
        '
        Me.TotaleScarica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotaleScarica.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TotaleScarica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleScarica.Location = New System.Drawing.Point(831, 10)
        Me.TotaleScarica.Name = "TotaleScarica"
        Me.TotaleScarica.ReadOnly = True
        Me.TotaleScarica.Size = New System.Drawing.Size(80, 21)
        Me.TotaleScarica.TabIndex = 4
        Me.TotaleScarica.TabStop = False
        Me.TotaleScarica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.MenuStrip2.TabIndex = 283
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
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(813, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(388, 43)
        Me.LabelMenuTitolo.TabIndex = 298
        Me.LabelMenuTitolo.Text = "» movimenti articolo ..."
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 299
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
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
        Me.GroupBox6.Location = New System.Drawing.Point(10, 703)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(389, 47)
        Me.GroupBox6.TabIndex = 300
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
        'TotaleImpegnati
        '
        Me.TotaleImpegnati.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotaleImpegnati.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TotaleImpegnati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleImpegnati.Location = New System.Drawing.Point(1153, 10)
        Me.TotaleImpegnati.Name = "TotaleImpegnati"
        Me.TotaleImpegnati.ReadOnly = True
        Me.TotaleImpegnati.Size = New System.Drawing.Size(79, 21)
        Me.TotaleImpegnati.TabIndex = 8
        Me.TotaleImpegnati.TabStop = False
        Me.TotaleImpegnati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SoloImpegnati
        '
        Me.SoloImpegnati.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SoloImpegnati.AutoSize = True
        Me.SoloImpegnati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloImpegnati.Location = New System.Drawing.Point(1213, 37)
        Me.SoloImpegnati.Name = "SoloImpegnati"
        Me.SoloImpegnati.Size = New System.Drawing.Size(15, 14)
        Me.SoloImpegnati.TabIndex = 149
        Me.SoloImpegnati.TabStop = False
        Me.SoloImpegnati.UseVisualStyleBackColor = True
        '
        'F_MovimentiArticolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_MovimentiArticolo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimenti Articolo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GrigliaMovimentiArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SoloOrdinatiDaCliente As System.Windows.Forms.CheckBox
    Friend WithEvents SoloCarico As System.Windows.Forms.CheckBox
    Friend WithEvents SoloOrdinatiAFornitore As System.Windows.Forms.CheckBox
    Friend WithEvents SoloScarico As System.Windows.Forms.CheckBox
    Friend WithEvents IndiceDocumento As System.Windows.Forms.TextBox
    Friend WithEvents GrigliaMovimentiArticolo As System.Windows.Forms.DataGridView
    Friend WithEvents Titolo As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TotaleCarica As System.Windows.Forms.TextBox
    Friend WithEvents TotaleScarica As System.Windows.Forms.TextBox
    Friend WithEvents TotaleOrdinaAFornitore As System.Windows.Forms.TextBox
    Friend WithEvents TotaleOrdinaPerCliente As System.Windows.Forms.TextBox
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents ImmagineBianca As System.Windows.Forms.Button
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents SoloImpegnati As System.Windows.Forms.CheckBox
    Friend WithEvents TotaleImpegnati As System.Windows.Forms.TextBox
End Class
