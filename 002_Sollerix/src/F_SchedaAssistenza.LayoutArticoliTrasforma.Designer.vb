Partial Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaAssistenza))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'GrigliaArticoli
        '
        Me.GrigliaArticoli.AllowUserToResizeColumns = False
        Me.GrigliaArticoli.AllowUserToResizeRows = False
        Me.GrigliaArticoli.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaArticoli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaArticoli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaArticoli.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaArticoli.Location = New System.Drawing.Point(6, 13)
        Me.GrigliaArticoli.MultiSelect = False
        Me.GrigliaArticoli.Name = "GrigliaArticoli"
        Me.GrigliaArticoli.RowHeadersVisible = False
        Me.GrigliaArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaArticoli.Size = New System.Drawing.Size(806, 153)
        Me.GrigliaArticoli.TabIndex = 4
        Me.GrigliaArticoli.TabStop = False
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        Me.GroupBoxCampiRinominabili.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(815, 27)
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(201, 110)
        Me.GroupBoxCampiRinominabili.TabIndex = 5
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
        Me.LabelCampo4.Location = New System.Drawing.Point(8, 85)
        Me.LabelCampo4.Name = "LabelCampo4"
        Me.LabelCampo4.Size = New System.Drawing.Size(170, 18)
        Me.LabelCampo4.TabIndex = 244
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
        Me.LabelCampo3.Location = New System.Drawing.Point(8, 62)
        Me.LabelCampo3.Name = "LabelCampo3"
        Me.LabelCampo3.Size = New System.Drawing.Size(170, 18)
        Me.LabelCampo3.TabIndex = 243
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
        Me.LabelCampo2.Location = New System.Drawing.Point(8, 37)
        Me.LabelCampo2.Name = "LabelCampo2"
        Me.LabelCampo2.Size = New System.Drawing.Size(170, 18)
        Me.LabelCampo2.TabIndex = 242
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
        Me.LabelCampo1.Location = New System.Drawing.Point(8, 13)
        Me.LabelCampo1.Name = "LabelCampo1"
        Me.LabelCampo1.Size = New System.Drawing.Size(170, 18)
        Me.LabelCampo1.TabIndex = 241
        Me.LabelCampo1.Text = "Campo 1 ..."
        Me.LabelCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Campo4
        '
        Me.Campo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo4.BackColor = System.Drawing.Color.White
        Me.Campo4.FormattingEnabled = True
        Me.Campo4.Location = New System.Drawing.Point(4, 83)
        Me.Campo4.Name = "Campo4"
        Me.Campo4.Size = New System.Drawing.Size(192, 23)
        Me.Campo4.TabIndex = 240
        '
        'Campo3
        '
        Me.Campo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo3.BackColor = System.Drawing.Color.White
        Me.Campo3.FormattingEnabled = True
        Me.Campo3.Location = New System.Drawing.Point(4, 59)
        Me.Campo3.Name = "Campo3"
        Me.Campo3.Size = New System.Drawing.Size(192, 23)
        Me.Campo3.TabIndex = 239
        '
        'Campo2
        '
        Me.Campo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo2.BackColor = System.Drawing.Color.White
        Me.Campo2.FormattingEnabled = True
        Me.Campo2.Location = New System.Drawing.Point(4, 35)
        Me.Campo2.Name = "Campo2"
        Me.Campo2.Size = New System.Drawing.Size(192, 23)
        Me.Campo2.TabIndex = 238
        '
        'Campo1
        '
        Me.Campo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Campo1.BackColor = System.Drawing.Color.White
        Me.Campo1.FormattingEnabled = True
        Me.Campo1.Location = New System.Drawing.Point(4, 11)
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Size = New System.Drawing.Size(192, 23)
        Me.Campo1.TabIndex = 237
        '
        'GroupBox14
        '
        Me.GroupBox14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox14.Controls.Add(Me.InserisciArticolo)
        Me.GroupBox14.Controls.Add(Me.AggiungiArticolo)
        Me.GroupBox14.Location = New System.Drawing.Point(815, 132)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(201, 35)
        Me.GroupBox14.TabIndex = 189
        Me.GroupBox14.TabStop = False
        '
        'InserisciArticolo
        '
        Me.InserisciArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciArticolo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.InserisciArticolo.Location = New System.Drawing.Point(86, 9)
        Me.InserisciArticolo.Name = "InserisciArticolo"
        Me.InserisciArticolo.Size = New System.Drawing.Size(112, 23)
        Me.InserisciArticolo.TabIndex = 185
        Me.InserisciArticolo.TabStop = False
        Me.InserisciArticolo.Text = "Inserisci"
        Me.InserisciArticolo.UseVisualStyleBackColor = True
        '
        'AggiungiArticolo
        '
        Me.AggiungiArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiungiArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiungiArticolo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AggiungiArticolo.Location = New System.Drawing.Point(3, 9)
        Me.AggiungiArticolo.Name = "AggiungiArticolo"
        Me.AggiungiArticolo.Size = New System.Drawing.Size(83, 23)
        Me.AggiungiArticolo.TabIndex = 184
        Me.AggiungiArticolo.TabStop = False
        Me.AggiungiArticolo.Text = "Aggiungi"
        Me.AggiungiArticolo.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox29.Controls.Add(Me.QtaInserimentoArticoloInGriglia)
        Me.GroupBox29.Controls.Add(Me.Label69)
        Me.GroupBox29.Location = New System.Drawing.Point(815, 161)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(201, 36)
        Me.GroupBox29.TabIndex = 197
        Me.GroupBox29.TabStop = False
        '
        'QtaInserimentoArticoloInGriglia
        '
        Me.QtaInserimentoArticoloInGriglia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtaInserimentoArticoloInGriglia.ForeColor = System.Drawing.Color.Gray
        Me.QtaInserimentoArticoloInGriglia.Location = New System.Drawing.Point(116, 11)
        Me.QtaInserimentoArticoloInGriglia.Name = "QtaInserimentoArticoloInGriglia"
        Me.QtaInserimentoArticoloInGriglia.Size = New System.Drawing.Size(81, 21)
        Me.QtaInserimentoArticoloInGriglia.TabIndex = 187
        Me.QtaInserimentoArticoloInGriglia.TabStop = False
        Me.QtaInserimentoArticoloInGriglia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(6, 14)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(108, 15)
        Me.Label69.TabIndex = 188
        Me.Label69.Text = "Quantità proposta:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ApriMagazzino)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(4, 370)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(228, 44)
        Me.GroupBox6.TabIndex = 366
        Me.GroupBox6.TabStop = False
        '
        'GroupBoxFatturato
        '
        Me.GroupBoxFatturato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxFatturato.Controls.Add(Me.LabelDocumentoDiRiferimento)
        Me.GroupBoxFatturato.Controls.Add(Me.DocumentoDiRiferimento)
        Me.GroupBoxFatturato.Controls.Add(Me.Fatturato)
        Me.GroupBoxFatturato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFatturato.Location = New System.Drawing.Point(4, 623)
        Me.GroupBoxFatturato.Name = "GroupBoxFatturato"
        Me.GroupBoxFatturato.Size = New System.Drawing.Size(228, 60)
        Me.GroupBoxFatturato.TabIndex = 367
        Me.GroupBoxFatturato.TabStop = False
        '
        'LabelDocumentoDiRiferimento
        '
        Me.LabelDocumentoDiRiferimento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDocumentoDiRiferimento.BackColor = System.Drawing.Color.White
        Me.LabelDocumentoDiRiferimento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDocumentoDiRiferimento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDocumentoDiRiferimento.ForeColor = System.Drawing.Color.LightGray
        Me.LabelDocumentoDiRiferimento.Location = New System.Drawing.Point(7, 35)
        Me.LabelDocumentoDiRiferimento.Name = "LabelDocumentoDiRiferimento"
        Me.LabelDocumentoDiRiferimento.Size = New System.Drawing.Size(213, 18)
        Me.LabelDocumentoDiRiferimento.TabIndex = 353
        Me.LabelDocumentoDiRiferimento.Text = "Documento di riferimento"
        '
        'DocumentoDiRiferimento
        '
        Me.DocumentoDiRiferimento.BackColor = System.Drawing.Color.White
        Me.DocumentoDiRiferimento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentoDiRiferimento.Location = New System.Drawing.Point(5, 33)
        Me.DocumentoDiRiferimento.MaxLength = 255
        Me.DocumentoDiRiferimento.Name = "DocumentoDiRiferimento"
        Me.DocumentoDiRiferimento.Size = New System.Drawing.Size(218, 21)
        Me.DocumentoDiRiferimento.TabIndex = 4
        '
        'Fatturato
        '
        Me.Fatturato.AutoSize = True
        Me.Fatturato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Fatturato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fatturato.Location = New System.Drawing.Point(5, 11)
        Me.Fatturato.Name = "Fatturato"
        Me.Fatturato.Size = New System.Drawing.Size(123, 19)
        Me.Fatturato.TabIndex = 1
        Me.Fatturato.TabStop = False
        Me.Fatturato.Text = "Scheda Fatturata"
        Me.Fatturato.UseVisualStyleBackColor = True
        '
        'NonMovimentareMagazzino
        '
        Me.NonMovimentareMagazzino.AutoSize = True
        Me.NonMovimentareMagazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NonMovimentareMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonMovimentareMagazzino.Location = New System.Drawing.Point(5, 10)
        Me.NonMovimentareMagazzino.Name = "NonMovimentareMagazzino"
        Me.NonMovimentareMagazzino.Size = New System.Drawing.Size(186, 19)
        Me.NonMovimentareMagazzino.TabIndex = 0
        Me.NonMovimentareMagazzino.TabStop = False
        Me.NonMovimentareMagazzino.Text = "Non movimentare magazzino"
        Me.NonMovimentareMagazzino.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.TotaleImponibile)
        Me.GroupBox9.Controls.Add(Me.TotaleIva)
        Me.GroupBox9.Controls.Add(Me.TotaleDocumento)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(991, 648)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(269, 35)
        Me.GroupBox9.TabIndex = 368
        Me.GroupBox9.TabStop = False
        '
        'TotaleImponibile
        '
        Me.TotaleImponibile.BackColor = System.Drawing.Color.White
        Me.TotaleImponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleImponibile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TotaleImponibile.Location = New System.Drawing.Point(3, 10)
        Me.TotaleImponibile.Name = "TotaleImponibile"
        Me.TotaleImponibile.ReadOnly = True
        Me.TotaleImponibile.Size = New System.Drawing.Size(87, 21)
        Me.TotaleImponibile.TabIndex = 2
        Me.TotaleImponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleIva
        '
        Me.TotaleIva.BackColor = System.Drawing.Color.White
        Me.TotaleIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleIva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TotaleIva.Location = New System.Drawing.Point(91, 10)
        Me.TotaleIva.Name = "TotaleIva"
        Me.TotaleIva.ReadOnly = True
        Me.TotaleIva.Size = New System.Drawing.Size(87, 21)
        Me.TotaleIva.TabIndex = 1
        Me.TotaleIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleDocumento
        '
        Me.TotaleDocumento.BackColor = System.Drawing.Color.White
        Me.TotaleDocumento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TotaleDocumento.Location = New System.Drawing.Point(179, 10)
        Me.TotaleDocumento.Name = "TotaleDocumento"
        Me.TotaleDocumento.ReadOnly = True
        Me.TotaleDocumento.Size = New System.Drawing.Size(87, 21)
        Me.TotaleDocumento.TabIndex = 0
        Me.TotaleDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBoxAvanzamentoRiparazione
        '
        Me.GroupBoxAvanzamentoRiparazione.Controls.Add(Me.ComboStatiAvanzamento)
        Me.GroupBoxAvanzamentoRiparazione.Controls.Add(Me.ConfiguraStatiAvanzamento)
        Me.GroupBoxAvanzamentoRiparazione.Controls.Add(Me.LabelAvanzamentoRiparazione)
        Me.GroupBoxAvanzamentoRiparazione.Controls.Add(Me.AvanzamentoRiparazione)
        Me.GroupBoxAvanzamentoRiparazione.Controls.Add(Me.Label6)
        Me.GroupBoxAvanzamentoRiparazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAvanzamentoRiparazione.Location = New System.Drawing.Point(4, 317)
        Me.GroupBoxAvanzamentoRiparazione.Name = "GroupBoxAvanzamentoRiparazione"
        Me.GroupBoxAvanzamentoRiparazione.Size = New System.Drawing.Size(228, 56)
        Me.GroupBoxAvanzamentoRiparazione.TabIndex = 369
        Me.GroupBoxAvanzamentoRiparazione.TabStop = False
        Me.GroupBoxAvanzamentoRiparazione.Visible = False
        '
        'ComboStatiAvanzamento
        '
        Me.ComboStatiAvanzamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboStatiAvanzamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStatiAvanzamento.FormattingEnabled = True
        Me.ComboStatiAvanzamento.Location = New System.Drawing.Point(8, 20)
        Me.ComboStatiAvanzamento.Name = "ComboStatiAvanzamento"
        Me.ComboStatiAvanzamento.Size = New System.Drawing.Size(46, 23)
        Me.ComboStatiAvanzamento.TabIndex = 368
        Me.ComboStatiAvanzamento.TabStop = False
        Me.ComboStatiAvanzamento.Visible = False
        '
        'ConfiguraStatiAvanzamento
        '
        Me.ConfiguraStatiAvanzamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfiguraStatiAvanzamento.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfiguraStatiAvanzamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConfiguraStatiAvanzamento.Location = New System.Drawing.Point(200, 29)
        Me.ConfiguraStatiAvanzamento.Name = "ConfiguraStatiAvanzamento"
        Me.ConfiguraStatiAvanzamento.Size = New System.Drawing.Size(25, 24)
        Me.ConfiguraStatiAvanzamento.TabIndex = 367
        Me.ConfiguraStatiAvanzamento.TabStop = False
        Me.ConfiguraStatiAvanzamento.Text = "«"
        Me.ConfiguraStatiAvanzamento.UseVisualStyleBackColor = True
        '
        'LabelAvanzamentoRiparazione
        '
        Me.LabelAvanzamentoRiparazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelAvanzamentoRiparazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAvanzamentoRiparazione.Location = New System.Drawing.Point(111, 10)
        Me.LabelAvanzamentoRiparazione.Name = "LabelAvanzamentoRiparazione"
        Me.LabelAvanzamentoRiparazione.Size = New System.Drawing.Size(113, 18)
        Me.LabelAvanzamentoRiparazione.TabIndex = 366
        Me.LabelAvanzamentoRiparazione.Text = "Accettato"
        Me.LabelAvanzamentoRiparazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AvanzamentoRiparazione
        '
        Me.AvanzamentoRiparazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AvanzamentoRiparazione.AutoSize = False
        Me.AvanzamentoRiparazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AvanzamentoRiparazione.LargeChange = 1
        Me.AvanzamentoRiparazione.Location = New System.Drawing.Point(1, 29)
        Me.AvanzamentoRiparazione.Maximum = 4
        Me.AvanzamentoRiparazione.Name = "AvanzamentoRiparazione"
        Me.AvanzamentoRiparazione.Size = New System.Drawing.Size(199, 23)
        Me.AvanzamentoRiparazione.TabIndex = 365
        Me.AvanzamentoRiparazione.TabStop = False
        Me.AvanzamentoRiparazione.TickStyle = System.Windows.Forms.TickStyle.TopLeft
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
        Me.Label6.Size = New System.Drawing.Size(222, 18)
        Me.Label6.TabIndex = 364
        Me.Label6.Text = "Stato Riparazione:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxTrasformaIn
        '
        Me.GroupBoxTrasformaIn.Controls.Add(Me.NonRiportareRiferimentoInterventoRiparazione)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.NonRiportareInterventoRiparazioneEffettuata)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.ChiudiGeneraDocumento)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.Label9)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.Label10)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.DocTrasforma)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.ImpostaComeFatturato)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.GruppoNumerazioneTrasforma)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.Trasforma)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.SerieDocumentoTrasforma)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.NumeroDocumentoTrasforma)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.DataDocumentoTrasforma)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.CodiceDocumentoTrasforma)
        Me.GroupBoxTrasformaIn.Controls.Add(Me.TipoDocumentoTrasforma)
        Me.GroupBoxTrasformaIn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTrasformaIn.Location = New System.Drawing.Point(1307, 53)
        Me.GroupBoxTrasformaIn.Name = "GroupBoxTrasformaIn"
        Me.GroupBoxTrasformaIn.Size = New System.Drawing.Size(636, 214)
        Me.GroupBoxTrasformaIn.TabIndex = 370
        Me.GroupBoxTrasformaIn.TabStop = False
        Me.GroupBoxTrasformaIn.Visible = False
        '
        'NonRiportareRiferimentoInterventoRiparazione
        '
        Me.NonRiportareRiferimentoInterventoRiparazione.AutoSize = True
        Me.NonRiportareRiferimentoInterventoRiparazione.BackColor = System.Drawing.SystemColors.Control
        Me.NonRiportareRiferimentoInterventoRiparazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NonRiportareRiferimentoInterventoRiparazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonRiportareRiferimentoInterventoRiparazione.ForeColor = System.Drawing.Color.DimGray
        Me.NonRiportareRiferimentoInterventoRiparazione.Location = New System.Drawing.Point(8, 140)
        Me.NonRiportareRiferimentoInterventoRiparazione.Name = "NonRiportareRiferimentoInterventoRiparazione"
        Me.NonRiportareRiferimentoInterventoRiparazione.Size = New System.Drawing.Size(212, 19)
        Me.NonRiportareRiferimentoInterventoRiparazione.TabIndex = 248
        Me.NonRiportareRiferimentoInterventoRiparazione.Text = "Non riportare riferimento scheda"
        Me.NonRiportareRiferimentoInterventoRiparazione.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NonRiportareRiferimentoInterventoRiparazione.UseVisualStyleBackColor = False
        '
        'NonRiportareInterventoRiparazioneEffettuata
        '
        Me.NonRiportareInterventoRiparazioneEffettuata.AutoSize = True
        Me.NonRiportareInterventoRiparazioneEffettuata.BackColor = System.Drawing.SystemColors.Control
        Me.NonRiportareInterventoRiparazioneEffettuata.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NonRiportareInterventoRiparazioneEffettuata.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonRiportareInterventoRiparazioneEffettuata.ForeColor = System.Drawing.Color.DimGray
        Me.NonRiportareInterventoRiparazioneEffettuata.Location = New System.Drawing.Point(8, 120)
        Me.NonRiportareInterventoRiparazioneEffettuata.Name = "NonRiportareInterventoRiparazioneEffettuata"
        Me.NonRiportareInterventoRiparazioneEffettuata.Size = New System.Drawing.Size(113, 19)
        Me.NonRiportareInterventoRiparazioneEffettuata.TabIndex = 247
        Me.NonRiportareInterventoRiparazioneEffettuata.Text = "Non riportare ..."
        Me.NonRiportareInterventoRiparazioneEffettuata.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NonRiportareInterventoRiparazioneEffettuata.UseVisualStyleBackColor = False
        '
        'ChiudiGeneraDocumento
        '
        Me.ChiudiGeneraDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChiudiGeneraDocumento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChiudiGeneraDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChiudiGeneraDocumento.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ChiudiGeneraDocumento.Location = New System.Drawing.Point(516, 169)
        Me.ChiudiGeneraDocumento.Name = "ChiudiGeneraDocumento"
        Me.ChiudiGeneraDocumento.Size = New System.Drawing.Size(116, 40)
        Me.ChiudiGeneraDocumento.TabIndex = 246
        Me.ChiudiGeneraDocumento.Text = "Chiudi"
        Me.ChiudiGeneraDocumento.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(4, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(510, 16)
        Me.Label9.TabIndex = 245
        Me.Label9.Text = "N°                     S.                Data"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(3, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(630, 16)
        Me.Label10.TabIndex = 181
        Me.Label10.Text = "Documento da Generare ..."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DocTrasforma
        '
        Me.DocTrasforma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocTrasforma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DocTrasforma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DocTrasforma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DocTrasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocTrasforma.FormattingEnabled = True
        Me.DocTrasforma.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DocTrasforma.ItemHeight = 15
        Me.DocTrasforma.Location = New System.Drawing.Point(7, 29)
        Me.DocTrasforma.MaxDropDownItems = 30
        Me.DocTrasforma.Name = "DocTrasforma"
        Me.DocTrasforma.Size = New System.Drawing.Size(506, 23)
        Me.DocTrasforma.TabIndex = 180
        Me.DocTrasforma.TabStop = False
        '
        'ImpostaComeFatturato
        '
        Me.ImpostaComeFatturato.AutoSize = True
        Me.ImpostaComeFatturato.BackColor = System.Drawing.SystemColors.Control
        Me.ImpostaComeFatturato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImpostaComeFatturato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpostaComeFatturato.ForeColor = System.Drawing.Color.DimGray
        Me.ImpostaComeFatturato.Location = New System.Drawing.Point(8, 100)
        Me.ImpostaComeFatturato.Name = "ImpostaComeFatturato"
        Me.ImpostaComeFatturato.Size = New System.Drawing.Size(270, 19)
        Me.ImpostaComeFatturato.TabIndex = 170
        Me.ImpostaComeFatturato.Text = "Imposta scheda corrente come ""Fatturata"""
        Me.ImpostaComeFatturato.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ImpostaComeFatturato.UseVisualStyleBackColor = False
        '
        'GruppoNumerazioneTrasforma
        '
        Me.GruppoNumerazioneTrasforma.BackColor = System.Drawing.Color.White
        Me.GruppoNumerazioneTrasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GruppoNumerazioneTrasforma.Location = New System.Drawing.Point(73, 182)
        Me.GruppoNumerazioneTrasforma.Name = "GruppoNumerazioneTrasforma"
        Me.GruppoNumerazioneTrasforma.Size = New System.Drawing.Size(105, 21)
        Me.GruppoNumerazioneTrasforma.TabIndex = 169
        Me.GruppoNumerazioneTrasforma.Visible = False
        '
        'Trasforma
        '
        Me.Trasforma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Trasforma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Trasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trasforma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Trasforma.Location = New System.Drawing.Point(516, 28)
        Me.Trasforma.Name = "Trasforma"
        Me.Trasforma.Size = New System.Drawing.Size(116, 142)
        Me.Trasforma.TabIndex = 139
        Me.Trasforma.Text = "Genera »"
        Me.Trasforma.UseVisualStyleBackColor = True
        '
        'SerieDocumentoTrasforma
        '
        Me.SerieDocumentoTrasforma.BackColor = System.Drawing.SystemColors.Info
        Me.SerieDocumentoTrasforma.Enabled = False
        Me.SerieDocumentoTrasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerieDocumentoTrasforma.Location = New System.Drawing.Point(78, 74)
        Me.SerieDocumentoTrasforma.Name = "SerieDocumentoTrasforma"
        Me.SerieDocumentoTrasforma.ReadOnly = True
        Me.SerieDocumentoTrasforma.Size = New System.Drawing.Size(32, 21)
        Me.SerieDocumentoTrasforma.TabIndex = 134
        Me.SerieDocumentoTrasforma.TabStop = False
        '
        'NumeroDocumentoTrasforma
        '
        Me.NumeroDocumentoTrasforma.BackColor = System.Drawing.SystemColors.Info
        Me.NumeroDocumentoTrasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroDocumentoTrasforma.Location = New System.Drawing.Point(7, 74)
        Me.NumeroDocumentoTrasforma.Name = "NumeroDocumentoTrasforma"
        Me.NumeroDocumentoTrasforma.Size = New System.Drawing.Size(70, 21)
        Me.NumeroDocumentoTrasforma.TabIndex = 133
        Me.NumeroDocumentoTrasforma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataDocumentoTrasforma
        '
        Me.DataDocumentoTrasforma.BackColor = System.Drawing.SystemColors.Info
        Me.DataDocumentoTrasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataDocumentoTrasforma.Location = New System.Drawing.Point(111, 74)
        Me.DataDocumentoTrasforma.Name = "DataDocumentoTrasforma"
        Me.DataDocumentoTrasforma.Size = New System.Drawing.Size(98, 21)
        Me.DataDocumentoTrasforma.TabIndex = 135
        Me.DataDocumentoTrasforma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CodiceDocumentoTrasforma
        '
        Me.CodiceDocumentoTrasforma.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodiceDocumentoTrasforma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceDocumentoTrasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceDocumentoTrasforma.FormattingEnabled = True
        Me.CodiceDocumentoTrasforma.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CodiceDocumentoTrasforma.ItemHeight = 15
        Me.CodiceDocumentoTrasforma.Location = New System.Drawing.Point(184, 180)
        Me.CodiceDocumentoTrasforma.MaxDropDownItems = 30
        Me.CodiceDocumentoTrasforma.Name = "CodiceDocumentoTrasforma"
        Me.CodiceDocumentoTrasforma.Size = New System.Drawing.Size(78, 23)
        Me.CodiceDocumentoTrasforma.TabIndex = 129
        Me.CodiceDocumentoTrasforma.TabStop = False
        Me.CodiceDocumentoTrasforma.Visible = False
        '
        'TipoDocumentoTrasforma
        '
        Me.TipoDocumentoTrasforma.BackColor = System.Drawing.SystemColors.Info
        Me.TipoDocumentoTrasforma.Enabled = False
        Me.TipoDocumentoTrasforma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDocumentoTrasforma.Location = New System.Drawing.Point(6, 182)
        Me.TipoDocumentoTrasforma.Name = "TipoDocumentoTrasforma"
        Me.TipoDocumentoTrasforma.ReadOnly = True
        Me.TipoDocumentoTrasforma.Size = New System.Drawing.Size(64, 21)
        Me.TipoDocumentoTrasforma.TabIndex = 130
        Me.TipoDocumentoTrasforma.TabStop = False
        Me.TipoDocumentoTrasforma.Visible = False
        '
        'ImmagineGeneraDocumento0
        '
        Me.ImmagineGeneraDocumento0.Image = CType(resources.GetObject("ImmagineGeneraDocumento0.Image"), System.Drawing.Image)
        Me.ImmagineGeneraDocumento0.Location = New System.Drawing.Point(1135, 11)
        Me.ImmagineGeneraDocumento0.Name = "ImmagineGeneraDocumento0"
        Me.ImmagineGeneraDocumento0.Size = New System.Drawing.Size(64, 32)
        Me.ImmagineGeneraDocumento0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineGeneraDocumento0.TabIndex = 371
        Me.ImmagineGeneraDocumento0.TabStop = False
        Me.ImmagineGeneraDocumento0.Visible = False
        '
        'ImmagineGeneraDocumento1
        '
        Me.ImmagineGeneraDocumento1.Image = CType(resources.GetObject("ImmagineGeneraDocumento1.Image"), System.Drawing.Image)
        Me.ImmagineGeneraDocumento1.Location = New System.Drawing.Point(1063, 11)
        Me.ImmagineGeneraDocumento1.Name = "ImmagineGeneraDocumento1"
        Me.ImmagineGeneraDocumento1.Size = New System.Drawing.Size(64, 32)
        Me.ImmagineGeneraDocumento1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineGeneraDocumento1.TabIndex = 372
        Me.ImmagineGeneraDocumento1.TabStop = False
        Me.ImmagineGeneraDocumento1.Visible = False
        '
        'GroupBoxCheckImpostazioni
        '
        Me.GroupBoxCheckImpostazioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCheckImpostazioni.Controls.Add(Me.LinkVisualizzaSchedaOnLine)
        Me.GroupBoxCheckImpostazioni.Controls.Add(Me.NonMovimentareMagazzino)
        Me.GroupBoxCheckImpostazioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCheckImpostazioni.Location = New System.Drawing.Point(4, 521)
        Me.GroupBoxCheckImpostazioni.Name = "GroupBoxCheckImpostazioni"
        Me.GroupBoxCheckImpostazioni.Size = New System.Drawing.Size(228, 104)
        Me.GroupBoxCheckImpostazioni.TabIndex = 373
        Me.GroupBoxCheckImpostazioni.TabStop = False
        '
        'LinkVisualizzaSchedaOnLine
        '
        Me.LinkVisualizzaSchedaOnLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkVisualizzaSchedaOnLine.AutoSize = True
        Me.LinkVisualizzaSchedaOnLine.Enabled = False
        Me.LinkVisualizzaSchedaOnLine.Location = New System.Drawing.Point(5, 83)
        Me.LinkVisualizzaSchedaOnLine.Name = "LinkVisualizzaSchedaOnLine"
        Me.LinkVisualizzaSchedaOnLine.Size = New System.Drawing.Size(152, 15)
        Me.LinkVisualizzaSchedaOnLine.TabIndex = 1
        Me.LinkVisualizzaSchedaOnLine.TabStop = True
        Me.LinkVisualizzaSchedaOnLine.Text = "Visualizza scheda OnLine"
        Me.LinkVisualizzaSchedaOnLine.Visible = False
        '
        'GroupBoxIncaricato
        '
        Me.GroupBoxIncaricato.Controls.Add(Me.ConfiguraIncaricati)
        Me.GroupBoxIncaricato.Controls.Add(Me.Incaricato)
        Me.GroupBoxIncaricato.Controls.Add(Me.Label11)
        Me.GroupBoxIncaricato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxIncaricato.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBoxIncaricato.Location = New System.Drawing.Point(4, 213)
        Me.GroupBoxIncaricato.Name = "GroupBoxIncaricato"
        Me.GroupBoxIncaricato.Size = New System.Drawing.Size(228, 56)
        Me.GroupBoxIncaricato.TabIndex = 374
        Me.GroupBoxIncaricato.TabStop = False
        '
        'ConfiguraIncaricati
        '
        Me.ConfiguraIncaricati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfiguraIncaricati.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfiguraIncaricati.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConfiguraIncaricati.Location = New System.Drawing.Point(200, 27)
        Me.ConfiguraIncaricati.Name = "ConfiguraIncaricati"
        Me.ConfiguraIncaricati.Size = New System.Drawing.Size(25, 25)
        Me.ConfiguraIncaricati.TabIndex = 283
        Me.ConfiguraIncaricati.TabStop = False
        Me.ConfiguraIncaricati.Text = "«"
        Me.ConfiguraIncaricati.UseVisualStyleBackColor = True
        '
        'Incaricato
        '
        Me.Incaricato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Incaricato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Incaricato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Incaricato.FormattingEnabled = True
        Me.Incaricato.Location = New System.Drawing.Point(4, 28)
        Me.Incaricato.Name = "Incaricato"
        Me.Incaricato.Size = New System.Drawing.Size(196, 23)
        Me.Incaricato.TabIndex = 277
        Me.Incaricato.TabStop = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(3, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(222, 16)
        Me.Label11.TabIndex = 263
        Me.Label11.Text = "Incaricato"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxDurataIntervento
        '
        Me.GroupBoxDurataIntervento.Controls.Add(Me.DurataIntervento)
        Me.GroupBoxDurataIntervento.Controls.Add(Me.Label13)
        Me.GroupBoxDurataIntervento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDurataIntervento.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBoxDurataIntervento.Location = New System.Drawing.Point(4, 265)
        Me.GroupBoxDurataIntervento.Name = "GroupBoxDurataIntervento"
        Me.GroupBoxDurataIntervento.Size = New System.Drawing.Size(228, 56)
        Me.GroupBoxDurataIntervento.TabIndex = 375
        Me.GroupBoxDurataIntervento.TabStop = False
        '
        'DurataIntervento
        '
        Me.DurataIntervento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DurataIntervento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DurataIntervento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DurataIntervento.Enabled = False
        Me.DurataIntervento.FormattingEnabled = True
        Me.DurataIntervento.Location = New System.Drawing.Point(4, 28)
        Me.DurataIntervento.Name = "DurataIntervento"
        Me.DurataIntervento.Size = New System.Drawing.Size(220, 23)
        Me.DurataIntervento.TabIndex = 277
        Me.DurataIntervento.TabStop = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(3, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(222, 16)
        Me.Label13.TabIndex = 263
        Me.Label13.Text = "Durata"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ComboBox2)
        Me.GroupBox12.Controls.Add(Me.Button2)
        Me.GroupBox12.Controls.Add(Me.Label15)
        Me.GroupBox12.Controls.Add(Me.TrackBar1)
        Me.GroupBox12.Controls.Add(Me.Label16)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(4, 317)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(228, 56)
        Me.GroupBox12.TabIndex = 376
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(8, 20)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(46, 23)
        Me.ComboBox2.TabIndex = 368
        Me.ComboBox2.TabStop = False
        Me.ComboBox2.Visible = False
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(200, 29)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 24)
        Me.Button2.TabIndex = 367
        Me.Button2.TabStop = False
        Me.Button2.Text = "«"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(111, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 18)
        Me.Label15.TabIndex = 366
        Me.Label15.Text = "Accettato"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(1, 29)
        Me.TrackBar1.Maximum = 4
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(199, 23)
        Me.TrackBar1.TabIndex = 365
        Me.TrackBar1.TabStop = False
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(3, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(222, 18)
        Me.Label16.TabIndex = 364
        Me.Label16.Text = "Stato Riparazione:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxGrigliaCalendarioAppuntamenti
        '
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Controls.Add(Me.Griglia)
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Controls.Add(Me.GrigliaTemp)
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Location = New System.Drawing.Point(1283, 240)
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Name = "GroupBoxGrigliaCalendarioAppuntamenti"
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Size = New System.Drawing.Size(448, 250)
        Me.GroupBoxGrigliaCalendarioAppuntamenti.TabIndex = 377
        Me.GroupBoxGrigliaCalendarioAppuntamenti.TabStop = False
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Visible = False
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeColumns = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Griglia.DefaultCellStyle = DataGridViewCellStyle11
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(6, 10)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(437, 112)
        Me.Griglia.TabIndex = 313
        Me.Griglia.TabStop = False
        '
        'GrigliaTemp
        '
        Me.GrigliaTemp.AllowUserToAddRows = False
        Me.GrigliaTemp.AllowUserToDeleteRows = False
        Me.GrigliaTemp.AllowUserToResizeColumns = False
        Me.GrigliaTemp.AllowUserToResizeRows = False
        Me.GrigliaTemp.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GrigliaTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

End Class
