<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaMagazzini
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_TabellaMagazzini))
        Me.ImpostaMagazziniDefault = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Nazione = New System.Windows.Forms.TextBox()
        Me.Riga3 = New System.Windows.Forms.TextBox()
        Me.Riga2 = New System.Windows.Forms.TextBox()
        Me.Riga1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Indirizzo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Telefono = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Referente = New System.Windows.Forms.TextBox()
        Me.Provincia = New System.Windows.Forms.TextBox()
        Me.Comune = New System.Windows.Forms.TextBox()
        Me.Cap = New System.Windows.Forms.TextBox()
        Me.Denominazione = New System.Windows.Forms.TextBox()
        Me.Note = New System.Windows.Forms.TextBox()
        Me.CancellaTutto = New System.Windows.Forms.Button()
        Me.PulsantePerImmagine = New System.Windows.Forms.Button()
        Me.Inserisci = New System.Windows.Forms.Button()
        Me.IndiceSelezione = New System.Windows.Forms.TextBox()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.Attivo = New System.Windows.Forms.CheckBox()
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImpostaMagazziniDefault
        '
        Me.ImpostaMagazziniDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImpostaMagazziniDefault.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpostaMagazziniDefault.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.ImpostaMagazziniDefault.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImpostaMagazziniDefault.Location = New System.Drawing.Point(7, 265)
        Me.ImpostaMagazziniDefault.Name = "ImpostaMagazziniDefault"
        Me.ImpostaMagazziniDefault.Size = New System.Drawing.Size(171, 32)
        Me.ImpostaMagazziniDefault.TabIndex = 175
        Me.ImpostaMagazziniDefault.TabStop = False
        Me.ImpostaMagazziniDefault.Text = "Imposta magazzino standard"
        Me.ImpostaMagazziniDefault.UseVisualStyleBackColor = True
        Me.ImpostaMagazziniDefault.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Controls.Add(Me.CancellaTutto)
        Me.GroupBox4.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox4.Controls.Add(Me.Inserisci)
        Me.GroupBox4.Controls.Add(Me.IndiceSelezione)
        Me.GroupBox4.Controls.Add(Me.Codice)
        Me.GroupBox4.Controls.Add(Me.Attivo)
        Me.GroupBox4.Controls.Add(Me.Descrizione)
        Me.GroupBox4.Controls.Add(Me.Griglia)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox4.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(897, 418)
        Me.GroupBox4.TabIndex = 170
        Me.GroupBox4.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ImpostaMagazziniDefault)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Nazione)
        Me.GroupBox1.Controls.Add(Me.Riga3)
        Me.GroupBox1.Controls.Add(Me.Riga2)
        Me.GroupBox1.Controls.Add(Me.Riga1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Indirizzo)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Telefono)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Referente)
        Me.GroupBox1.Controls.Add(Me.Provincia)
        Me.GroupBox1.Controls.Add(Me.Comune)
        Me.GroupBox1.Controls.Add(Me.Cap)
        Me.GroupBox1.Controls.Add(Me.Denominazione)
        Me.GroupBox1.Controls.Add(Me.Note)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(499, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 404)
        Me.GroupBox1.TabIndex = 145
        Me.GroupBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(3, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(386, 16)
        Me.Label14.TabIndex = 276
        Me.Label14.Text = "Denominazione"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label1.Location = New System.Drawing.Point(4, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 15)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "Cap/Com./Pr.:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(41, 156)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 15)
        Me.Label27.TabIndex = 156
        Me.Label27.Text = "Altro... :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(32, 132)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 15)
        Me.Label24.TabIndex = 155
        Me.Label24.Text = "Nazione:"
        '
        'Nazione
        '
        Me.Nazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nazione.Location = New System.Drawing.Point(88, 130)
        Me.Nazione.MaxLength = 255
        Me.Nazione.Name = "Nazione"
        Me.Nazione.Size = New System.Drawing.Size(297, 21)
        Me.Nazione.TabIndex = 151
        '
        'Riga3
        '
        Me.Riga3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Riga3.Location = New System.Drawing.Point(88, 202)
        Me.Riga3.MaxLength = 255
        Me.Riga3.Name = "Riga3"
        Me.Riga3.Size = New System.Drawing.Size(297, 21)
        Me.Riga3.TabIndex = 154
        '
        'Riga2
        '
        Me.Riga2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Riga2.Location = New System.Drawing.Point(88, 178)
        Me.Riga2.MaxLength = 255
        Me.Riga2.Name = "Riga2"
        Me.Riga2.Size = New System.Drawing.Size(297, 21)
        Me.Riga2.TabIndex = 153
        '
        'Riga1
        '
        Me.Riga1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Riga1.Location = New System.Drawing.Point(88, 154)
        Me.Riga1.MaxLength = 255
        Me.Riga1.Name = "Riga1"
        Me.Riga1.Size = New System.Drawing.Size(297, 21)
        Me.Riga1.TabIndex = 152
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label8.Location = New System.Drawing.Point(33, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Indirizzo:"
        '
        'Indirizzo
        '
        Me.Indirizzo.Location = New System.Drawing.Point(88, 58)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(297, 21)
        Me.Indirizzo.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label7.Location = New System.Drawing.Point(51, 226)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Note:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label6.Location = New System.Drawing.Point(30, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Telefono:"
        '
        'Telefono
        '
        Me.Telefono.Location = New System.Drawing.Point(88, 106)
        Me.Telefono.Name = "Telefono"
        Me.Telefono.Size = New System.Drawing.Size(297, 21)
        Me.Telefono.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label5.Location = New System.Drawing.Point(1, 300)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Referente:"
        Me.Label5.Visible = False
        '
        'Referente
        '
        Me.Referente.Location = New System.Drawing.Point(23, 318)
        Me.Referente.Name = "Referente"
        Me.Referente.Size = New System.Drawing.Size(42, 21)
        Me.Referente.TabIndex = 5
        Me.Referente.Visible = False
        '
        'Provincia
        '
        Me.Provincia.Location = New System.Drawing.Point(355, 82)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(30, 21)
        Me.Provincia.TabIndex = 4
        Me.Provincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Comune
        '
        Me.Comune.Location = New System.Drawing.Point(136, 82)
        Me.Comune.Name = "Comune"
        Me.Comune.Size = New System.Drawing.Size(218, 21)
        Me.Comune.TabIndex = 3
        '
        'Cap
        '
        Me.Cap.Location = New System.Drawing.Point(88, 82)
        Me.Cap.Name = "Cap"
        Me.Cap.Size = New System.Drawing.Size(47, 21)
        Me.Cap.TabIndex = 2
        Me.Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Denominazione
        '
        Me.Denominazione.BackColor = System.Drawing.SystemColors.Info
        Me.Denominazione.Location = New System.Drawing.Point(7, 34)
        Me.Denominazione.Name = "Denominazione"
        Me.Denominazione.Size = New System.Drawing.Size(378, 21)
        Me.Denominazione.TabIndex = 0
        '
        'Note
        '
        Me.Note.Location = New System.Drawing.Point(88, 226)
        Me.Note.Multiline = True
        Me.Note.Name = "Note"
        Me.Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Note.Size = New System.Drawing.Size(297, 172)
        Me.Note.TabIndex = 7
        '
        'CancellaTutto
        '
        Me.CancellaTutto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTutto.Image = CType(resources.GetObject("CancellaTutto.Image"), System.Drawing.Image)
        Me.CancellaTutto.Location = New System.Drawing.Point(373, 11)
        Me.CancellaTutto.Name = "CancellaTutto"
        Me.CancellaTutto.Size = New System.Drawing.Size(34, 23)
        Me.CancellaTutto.TabIndex = 5
        Me.CancellaTutto.TabStop = False
        Me.CancellaTutto.UseVisualStyleBackColor = True
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(87, 108)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 27)
        Me.PulsantePerImmagine.TabIndex = 144
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'Inserisci
        '
        Me.Inserisci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Inserisci.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inserisci.ForeColor = System.Drawing.Color.Black
        Me.Inserisci.Location = New System.Drawing.Point(406, 11)
        Me.Inserisci.Name = "Inserisci"
        Me.Inserisci.Size = New System.Drawing.Size(88, 23)
        Me.Inserisci.TabIndex = 5
        Me.Inserisci.Text = "Inserisci"
        Me.Inserisci.UseVisualStyleBackColor = True
        '
        'IndiceSelezione
        '
        Me.IndiceSelezione.BackColor = System.Drawing.Color.White
        Me.IndiceSelezione.Location = New System.Drawing.Point(148, 119)
        Me.IndiceSelezione.Name = "IndiceSelezione"
        Me.IndiceSelezione.Size = New System.Drawing.Size(39, 21)
        Me.IndiceSelezione.TabIndex = 15
        Me.IndiceSelezione.Visible = False
        '
        'Codice
        '
        Me.Codice.Enabled = False
        Me.Codice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.Location = New System.Drawing.Point(5, 12)
        Me.Codice.MaxLength = 255
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(54, 21)
        Me.Codice.TabIndex = 0
        '
        'Attivo
        '
        Me.Attivo.BackColor = System.Drawing.SystemColors.Control
        Me.Attivo.Checked = True
        Me.Attivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Attivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Attivo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Attivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Attivo.Location = New System.Drawing.Point(317, 14)
        Me.Attivo.Name = "Attivo"
        Me.Attivo.Size = New System.Drawing.Size(55, 18)
        Me.Attivo.TabIndex = 3
        Me.Attivo.TabStop = False
        Me.Attivo.Text = "Attivo"
        Me.Attivo.UseCompatibleTextRendering = True
        Me.Attivo.UseVisualStyleBackColor = False
        '
        'Descrizione
        '
        Me.Descrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descrizione.Location = New System.Drawing.Point(60, 12)
        Me.Descrizione.MaxLength = 255
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(252, 21)
        Me.Descrizione.TabIndex = 3
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeColumns = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(5, 35)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(488, 377)
        Me.Griglia.TabIndex = 1
        Me.Griglia.TabStop = False
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(905, 50)
        Me.MenuStrip2.TabIndex = 308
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
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(907, 6)
        Me.ProgressBarMenu.TabIndex = 310
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(465, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(376, 43)
        Me.LabelMenuTitolo.TabIndex = 311
        Me.LabelMenuTitolo.Text = "» tabella magazzini ..."
        '
        'F_TabellaMagazzini
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(905, 476)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_TabellaMagazzini"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tabella Magazzini"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImpostaMagazziniDefault As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CancellaTutto As System.Windows.Forms.Button
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents Inserisci As System.Windows.Forms.Button
    Friend WithEvents IndiceSelezione As System.Windows.Forms.TextBox
    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Attivo As System.Windows.Forms.CheckBox
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Provincia As System.Windows.Forms.TextBox
    Friend WithEvents Comune As System.Windows.Forms.TextBox
    Friend WithEvents Cap As System.Windows.Forms.TextBox
    Friend WithEvents Denominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Indirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Note As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Telefono As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Referente As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Nazione As System.Windows.Forms.TextBox
    Friend WithEvents Riga3 As System.Windows.Forms.TextBox
    Friend WithEvents Riga2 As System.Windows.Forms.TextBox
    Friend WithEvents Riga1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label

End Class
