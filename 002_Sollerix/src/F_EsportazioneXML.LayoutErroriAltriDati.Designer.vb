Partial Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progetazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_EsportazioneXML))
        '
        'ImmaginePallino
        '
        Me.ImmaginePallino.Name = "ImmaginePallino"
        Me.ImmaginePallino.Size = New System.Drawing.Size(14, 12)
        Me.ImmaginePallino.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmaginePallino.TabIndex = 566
        Me.ImmaginePallino.TabStop = False
        Me.ImmaginePallino.Visible = False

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
        Me.Label6.Size = New System.Drawing.Size(329, 16)
        Me.Label6.TabIndex = 331
        Me.Label6.Text = "Non sono stati riscontrati errori ..."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrigliaErrori
        '
        Me.GrigliaErrori.AllowUserToAddRows = False
        Me.GrigliaErrori.AllowUserToDeleteRows = False
        Me.GrigliaErrori.AllowUserToResizeColumns = False
        Me.GrigliaErrori.AllowUserToResizeRows = False
        Me.GrigliaErrori.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaErrori.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GrigliaErrori.BackgroundColor = System.Drawing.SystemColors.Control
        Me.GrigliaErrori.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrigliaErrori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaErrori.ColumnHeadersVisible = False
        Me.GrigliaErrori.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaErrori.GridColor = System.Drawing.SystemColors.Control
        Me.GrigliaErrori.Location = New System.Drawing.Point(3, 26)
        Me.GrigliaErrori.Name = "GrigliaErrori"
        Me.GrigliaErrori.RowHeadersVisible = False
        Me.GrigliaErrori.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
        Me.GrigliaErrori.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GrigliaErrori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaErrori.Size = New System.Drawing.Size(330, 76)
        Me.GrigliaErrori.TabIndex = 566
        Me.GrigliaErrori.TabStop = False
        '
        'VisualizzaErrori
        '
        Me.VisualizzaErrori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaErrori.Image = CType(resources.GetObject("VisualizzaErrori.Image"), System.Drawing.Image)
        Me.VisualizzaErrori.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.VisualizzaErrori.Location = New System.Drawing.Point(1411, 147)
        Me.VisualizzaErrori.Name = "VisualizzaErrori"
        Me.VisualizzaErrori.Size = New System.Drawing.Size(140, 75)
        Me.VisualizzaErrori.TabIndex = 333
        Me.VisualizzaErrori.Text = "Visualizza errori!"
        Me.VisualizzaErrori.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.VisualizzaErrori.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage16)
        Me.TabControl4.Controls.Add(Me.TabPage15)
        Me.TabControl4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl4.Location = New System.Drawing.Point(4, 242)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(1258, 261)
        Me.TabControl4.TabIndex = 562
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.GroupBox9)
        Me.TabPage16.Controls.Add(Me.GroupBox6)
        Me.TabPage16.Controls.Add(Me.GroupBox5)
        Me.TabPage16.Controls.Add(Me.GroupBox14)
        Me.TabPage16.Controls.Add(Me.GroupBox7)
        Me.TabPage16.Controls.Add(Me.GroupBox8)
        Me.TabPage16.Location = New System.Drawing.Point(4, 24)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(1250, 233)
        Me.TabPage16.TabIndex = 1
        Me.TabPage16.Text = "Cedente / Prestatore"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.GroupBox4)
        Me.TabPage15.Controls.Add(Me.GroupBox19)
        Me.TabPage15.Controls.Add(Me.GroupBox11)
        Me.TabPage15.Controls.Add(Me.GroupBox12)
        Me.TabPage15.Location = New System.Drawing.Point(4, 24)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(1250, 233)
        Me.TabPage15.TabIndex = 0
        Me.TabPage15.Text = "Cessionario / Committente"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(970, -5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(277, 238)
        Me.GroupBox4.TabIndex = 163
        Me.GroupBox4.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ImportaDDT)
        Me.GroupBox10.Controls.Add(Me.DataDDT)
        Me.GroupBox10.Controls.Add(Me.NumeroDDT)
        Me.GroupBox10.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox10.Controls.Add(Me.Label34)
        Me.GroupBox10.Controls.Add(Me.CancellaTuttoDDT)
        Me.GroupBox10.Controls.Add(Me.InserisciDDT)
        Me.GroupBox10.Controls.Add(Me.GrigliaDDT)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(322, 499)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(235, 184)
        Me.GroupBox10.TabIndex = 563
        Me.GroupBox10.TabStop = False
        '
        'Label34
        '
        Me.Label34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Gray
        Me.Label34.Location = New System.Drawing.Point(3, 10)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(228, 16)
        Me.Label34.TabIndex = 336
        Me.Label34.Text = "Riferimenti DDT"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Causale)
        Me.GroupBox17.Controls.Add(Me.Label35)
        Me.GroupBox17.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox17.Location = New System.Drawing.Point(4, 156)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(379, 85)
        Me.GroupBox17.TabIndex = 565
        Me.GroupBox17.TabStop = False
        '
        'Causale
        '
        Me.Causale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Causale.BackColor = System.Drawing.Color.White
        Me.Causale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Causale.Location = New System.Drawing.Point(4, 29)
        Me.Causale.MaxLength = 200
        Me.Causale.Multiline = True
        Me.Causale.Name = "Causale"
        Me.Causale.Size = New System.Drawing.Size(371, 51)
        Me.Causale.TabIndex = 331
        '
        'Label35
        '
        Me.Label35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(3, 10)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(373, 16)
        Me.Label35.TabIndex = 330
        Me.Label35.Text = "Causale Documento"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxAltriDatiGestionali
        '
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label59)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.NumeroLineaAltriDatiGestionali)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.LineaAltriDatiGestionali)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label57)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label56)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label55)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label54)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.Label43)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoNumero)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.TipoDato)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoData)
        Me.GroupBoxAltriDatiGestionali.Controls.Add(Me.RiferimentoTesto)
        Me.GroupBoxAltriDatiGestionali.Enabled = False
        Me.GroupBoxAltriDatiGestionali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAltriDatiGestionali.Location = New System.Drawing.Point(4, 499)
        Me.GroupBoxAltriDatiGestionali.Name = "GroupBoxAltriDatiGestionali"
        Me.GroupBoxAltriDatiGestionali.Size = New System.Drawing.Size(315, 152)
        Me.GroupBoxAltriDatiGestionali.TabIndex = 566
        Me.GroupBoxAltriDatiGestionali.TabStop = False
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Gray
        Me.Label59.Location = New System.Drawing.Point(3, 119)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(309, 4)
        Me.Label59.TabIndex = 346
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumeroLineaAltriDatiGestionali
        '
        Me.NumeroLineaAltriDatiGestionali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NumeroLineaAltriDatiGestionali.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NumeroLineaAltriDatiGestionali.FormattingEnabled = True
        Me.NumeroLineaAltriDatiGestionali.Location = New System.Drawing.Point(251, 54)
        Me.NumeroLineaAltriDatiGestionali.Name = "NumeroLineaAltriDatiGestionali"
        Me.NumeroLineaAltriDatiGestionali.Size = New System.Drawing.Size(61, 23)
        Me.NumeroLineaAltriDatiGestionali.TabIndex = 345
        Me.NumeroLineaAltriDatiGestionali.TabStop = False
        Me.NumeroLineaAltriDatiGestionali.Visible = False
        '
        'LineaAltriDatiGestionali
        '
        Me.LineaAltriDatiGestionali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LineaAltriDatiGestionali.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineaAltriDatiGestionali.FormattingEnabled = True
        Me.LineaAltriDatiGestionali.Location = New System.Drawing.Point(3, 125)
        Me.LineaAltriDatiGestionali.Name = "LineaAltriDatiGestionali"
        Me.LineaAltriDatiGestionali.Size = New System.Drawing.Size(309, 23)
        Me.LineaAltriDatiGestionali.TabIndex = 344
        Me.LineaAltriDatiGestionali.TabStop = False
        '
        'Label57
        '
        Me.Label57.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkGray
        Me.Label57.Location = New System.Drawing.Point(3, 56)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(309, 16)
        Me.Label57.TabIndex = 343
        Me.Label57.Text = "Riferimenti ..."
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(5, 98)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(65, 15)
        Me.Label56.TabIndex = 342
        Me.Label56.Text = "Nro / Data:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(30, 76)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 15)
        Me.Label55.TabIndex = 341
        Me.Label55.Text = "Testo:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(7, 32)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(63, 15)
        Me.Label54.TabIndex = 340
        Me.Label54.Text = "Tipo Dato:"
        '
        'Label43
        '
        Me.Label43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Gray
        Me.Label43.Location = New System.Drawing.Point(3, 10)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(309, 16)
        Me.Label43.TabIndex = 339
        Me.Label43.Text = "Altri Dati Gestionali"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RiferimentoNumero
        '
        Me.RiferimentoNumero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RiferimentoNumero.Location = New System.Drawing.Point(71, 96)
        Me.RiferimentoNumero.MaxLength = 21
        Me.RiferimentoNumero.Name = "RiferimentoNumero"
        Me.RiferimentoNumero.Size = New System.Drawing.Size(170, 21)
        Me.RiferimentoNumero.TabIndex = 2
        '
        'TipoDato
        '
        Me.TipoDato.BackColor = System.Drawing.SystemColors.Info
        Me.TipoDato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDato.Location = New System.Drawing.Point(71, 30)
        Me.TipoDato.MaxLength = 10
        Me.TipoDato.Name = "TipoDato"
        Me.TipoDato.Size = New System.Drawing.Size(241, 21)
        Me.TipoDato.TabIndex = 0
        '
        'RiferimentoData
        '
        Me.RiferimentoData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RiferimentoData.Location = New System.Drawing.Point(242, 96)
        Me.RiferimentoData.MaxLength = 10
        Me.RiferimentoData.Name = "RiferimentoData"
        Me.RiferimentoData.Size = New System.Drawing.Size(70, 21)
        Me.RiferimentoData.TabIndex = 3
        Me.RiferimentoData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RiferimentoTesto
        '
        Me.RiferimentoTesto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RiferimentoTesto.Location = New System.Drawing.Point(71, 74)
        Me.RiferimentoTesto.MaxLength = 60
        Me.RiferimentoTesto.Name = "RiferimentoTesto"
        Me.RiferimentoTesto.Size = New System.Drawing.Size(241, 21)
        Me.RiferimentoTesto.TabIndex = 1
        '
        'AbilitaSezioneAltriDatiGestionali
        '
        Me.AbilitaSezioneAltriDatiGestionali.AutoSize = True
        Me.AbilitaSezioneAltriDatiGestionali.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AbilitaSezioneAltriDatiGestionali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AbilitaSezioneAltriDatiGestionali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbilitaSezioneAltriDatiGestionali.ForeColor = System.Drawing.Color.Gray
        Me.AbilitaSezioneAltriDatiGestionali.Location = New System.Drawing.Point(24, 12)
        Me.AbilitaSezioneAltriDatiGestionali.Name = "AbilitaSezioneAltriDatiGestionali"
        Me.AbilitaSezioneAltriDatiGestionali.Size = New System.Drawing.Size(285, 19)
        Me.AbilitaSezioneAltriDatiGestionali.TabIndex = 346
        Me.AbilitaSezioneAltriDatiGestionali.TabStop = False
        Me.AbilitaSezioneAltriDatiGestionali.Text = "Abilita sezione ""Altri Dati Gestionali"" (2.2.1.16)"
        Me.AbilitaSezioneAltriDatiGestionali.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.AbilitaSezioneAltriDatiGestionali)
        Me.GroupBox21.Location = New System.Drawing.Point(4, 646)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(315, 37)
        Me.GroupBox21.TabIndex = 567
        Me.GroupBox21.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.NonEsportareImportoBollo)
        Me.GroupBox16.Controls.Add(Me.LabelAllegato)
        Me.GroupBox16.Controls.Add(Me.EtichettaCodiceArticoloCliente)
        Me.GroupBox16.Controls.Add(Me.Label62)
        Me.GroupBox16.Controls.Add(Me.EsportaRigheDescrittive)
        Me.GroupBox16.Controls.Add(Me.NonEsportareCodiciArticolo)
        Me.GroupBox16.Controls.Add(Me.Label60)
        Me.GroupBox16.Controls.Add(Me.AllegaFile)
        Me.GroupBox16.Location = New System.Drawing.Point(727, 55)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(202, 152)
        Me.GroupBox16.TabIndex = 568
        Me.GroupBox16.TabStop = False
        '
        'NonEsportareImportoBollo
        '
        Me.NonEsportareImportoBollo.AutoSize = True
        Me.NonEsportareImportoBollo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NonEsportareImportoBollo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonEsportareImportoBollo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NonEsportareImportoBollo.Location = New System.Drawing.Point(6, 77)
        Me.NonEsportareImportoBollo.Name = "NonEsportareImportoBollo"
        Me.NonEsportareImportoBollo.Size = New System.Drawing.Size(185, 19)
        Me.NonEsportareImportoBollo.TabIndex = 164
        Me.NonEsportareImportoBollo.TabStop = False
        Me.NonEsportareImportoBollo.Text = "Non Esportare Importo Bollo"
        Me.NonEsportareImportoBollo.UseVisualStyleBackColor = True
        '
        'EtichettaCodiceArticoloCliente
        '
        Me.EtichettaCodiceArticoloCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EtichettaCodiceArticoloCliente.Location = New System.Drawing.Point(3, 125)
        Me.EtichettaCodiceArticoloCliente.MaxLength = 20
        Me.EtichettaCodiceArticoloCliente.Name = "EtichettaCodiceArticoloCliente"
        Me.EtichettaCodiceArticoloCliente.Size = New System.Drawing.Size(194, 21)
        Me.EtichettaCodiceArticoloCliente.TabIndex = 163
        Me.EtichettaCodiceArticoloCliente.TabStop = False
        '
        'Label62
        '
        Me.Label62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label62.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Gray
        Me.Label62.Location = New System.Drawing.Point(3, 109)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(195, 16)
        Me.Label62.TabIndex = 163
        Me.Label62.Text = "Etichetta Codice Articolo"
        '
        'EsportaRigheDescrittive
        '
        Me.EsportaRigheDescrittive.AutoSize = True
        Me.EsportaRigheDescrittive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EsportaRigheDescrittive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportaRigheDescrittive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EsportaRigheDescrittive.Location = New System.Drawing.Point(6, 60)
        Me.EsportaRigheDescrittive.Name = "EsportaRigheDescrittive"
        Me.EsportaRigheDescrittive.Size = New System.Drawing.Size(169, 19)
        Me.EsportaRigheDescrittive.TabIndex = 162
        Me.EsportaRigheDescrittive.TabStop = False
        Me.EsportaRigheDescrittive.Text = "Esporta Righe Descrittive"
        Me.EsportaRigheDescrittive.UseVisualStyleBackColor = True
        '
        'NonEsportareCodiciArticolo
        '
        Me.NonEsportareCodiciArticolo.AutoSize = True
        Me.NonEsportareCodiciArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NonEsportareCodiciArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonEsportareCodiciArticolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NonEsportareCodiciArticolo.Location = New System.Drawing.Point(6, 44)
        Me.NonEsportareCodiciArticolo.Name = "NonEsportareCodiciArticolo"
        Me.NonEsportareCodiciArticolo.Size = New System.Drawing.Size(192, 19)
        Me.NonEsportareCodiciArticolo.TabIndex = 161
        Me.NonEsportareCodiciArticolo.TabStop = False
        Me.NonEsportareCodiciArticolo.Text = "Non Esportare Codici Articolo"
        Me.NonEsportareCodiciArticolo.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Gray
        Me.Label60.Location = New System.Drawing.Point(3, 10)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(195, 16)
        Me.Label60.TabIndex = 147
        Me.Label60.Text = "Opzioni Invio / Esportazione"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Label1)
        Me.GroupBox22.Controls.Add(Me.CodiceDestinatarioTrasmissione)
        Me.GroupBox22.Controls.Add(Me.PECDestinatario)
        Me.GroupBox22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox22.Location = New System.Drawing.Point(4, 107)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(379, 54)
        Me.GroupBox22.TabIndex = 569
        Me.GroupBox22.TabStop = False
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label61)
        Me.GroupBox23.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox23.Location = New System.Drawing.Point(727, 202)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(202, 39)
        Me.GroupBox23.TabIndex = 570
        Me.GroupBox23.TabStop = False
        '
        'Label61
        '
        Me.Label61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Gray
        Me.Label61.Location = New System.Drawing.Point(3, 31)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(196, 5)
        Me.Label61.TabIndex = 331
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_EsportazioneXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Messaggi)
        Me.Controls.Add(Me.TabControl4)
        Me.Controls.Add(Me.VisualizzaErrori)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox18)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox20)
        Me.Controls.Add(Me.GroupBox15)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBoxCodiceRitenutaEnasarco)
        Me.Controls.Add(Me.GroupBoxAltriDatiGestionali)
        Me.Controls.Add(Me.GroupBox21)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox22)
        Me.Controls.Add(Me.GroupBox17)
        Me.Controls.Add(Me.GroupBox23)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1280, 725)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_EsportazioneXML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esportazione XML"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.InfoStabile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBoxCodiceRitenutaEnasarco.ResumeLayout(False)
        Me.GroupBoxCodiceRitenutaEnasarco.PerformLayout()
        CType(Me.InfoCausalePagamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.GrigliaOrdini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        CType(Me.GrigliaContratto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.GrigliaConvenzione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        CType(Me.GrigliaRicezione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        CType(Me.GrigliaFatture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaDDT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.InformazioniNature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.ImmaginePallino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaErrori, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBoxAltriDatiGestionali.ResumeLayout(False)
        Me.GroupBoxAltriDatiGestionali.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
