<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ProgrammazioneInterventi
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ProgrammazioneInterventi))
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaProgrammazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovaProgrammazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaTuttiLeProgrammazioniDegliInterventi = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.Indirizzo = New System.Windows.Forms.TextBox()
        Me.Comune = New System.Windows.Forms.TextBox()
        Me.IndiceProgrammazione = New System.Windows.Forms.TextBox()
        Me.Provincia = New System.Windows.Forms.TextBox()
        Me.Cap = New System.Windows.Forms.TextBox()
        Me.GrigliaProgrammazioni = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ResetCampiCliente = New System.Windows.Forms.Button()
        Me.IndiceAnagrafica = New System.Windows.Forms.ComboBox()
        Me.LabelRagioneSociale = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.CodiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.GroupBoxDestinazione = New System.Windows.Forms.GroupBox()
        Me.CopiaDatiFiscali = New System.Windows.Forms.LinkLabel()
        Me.LabelZonaDestinazione = New System.Windows.Forms.Label()
        Me.ZonaDestinazione = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IndiceDestinazione = New System.Windows.Forms.ComboBox()
        Me.ComuniTrovati2 = New System.Windows.Forms.ListBox()
        Me.LabelTelefonoDestinazione = New System.Windows.Forms.Label()
        Me.LabelStatoDestinazione = New System.Windows.Forms.Label()
        Me.LabelProvinciaDestinazione = New System.Windows.Forms.Label()
        Me.LabelComuneDestinazione = New System.Windows.Forms.Label()
        Me.LabelCapDestinazione = New System.Windows.Forms.Label()
        Me.LabelRagioneSocialeDestinazione = New System.Windows.Forms.Label()
        Me.RagioneSocialeDestinazione = New System.Windows.Forms.ComboBox()
        Me.ResetCampiDestinazione = New System.Windows.Forms.Button()
        Me.ComuneTrovato2 = New System.Windows.Forms.TextBox()
        Me.CapTrovato2 = New System.Windows.Forms.TextBox()
        Me.ProvinciaTrovata2 = New System.Windows.Forms.TextBox()
        Me.ProvinciaDestinazione = New System.Windows.Forms.TextBox()
        Me.ComuneDestinazione = New System.Windows.Forms.TextBox()
        Me.TelefonoDestinazione = New System.Windows.Forms.TextBox()
        Me.StatoDestinazione = New System.Windows.Forms.TextBox()
        Me.LabelIndirizzoDestinazione = New System.Windows.Forms.Label()
        Me.IndirizzoDestinazione = New System.Windows.Forms.TextBox()
        Me.CapDestinazione = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Mese = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ConfiguraDescrizioneInterventoProgrammato = New System.Windows.Forms.Button()
        Me.DescrizioneInterventoProgrammato = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Cadenza = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelCodiceDestinazione = New System.Windows.Forms.Label()
        Me.MenuStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GrigliaProgrammazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxDestinazione.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(684, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(516, 43)
        Me.LabelMenuTitolo.TabIndex = 301
        Me.LabelMenuTitolo.Text = "» programmazione interventi ..."
        Me.LabelMenuTitolo.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.SalvaProgrammazione, Me.NuovaProgrammazione, Me.CancellaTuttiLeProgrammazioniDegliInterventi})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 299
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
        'SalvaProgrammazione
        '
        Me.SalvaProgrammazione.AutoSize = False
        Me.SalvaProgrammazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalvaProgrammazione.ForeColor = System.Drawing.Color.Black
        Me.SalvaProgrammazione.Image = CType(resources.GetObject("SalvaProgrammazione.Image"), System.Drawing.Image)
        Me.SalvaProgrammazione.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SalvaProgrammazione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SalvaProgrammazione.Name = "SalvaProgrammazione"
        Me.SalvaProgrammazione.Size = New System.Drawing.Size(80, 50)
        Me.SalvaProgrammazione.Text = "Crea"
        Me.SalvaProgrammazione.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SalvaProgrammazione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NuovaProgrammazione
        '
        Me.NuovaProgrammazione.AutoSize = False
        Me.NuovaProgrammazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuovaProgrammazione.ForeColor = System.Drawing.Color.Black
        Me.NuovaProgrammazione.Image = CType(resources.GetObject("NuovaProgrammazione.Image"), System.Drawing.Image)
        Me.NuovaProgrammazione.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NuovaProgrammazione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NuovaProgrammazione.Name = "NuovaProgrammazione"
        Me.NuovaProgrammazione.Size = New System.Drawing.Size(80, 50)
        Me.NuovaProgrammazione.Text = "Nuovo"
        Me.NuovaProgrammazione.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NuovaProgrammazione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CancellaTuttiLeProgrammazioniDegliInterventi
        '
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.AutoSize = False
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.ForeColor = System.Drawing.Color.Black
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.Image = CType(resources.GetObject("CancellaTuttiLeProgrammazioniDegliInterventi.Image"), System.Drawing.Image)
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.Name = "CancellaTuttiLeProgrammazioniDegliInterventi"
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.Size = New System.Drawing.Size(94, 50)
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.Text = "Cancella"
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancellaTuttiLeProgrammazioniDegliInterventi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox1.Controls.Add(Me.Indirizzo)
        Me.GroupBox1.Controls.Add(Me.Comune)
        Me.GroupBox1.Controls.Add(Me.IndiceProgrammazione)
        Me.GroupBox1.Controls.Add(Me.Provincia)
        Me.GroupBox1.Controls.Add(Me.Cap)
        Me.GroupBox1.Controls.Add(Me.GrigliaProgrammazioni)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox1.Location = New System.Drawing.Point(286, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(973, 629)
        Me.GroupBox1.TabIndex = 302
        Me.GroupBox1.TabStop = False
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
        Me.Label3.Size = New System.Drawing.Size(966, 15)
        Me.Label3.TabIndex = 267
        Me.Label3.Text = "Programmazioni"
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(465, 285)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(45, 34)
        Me.PulsantePerImmagine.TabIndex = 149
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'Indirizzo
        '
        Me.Indirizzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(71, 241)
        Me.Indirizzo.MaxLength = 255
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(192, 21)
        Me.Indirizzo.TabIndex = 353
        Me.Indirizzo.TabStop = False
        Me.Indirizzo.Visible = False
        '
        'Comune
        '
        Me.Comune.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comune.Location = New System.Drawing.Point(127, 263)
        Me.Comune.MaxLength = 255
        Me.Comune.Name = "Comune"
        Me.Comune.Size = New System.Drawing.Size(108, 21)
        Me.Comune.TabIndex = 355
        Me.Comune.TabStop = False
        Me.Comune.Visible = False
        '
        'IndiceProgrammazione
        '
        Me.IndiceProgrammazione.BackColor = System.Drawing.SystemColors.Info
        Me.IndiceProgrammazione.Location = New System.Drawing.Point(71, 138)
        Me.IndiceProgrammazione.Name = "IndiceProgrammazione"
        Me.IndiceProgrammazione.Size = New System.Drawing.Size(39, 21)
        Me.IndiceProgrammazione.TabIndex = 148
        Me.IndiceProgrammazione.Visible = False
        '
        'Provincia
        '
        Me.Provincia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Provincia.Location = New System.Drawing.Point(237, 263)
        Me.Provincia.MaxLength = 255
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(26, 21)
        Me.Provincia.TabIndex = 356
        Me.Provincia.TabStop = False
        Me.Provincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Provincia.Visible = False
        '
        'Cap
        '
        Me.Cap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cap.Location = New System.Drawing.Point(71, 263)
        Me.Cap.MaxLength = 255
        Me.Cap.Name = "Cap"
        Me.Cap.Size = New System.Drawing.Size(55, 21)
        Me.Cap.TabIndex = 354
        Me.Cap.TabStop = False
        Me.Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cap.Visible = False
        '
        'GrigliaProgrammazioni
        '
        Me.GrigliaProgrammazioni.AllowUserToAddRows = False
        Me.GrigliaProgrammazioni.AllowUserToDeleteRows = False
        Me.GrigliaProgrammazioni.AllowUserToResizeColumns = False
        Me.GrigliaProgrammazioni.AllowUserToResizeRows = False
        Me.GrigliaProgrammazioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaProgrammazioni.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaProgrammazioni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaProgrammazioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaProgrammazioni.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaProgrammazioni.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaProgrammazioni.Location = New System.Drawing.Point(4, 27)
        Me.GrigliaProgrammazioni.MultiSelect = False
        Me.GrigliaProgrammazioni.Name = "GrigliaProgrammazioni"
        Me.GrigliaProgrammazioni.RowHeadersVisible = False
        Me.GrigliaProgrammazioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaProgrammazioni.Size = New System.Drawing.Size(965, 597)
        Me.GrigliaProgrammazioni.TabIndex = 147
        Me.GrigliaProgrammazioni.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ResetCampiCliente)
        Me.GroupBox2.Controls.Add(Me.IndiceAnagrafica)
        Me.GroupBox2.Controls.Add(Me.LabelRagioneSociale)
        Me.GroupBox2.Controls.Add(Me.LabelCodice)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.RagioneSociale)
        Me.GroupBox2.Controls.Add(Me.CodiceAnagrafica)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(277, 55)
        Me.GroupBox2.TabIndex = 305
        Me.GroupBox2.TabStop = False
        '
        'ResetCampiCliente
        '
        Me.ResetCampiCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampiCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetCampiCliente.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetCampiCliente.Image = CType(resources.GetObject("ResetCampiCliente.Image"), System.Drawing.Image)
        Me.ResetCampiCliente.Location = New System.Drawing.Point(250, 26)
        Me.ResetCampiCliente.Name = "ResetCampiCliente"
        Me.ResetCampiCliente.Size = New System.Drawing.Size(25, 25)
        Me.ResetCampiCliente.TabIndex = 269
        Me.ResetCampiCliente.TabStop = False
        Me.ResetCampiCliente.UseVisualStyleBackColor = True
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.BackColor = System.Drawing.Color.Red
        Me.IndiceAnagrafica.FormattingEnabled = True
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(147, 27)
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(48, 23)
        Me.IndiceAnagrafica.TabIndex = 140
        Me.IndiceAnagrafica.TabStop = False
        Me.IndiceAnagrafica.Visible = False
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.BackColor = System.Drawing.SystemColors.Info
        Me.LabelRagioneSociale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSociale.ForeColor = System.Drawing.Color.Silver
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(65, 28)
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(168, 21)
        Me.LabelRagioneSociale.TabIndex = 268
        Me.LabelRagioneSociale.Text = "Ragione Sociale ..."
        Me.LabelRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodice
        '
        Me.LabelCodice.BackColor = System.Drawing.SystemColors.Info
        Me.LabelCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodice.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodice.Location = New System.Drawing.Point(6, 28)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(56, 21)
        Me.LabelCodice.TabIndex = 267
        Me.LabelCodice.Text = "Codice"
        Me.LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Label2.Size = New System.Drawing.Size(271, 15)
        Me.Label2.TabIndex = 266
        Me.Label2.Text = "Cliente"
        '
        'RagioneSociale
        '
        Me.RagioneSociale.BackColor = System.Drawing.SystemColors.Info
        Me.RagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale.FormattingEnabled = True
        Me.RagioneSociale.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RagioneSociale.IntegralHeight = False
        Me.RagioneSociale.ItemHeight = 15
        Me.RagioneSociale.Location = New System.Drawing.Point(64, 27)
        Me.RagioneSociale.MaxLength = 255
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(186, 23)
        Me.RagioneSociale.TabIndex = 1
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.BackColor = System.Drawing.SystemColors.Info
        Me.CodiceAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(4, 27)
        Me.CodiceAnagrafica.Multiline = True
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(59, 23)
        Me.CodiceAnagrafica.TabIndex = 0
        '
        'GroupBoxDestinazione
        '
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelCodiceDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.CopiaDatiFiscali)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelZonaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ZonaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.Label4)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndiceDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuniTrovati2)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelTelefonoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelStatoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelProvinciaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelComuneDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelCapDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelRagioneSocialeDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.RagioneSocialeDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ResetCampiDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneTrovato2)
        Me.GroupBoxDestinazione.Controls.Add(Me.CapTrovato2)
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaTrovata2)
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.TelefonoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.StatoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelIndirizzoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndirizzoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.CapDestinazione)
        Me.GroupBoxDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDestinazione.Location = New System.Drawing.Point(5, 105)
        Me.GroupBoxDestinazione.Name = "GroupBoxDestinazione"
        Me.GroupBoxDestinazione.Size = New System.Drawing.Size(277, 149)
        Me.GroupBoxDestinazione.TabIndex = 349
        Me.GroupBoxDestinazione.TabStop = False
        '
        'CopiaDatiFiscali
        '
        Me.CopiaDatiFiscali.AutoSize = True
        Me.CopiaDatiFiscali.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CopiaDatiFiscali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopiaDatiFiscali.Location = New System.Drawing.Point(164, 12)
        Me.CopiaDatiFiscali.Name = "CopiaDatiFiscali"
        Me.CopiaDatiFiscali.Size = New System.Drawing.Size(110, 15)
        Me.CopiaDatiFiscali.TabIndex = 366
        Me.CopiaDatiFiscali.TabStop = True
        Me.CopiaDatiFiscali.Text = "Copia dati fiscali ..."
        '
        'LabelZonaDestinazione
        '
        Me.LabelZonaDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelZonaDestinazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelZonaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZonaDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelZonaDestinazione.Location = New System.Drawing.Point(4, 126)
        Me.LabelZonaDestinazione.Name = "LabelZonaDestinazione"
        Me.LabelZonaDestinazione.Size = New System.Drawing.Size(269, 18)
        Me.LabelZonaDestinazione.TabIndex = 365
        Me.LabelZonaDestinazione.Text = "Zona ..."
        '
        'ZonaDestinazione
        '
        Me.ZonaDestinazione.BackColor = System.Drawing.Color.White
        Me.ZonaDestinazione.Enabled = False
        Me.ZonaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZonaDestinazione.Location = New System.Drawing.Point(3, 124)
        Me.ZonaDestinazione.MaxLength = 255
        Me.ZonaDestinazione.Name = "ZonaDestinazione"
        Me.ZonaDestinazione.Size = New System.Drawing.Size(271, 21)
        Me.ZonaDestinazione.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(271, 18)
        Me.Label4.TabIndex = 363
        Me.Label4.Text = "Presso"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IndiceDestinazione
        '
        Me.IndiceDestinazione.BackColor = System.Drawing.Color.Red
        Me.IndiceDestinazione.FormattingEnabled = True
        Me.IndiceDestinazione.Location = New System.Drawing.Point(68, 99)
        Me.IndiceDestinazione.Name = "IndiceDestinazione"
        Me.IndiceDestinazione.Size = New System.Drawing.Size(48, 23)
        Me.IndiceDestinazione.TabIndex = 179
        Me.IndiceDestinazione.TabStop = False
        Me.IndiceDestinazione.Visible = False
        '
        'ComuniTrovati2
        '
        Me.ComuniTrovati2.BackColor = System.Drawing.SystemColors.Info
        Me.ComuniTrovati2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComuniTrovati2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuniTrovati2.FormattingEnabled = True
        Me.ComuniTrovati2.ItemHeight = 15
        Me.ComuniTrovati2.Location = New System.Drawing.Point(55, 32)
        Me.ComuniTrovati2.Name = "ComuniTrovati2"
        Me.ComuniTrovati2.Size = New System.Drawing.Size(186, 47)
        Me.ComuniTrovati2.TabIndex = 175
        Me.ComuniTrovati2.Visible = False
        '
        'LabelTelefonoDestinazione
        '
        Me.LabelTelefonoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelTelefonoDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelTelefonoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTelefonoDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelTelefonoDestinazione.Location = New System.Drawing.Point(143, 104)
        Me.LabelTelefonoDestinazione.Name = "LabelTelefonoDestinazione"
        Me.LabelTelefonoDestinazione.Size = New System.Drawing.Size(130, 18)
        Me.LabelTelefonoDestinazione.TabIndex = 361
        Me.LabelTelefonoDestinazione.Text = "Telefono ..."
        '
        'LabelStatoDestinazione
        '
        Me.LabelStatoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelStatoDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelStatoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatoDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelStatoDestinazione.Location = New System.Drawing.Point(4, 104)
        Me.LabelStatoDestinazione.Name = "LabelStatoDestinazione"
        Me.LabelStatoDestinazione.Size = New System.Drawing.Size(135, 18)
        Me.LabelStatoDestinazione.TabIndex = 360
        Me.LabelStatoDestinazione.Text = "Nazione ..."
        '
        'LabelProvinciaDestinazione
        '
        Me.LabelProvinciaDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelProvinciaDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelProvinciaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProvinciaDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelProvinciaDestinazione.Location = New System.Drawing.Point(243, 82)
        Me.LabelProvinciaDestinazione.Name = "LabelProvinciaDestinazione"
        Me.LabelProvinciaDestinazione.Size = New System.Drawing.Size(30, 18)
        Me.LabelProvinciaDestinazione.TabIndex = 359
        Me.LabelProvinciaDestinazione.Text = "Pr"
        '
        'LabelComuneDestinazione
        '
        Me.LabelComuneDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelComuneDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelComuneDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelComuneDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelComuneDestinazione.Location = New System.Drawing.Point(57, 82)
        Me.LabelComuneDestinazione.Name = "LabelComuneDestinazione"
        Me.LabelComuneDestinazione.Size = New System.Drawing.Size(180, 18)
        Me.LabelComuneDestinazione.TabIndex = 358
        Me.LabelComuneDestinazione.Text = "Comune ..."
        '
        'LabelCapDestinazione
        '
        Me.LabelCapDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelCapDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCapDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCapDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCapDestinazione.Location = New System.Drawing.Point(5, 81)
        Me.LabelCapDestinazione.Name = "LabelCapDestinazione"
        Me.LabelCapDestinazione.Size = New System.Drawing.Size(46, 18)
        Me.LabelCapDestinazione.TabIndex = 357
        Me.LabelCapDestinazione.Text = "Cap"
        '
        'LabelRagioneSocialeDestinazione
        '
        Me.LabelRagioneSocialeDestinazione.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelRagioneSocialeDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRagioneSocialeDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSocialeDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelRagioneSocialeDestinazione.Location = New System.Drawing.Point(5, 35)
        Me.LabelRagioneSocialeDestinazione.Name = "LabelRagioneSocialeDestinazione"
        Me.LabelRagioneSocialeDestinazione.Size = New System.Drawing.Size(228, 19)
        Me.LabelRagioneSocialeDestinazione.TabIndex = 355
        Me.LabelRagioneSocialeDestinazione.Text = "Ragione Sociale ..."
        '
        'RagioneSocialeDestinazione
        '
        Me.RagioneSocialeDestinazione.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RagioneSocialeDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSocialeDestinazione.FormattingEnabled = True
        Me.RagioneSocialeDestinazione.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RagioneSocialeDestinazione.IntegralHeight = False
        Me.RagioneSocialeDestinazione.ItemHeight = 15
        Me.RagioneSocialeDestinazione.Location = New System.Drawing.Point(3, 32)
        Me.RagioneSocialeDestinazione.MaxLength = 255
        Me.RagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"
        Me.RagioneSocialeDestinazione.Size = New System.Drawing.Size(247, 23)
        Me.RagioneSocialeDestinazione.TabIndex = 23
        '
        'ResetCampiDestinazione
        '
        Me.ResetCampiDestinazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampiDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetCampiDestinazione.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetCampiDestinazione.Image = CType(resources.GetObject("ResetCampiDestinazione.Image"), System.Drawing.Image)
        Me.ResetCampiDestinazione.Location = New System.Drawing.Point(250, 31)
        Me.ResetCampiDestinazione.Name = "ResetCampiDestinazione"
        Me.ResetCampiDestinazione.Size = New System.Drawing.Size(25, 25)
        Me.ResetCampiDestinazione.TabIndex = 181
        Me.ResetCampiDestinazione.TabStop = False
        Me.ResetCampiDestinazione.UseVisualStyleBackColor = True
        '
        'ComuneTrovato2
        '
        Me.ComuneTrovato2.BackColor = System.Drawing.SystemColors.Info
        Me.ComuneTrovato2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneTrovato2.Location = New System.Drawing.Point(55, 58)
        Me.ComuneTrovato2.Name = "ComuneTrovato2"
        Me.ComuneTrovato2.Size = New System.Drawing.Size(186, 21)
        Me.ComuneTrovato2.TabIndex = 176
        Me.ComuneTrovato2.Visible = False
        '
        'CapTrovato2
        '
        Me.CapTrovato2.BackColor = System.Drawing.SystemColors.Info
        Me.CapTrovato2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapTrovato2.Location = New System.Drawing.Point(3, 58)
        Me.CapTrovato2.Name = "CapTrovato2"
        Me.CapTrovato2.Size = New System.Drawing.Size(51, 21)
        Me.CapTrovato2.TabIndex = 173
        Me.CapTrovato2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CapTrovato2.Visible = False
        '
        'ProvinciaTrovata2
        '
        Me.ProvinciaTrovata2.BackColor = System.Drawing.SystemColors.Info
        Me.ProvinciaTrovata2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaTrovata2.Location = New System.Drawing.Point(242, 58)
        Me.ProvinciaTrovata2.Name = "ProvinciaTrovata2"
        Me.ProvinciaTrovata2.Size = New System.Drawing.Size(32, 21)
        Me.ProvinciaTrovata2.TabIndex = 174
        Me.ProvinciaTrovata2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ProvinciaTrovata2.Visible = False
        '
        'ProvinciaDestinazione
        '
        Me.ProvinciaDestinazione.BackColor = System.Drawing.Color.White
        Me.ProvinciaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaDestinazione.Location = New System.Drawing.Point(242, 80)
        Me.ProvinciaDestinazione.MaxLength = 255
        Me.ProvinciaDestinazione.Name = "ProvinciaDestinazione"
        Me.ProvinciaDestinazione.Size = New System.Drawing.Size(32, 21)
        Me.ProvinciaDestinazione.TabIndex = 28
        Me.ProvinciaDestinazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComuneDestinazione
        '
        Me.ComuneDestinazione.BackColor = System.Drawing.Color.White
        Me.ComuneDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneDestinazione.Location = New System.Drawing.Point(55, 80)
        Me.ComuneDestinazione.MaxLength = 60
        Me.ComuneDestinazione.Name = "ComuneDestinazione"
        Me.ComuneDestinazione.Size = New System.Drawing.Size(186, 21)
        Me.ComuneDestinazione.TabIndex = 27
        '
        'TelefonoDestinazione
        '
        Me.TelefonoDestinazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.TelefonoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TelefonoDestinazione.Location = New System.Drawing.Point(141, 102)
        Me.TelefonoDestinazione.MaxLength = 255
        Me.TelefonoDestinazione.Name = "TelefonoDestinazione"
        Me.TelefonoDestinazione.Size = New System.Drawing.Size(133, 21)
        Me.TelefonoDestinazione.TabIndex = 30
        '
        'StatoDestinazione
        '
        Me.StatoDestinazione.BackColor = System.Drawing.Color.White
        Me.StatoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoDestinazione.Location = New System.Drawing.Point(3, 102)
        Me.StatoDestinazione.MaxLength = 255
        Me.StatoDestinazione.Name = "StatoDestinazione"
        Me.StatoDestinazione.Size = New System.Drawing.Size(137, 21)
        Me.StatoDestinazione.TabIndex = 29
        '
        'LabelIndirizzoDestinazione
        '
        Me.LabelIndirizzoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelIndirizzoDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelIndirizzoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIndirizzoDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelIndirizzoDestinazione.Location = New System.Drawing.Point(5, 58)
        Me.LabelIndirizzoDestinazione.Name = "LabelIndirizzoDestinazione"
        Me.LabelIndirizzoDestinazione.Size = New System.Drawing.Size(268, 18)
        Me.LabelIndirizzoDestinazione.TabIndex = 356
        Me.LabelIndirizzoDestinazione.Text = "Indirizzo ..."
        '
        'IndirizzoDestinazione
        '
        Me.IndirizzoDestinazione.BackColor = System.Drawing.Color.White
        Me.IndirizzoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoDestinazione.Location = New System.Drawing.Point(3, 56)
        Me.IndirizzoDestinazione.MaxLength = 60
        Me.IndirizzoDestinazione.Name = "IndirizzoDestinazione"
        Me.IndirizzoDestinazione.Size = New System.Drawing.Size(271, 21)
        Me.IndirizzoDestinazione.TabIndex = 25
        '
        'CapDestinazione
        '
        Me.CapDestinazione.BackColor = System.Drawing.Color.White
        Me.CapDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapDestinazione.Location = New System.Drawing.Point(3, 80)
        Me.CapDestinazione.MaxLength = 255
        Me.CapDestinazione.Name = "CapDestinazione"
        Me.CapDestinazione.Size = New System.Drawing.Size(51, 21)
        Me.CapDestinazione.TabIndex = 26
        Me.CapDestinazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Mese)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(5, 251)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(277, 56)
        Me.GroupBox4.TabIndex = 350
        Me.GroupBox4.TabStop = False
        '
        'Mese
        '
        Me.Mese.BackColor = System.Drawing.Color.White
        Me.Mese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Mese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mese.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mese.FormattingEnabled = True
        Me.Mese.IntegralHeight = False
        Me.Mese.Items.AddRange(New Object() {"", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.Mese.Location = New System.Drawing.Point(4, 28)
        Me.Mese.Name = "Mese"
        Me.Mese.Size = New System.Drawing.Size(269, 23)
        Me.Mese.TabIndex = 267
        Me.Mese.TabStop = False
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
        Me.Label5.Size = New System.Drawing.Size(271, 15)
        Me.Label5.TabIndex = 266
        Me.Label5.Text = "Mese"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ConfiguraDescrizioneInterventoProgrammato)
        Me.GroupBox5.Controls.Add(Me.DescrizioneInterventoProgrammato)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(5, 357)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(277, 56)
        Me.GroupBox5.TabIndex = 351
        Me.GroupBox5.TabStop = False
        '
        'ConfiguraDescrizioneInterventoProgrammato
        '
        Me.ConfiguraDescrizioneInterventoProgrammato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfiguraDescrizioneInterventoProgrammato.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfiguraDescrizioneInterventoProgrammato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConfiguraDescrizioneInterventoProgrammato.Location = New System.Drawing.Point(249, 27)
        Me.ConfiguraDescrizioneInterventoProgrammato.Name = "ConfiguraDescrizioneInterventoProgrammato"
        Me.ConfiguraDescrizioneInterventoProgrammato.Size = New System.Drawing.Size(25, 25)
        Me.ConfiguraDescrizioneInterventoProgrammato.TabIndex = 284
        Me.ConfiguraDescrizioneInterventoProgrammato.TabStop = False
        Me.ConfiguraDescrizioneInterventoProgrammato.Text = "«"
        Me.ConfiguraDescrizioneInterventoProgrammato.UseVisualStyleBackColor = True
        '
        'DescrizioneInterventoProgrammato
        '
        Me.DescrizioneInterventoProgrammato.BackColor = System.Drawing.Color.White
        Me.DescrizioneInterventoProgrammato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DescrizioneInterventoProgrammato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DescrizioneInterventoProgrammato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrizioneInterventoProgrammato.FormattingEnabled = True
        Me.DescrizioneInterventoProgrammato.IntegralHeight = False
        Me.DescrizioneInterventoProgrammato.Items.AddRange(New Object() {"", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.DescrizioneInterventoProgrammato.Location = New System.Drawing.Point(4, 28)
        Me.DescrizioneInterventoProgrammato.Name = "DescrizioneInterventoProgrammato"
        Me.DescrizioneInterventoProgrammato.Size = New System.Drawing.Size(245, 23)
        Me.DescrizioneInterventoProgrammato.TabIndex = 267
        Me.DescrizioneInterventoProgrammato.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 15)
        Me.Label1.TabIndex = 266
        Me.Label1.Text = "Descrizione Intervento"
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.PictureBox1)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(5, 410)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(277, 273)
        Me.GroupBox9.TabIndex = 366
        Me.GroupBox9.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 211)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(264, 57)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 357
        Me.PictureBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Cadenza)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 304)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(277, 56)
        Me.GroupBox3.TabIndex = 367
        Me.GroupBox3.TabStop = False
        '
        'Cadenza
        '
        Me.Cadenza.BackColor = System.Drawing.Color.White
        Me.Cadenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cadenza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cadenza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cadenza.FormattingEnabled = True
        Me.Cadenza.IntegralHeight = False
        Me.Cadenza.Items.AddRange(New Object() {"Annuale", "Biennale", "Triennale"})
        Me.Cadenza.Location = New System.Drawing.Point(4, 28)
        Me.Cadenza.Name = "Cadenza"
        Me.Cadenza.Size = New System.Drawing.Size(269, 23)
        Me.Cadenza.TabIndex = 267
        Me.Cadenza.TabStop = False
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
        Me.Label6.Size = New System.Drawing.Size(271, 15)
        Me.Label6.TabIndex = 266
        Me.Label6.Text = "Cadenza"
        '
        'LabelCodiceDestinazione
        '
        Me.LabelCodiceDestinazione.AutoSize = True
        Me.LabelCodiceDestinazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelCodiceDestinazione.ForeColor = System.Drawing.Color.Gray
        Me.LabelCodiceDestinazione.Location = New System.Drawing.Point(48, 11)
        Me.LabelCodiceDestinazione.Name = "LabelCodiceDestinazione"
        Me.LabelCodiceDestinazione.Size = New System.Drawing.Size(16, 15)
        Me.LabelCodiceDestinazione.TabIndex = 367
        Me.LabelCodiceDestinazione.Text = "..."
        '
        'F_ProgrammazioneInterventi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxDestinazione)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox9)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_ProgrammazioneInterventi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programmazione Interventi"
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GrigliaProgrammazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxDestinazione.ResumeLayout(False)
        Me.GroupBoxDestinazione.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IndiceProgrammazione As System.Windows.Forms.TextBox
    Friend WithEvents GrigliaProgrammazioni As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxDestinazione As System.Windows.Forms.GroupBox
    Friend WithEvents LabelZonaDestinazione As System.Windows.Forms.Label
    Friend WithEvents ZonaDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IndiceDestinazione As System.Windows.Forms.ComboBox
    Friend WithEvents ComuniTrovati2 As System.Windows.Forms.ListBox
    Friend WithEvents LabelTelefonoDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelStatoDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelProvinciaDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelComuneDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelCapDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSocialeDestinazione As System.Windows.Forms.Label
    Friend WithEvents RagioneSocialeDestinazione As System.Windows.Forms.ComboBox
    Friend WithEvents ResetCampiDestinazione As System.Windows.Forms.Button
    Friend WithEvents ComuneTrovato2 As System.Windows.Forms.TextBox
    Friend WithEvents CapTrovato2 As System.Windows.Forms.TextBox
    Friend WithEvents ProvinciaTrovata2 As System.Windows.Forms.TextBox
    Friend WithEvents ProvinciaDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents ComuneDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents TelefonoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents StatoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents CapDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents LabelIndirizzoDestinazione As System.Windows.Forms.Label
    Friend WithEvents IndirizzoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Mese As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents DescrizioneInterventoProgrammato As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ConfiguraDescrizioneInterventoProgrammato As System.Windows.Forms.Button
    Friend WithEvents ResetCampiCliente As System.Windows.Forms.Button
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents CopiaDatiFiscali As System.Windows.Forms.LinkLabel
    Friend WithEvents Provincia As System.Windows.Forms.TextBox
    Friend WithEvents Comune As System.Windows.Forms.TextBox
    Friend WithEvents Cap As System.Windows.Forms.TextBox
    Friend WithEvents Indirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SalvaProgrammazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovaProgrammazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Cadenza As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CancellaTuttiLeProgrammazioniDegliInterventi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelCodiceDestinazione As System.Windows.Forms.Label
End Class
