Partial Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaArticolo))
        '
        'ScontoFornitoreTEXT
        '
        Me.ScontoFornitoreTEXT.Size = New System.Drawing.Size(53, 23)
        Me.ScontoFornitoreTEXT.TabIndex = 267
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(3, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(481, 17)
        Me.Label26.TabIndex = 266
        Me.Label26.Text = "Fornitori Articolo"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Sconto2Fornitore
        '
        Me.Sconto2Fornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sconto2Fornitore.Location = New System.Drawing.Point(387, 86)
        Me.Sconto2Fornitore.MaxLength = 255
        Me.Sconto2Fornitore.Multiline = True
        Me.Sconto2Fornitore.Name = "Sconto2Fornitore"
        Me.Sconto2Fornitore.Size = New System.Drawing.Size(26, 23)
        Me.Sconto2Fornitore.TabIndex = 153
        Me.Sconto2Fornitore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sconto2Fornitore.Visible = False
        '
        'Sconto1Fornitore
        '
        Me.Sconto1Fornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sconto1Fornitore.Location = New System.Drawing.Point(360, 86)
        Me.Sconto1Fornitore.MaxLength = 255
        Me.Sconto1Fornitore.Multiline = True
        Me.Sconto1Fornitore.Name = "Sconto1Fornitore"
        Me.Sconto1Fornitore.Size = New System.Drawing.Size(26, 23)
        Me.Sconto1Fornitore.TabIndex = 152
        Me.Sconto1Fornitore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sconto1Fornitore.Visible = False
        '
        'VisualizzaUltimiAcquisti
        '
        Me.VisualizzaUltimiAcquisti.AutoSize = True
        Me.VisualizzaUltimiAcquisti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VisualizzaUltimiAcquisti.Enabled = False
        Me.VisualizzaUltimiAcquisti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualizzaUltimiAcquisti.ForeColor = System.Drawing.Color.RoyalBlue
        Me.VisualizzaUltimiAcquisti.Location = New System.Drawing.Point(3, 181)
        Me.VisualizzaUltimiAcquisti.Name = "VisualizzaUltimiAcquisti"
        Me.VisualizzaUltimiAcquisti.Size = New System.Drawing.Size(140, 15)
        Me.VisualizzaUltimiAcquisti.TabIndex = 151
        Me.VisualizzaUltimiAcquisti.Text = "Visualizza ultimi acquisti"
        '
        'InformazioniPrezziFornitori
        '
        Me.InformazioniPrezziFornitori.BackColor = System.Drawing.SystemColors.Control
        Me.InformazioniPrezziFornitori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InformazioniPrezziFornitori.Image = CType(resources.GetObject("InformazioniPrezziFornitori.Image"), System.Drawing.Image)
        Me.InformazioniPrezziFornitori.Location = New System.Drawing.Point(265, 181)
        Me.InformazioniPrezziFornitori.Name = "InformazioniPrezziFornitori"
        Me.InformazioniPrezziFornitori.Size = New System.Drawing.Size(14, 14)
        Me.InformazioniPrezziFornitori.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InformazioniPrezziFornitori.TabIndex = 150
        Me.InformazioniPrezziFornitori.TabStop = False
        '
        'AggiornaSoloPrezzoFornitore
        '
        Me.AggiornaSoloPrezzoFornitore.AutoSize = True
        Me.AggiornaSoloPrezzoFornitore.BackColor = System.Drawing.SystemColors.Control
        Me.AggiornaSoloPrezzoFornitore.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AggiornaSoloPrezzoFornitore.Checked = True
        Me.AggiornaSoloPrezzoFornitore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AggiornaSoloPrezzoFornitore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaSoloPrezzoFornitore.Enabled = False
        Me.AggiornaSoloPrezzoFornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiornaSoloPrezzoFornitore.ForeColor = System.Drawing.Color.Gray
        Me.AggiornaSoloPrezzoFornitore.Location = New System.Drawing.Point(279, 180)
        Me.AggiornaSoloPrezzoFornitore.Name = "AggiornaSoloPrezzoFornitore"
        Me.AggiornaSoloPrezzoFornitore.Size = New System.Drawing.Size(203, 19)
        Me.AggiornaSoloPrezzoFornitore.TabIndex = 13
        Me.AggiornaSoloPrezzoFornitore.TabStop = False
        Me.AggiornaSoloPrezzoFornitore.Text = "... aggiorna il prezzo del fornitore"
        Me.AggiornaSoloPrezzoFornitore.UseCompatibleTextRendering = True
        Me.AggiornaSoloPrezzoFornitore.UseVisualStyleBackColor = False
        '
        'PrezzoFornitore
        '
        Me.PrezzoFornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrezzoFornitore.Location = New System.Drawing.Point(310, 30)
        Me.PrezzoFornitore.MaxLength = 255
        Me.PrezzoFornitore.Multiline = True
        Me.PrezzoFornitore.Name = "PrezzoFornitore"
        Me.PrezzoFornitore.Size = New System.Drawing.Size(71, 23)
        Me.PrezzoFornitore.TabIndex = 12
        Me.PrezzoFornitore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CodiceArticoloFornitore
        '
        Me.CodiceArticoloFornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceArticoloFornitore.Location = New System.Drawing.Point(219, 30)
        Me.CodiceArticoloFornitore.MaxLength = 255
        Me.CodiceArticoloFornitore.Multiline = True
        Me.CodiceArticoloFornitore.Name = "CodiceArticoloFornitore"
        Me.CodiceArticoloFornitore.Size = New System.Drawing.Size(90, 23)
        Me.CodiceArticoloFornitore.TabIndex = 11
        '
        'IndiceFornitori
        '
        Me.IndiceFornitori.BackColor = System.Drawing.Color.Red
        Me.IndiceFornitori.Location = New System.Drawing.Point(7, 59)
        Me.IndiceFornitori.Name = "IndiceFornitori"
        Me.IndiceFornitori.Size = New System.Drawing.Size(56, 21)
        Me.IndiceFornitori.TabIndex = 10
        Me.IndiceFornitori.Visible = False
        '
        'CancellaTuttiFornitori
        '
        Me.CancellaTuttiFornitori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttiFornitori.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttiFornitori.Image = CType(resources.GetObject("CancellaTuttiFornitori.Image"), System.Drawing.Image)
        Me.CancellaTuttiFornitori.Location = New System.Drawing.Point(435, 29)
        Me.CancellaTuttiFornitori.Name = "CancellaTuttiFornitori"
        Me.CancellaTuttiFornitori.Size = New System.Drawing.Size(25, 25)
        Me.CancellaTuttiFornitori.TabIndex = 8
        Me.CancellaTuttiFornitori.TabStop = False
        Me.CancellaTuttiFornitori.UseVisualStyleBackColor = True
        '
        'InserisciFornitore
        '
        Me.InserisciFornitore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciFornitore.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciFornitore.Location = New System.Drawing.Point(459, 29)
        Me.InserisciFornitore.Name = "InserisciFornitore"
        Me.InserisciFornitore.Size = New System.Drawing.Size(25, 25)
        Me.InserisciFornitore.TabIndex = 7
        Me.InserisciFornitore.TabStop = False
        Me.InserisciFornitore.Text = "»"
        Me.InserisciFornitore.UseVisualStyleBackColor = True
        '
        'GrigliaFornitori
        '
        Me.GrigliaFornitori.AllowUserToAddRows = False
        Me.GrigliaFornitori.AllowUserToDeleteRows = False
        Me.GrigliaFornitori.AllowUserToResizeColumns = False
        Me.GrigliaFornitori.AllowUserToResizeRows = False
        Me.GrigliaFornitori.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaFornitori.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaFornitori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaFornitori.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaFornitori.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaFornitori.Location = New System.Drawing.Point(4, 55)
        Me.GrigliaFornitori.Name = "GrigliaFornitori"
        Me.GrigliaFornitori.RowHeadersVisible = False
        Me.GrigliaFornitori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaFornitori.Size = New System.Drawing.Size(480, 123)
        Me.GrigliaFornitori.TabIndex = 2
        Me.GrigliaFornitori.TabStop = False
        '
        'ImmagineNoImage
        '
        Me.ImmagineNoImage.BackColor = System.Drawing.Color.LightGray
        Me.ImmagineNoImage.Image = CType(resources.GetObject("ImmagineNoImage.Image"), System.Drawing.Image)
        Me.ImmagineNoImage.Location = New System.Drawing.Point(199, 761)
        Me.ImmagineNoImage.Name = "ImmagineNoImage"
        Me.ImmagineNoImage.Size = New System.Drawing.Size(172, 129)
        Me.ImmagineNoImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImmagineNoImage.TabIndex = 169
        Me.ImmagineNoImage.TabStop = False
        '
        'GrigliaUltimiAcquisti
        '
        Me.GrigliaUltimiAcquisti.AllowUserToAddRows = False
        Me.GrigliaUltimiAcquisti.AllowUserToDeleteRows = False
        Me.GrigliaUltimiAcquisti.AllowUserToResizeRows = False
        Me.GrigliaUltimiAcquisti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaUltimiAcquisti.BackgroundColor = System.Drawing.Color.LightGray
        Me.GrigliaUltimiAcquisti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaUltimiAcquisti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaUltimiAcquisti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaUltimiAcquisti.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaUltimiAcquisti.Location = New System.Drawing.Point(4, 29)
        Me.GrigliaUltimiAcquisti.Name = "GrigliaUltimiAcquisti"
        Me.GrigliaUltimiAcquisti.RowHeadersVisible = False
        Me.GrigliaUltimiAcquisti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaUltimiAcquisti.Size = New System.Drawing.Size(480, 254)
        Me.GrigliaUltimiAcquisti.TabIndex = 2
        Me.GrigliaUltimiAcquisti.TabStop = False
        '
        'LabelUltimiAcquisti
        '
        Me.LabelUltimiAcquisti.BackColor = System.Drawing.SystemColors.Highlight
        Me.LabelUltimiAcquisti.ForeColor = System.Drawing.Color.White
        Me.LabelUltimiAcquisti.Location = New System.Drawing.Point(3, 10)
        Me.LabelUltimiAcquisti.Name = "LabelUltimiAcquisti"
        Me.LabelUltimiAcquisti.Size = New System.Drawing.Size(481, 17)
        Me.LabelUltimiAcquisti.TabIndex = 3
        Me.LabelUltimiAcquisti.Text = "..."
        '
        'IndiceDocumentoFornitore
        '
        Me.IndiceDocumentoFornitore.BackColor = System.Drawing.Color.Red
        Me.IndiceDocumentoFornitore.Location = New System.Drawing.Point(38, 65)
        Me.IndiceDocumentoFornitore.Name = "IndiceDocumentoFornitore"
        Me.IndiceDocumentoFornitore.Size = New System.Drawing.Size(56, 21)
        Me.IndiceDocumentoFornitore.TabIndex = 11
        Me.IndiceDocumentoFornitore.Visible = False
        '
        'GroupBoxUltimiAcquisti
        '
        Me.GroupBoxUltimiAcquisti.Controls.Add(Me.IndiceDocumentoFornitore)
        Me.GroupBoxUltimiAcquisti.Controls.Add(Me.LabelUltimiAcquisti)
        Me.GroupBoxUltimiAcquisti.Controls.Add(Me.GrigliaUltimiAcquisti)
        Me.GroupBoxUltimiAcquisti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxUltimiAcquisti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxUltimiAcquisti.Location = New System.Drawing.Point(782, 54)
        Me.GroupBoxUltimiAcquisti.Name = "GroupBoxUltimiAcquisti"
        Me.GroupBoxUltimiAcquisti.Size = New System.Drawing.Size(488, 287)
        Me.GroupBoxUltimiAcquisti.TabIndex = 170
        Me.GroupBoxUltimiAcquisti.TabStop = False
        Me.GroupBoxUltimiAcquisti.Visible = False
        '
        'GroupBoxCodiciFatturaPA
        '
        Me.GroupBoxCodiciFatturaPA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCodiciFatturaPA.Controls.Add(Me.InfoCodiciCarburanti)
        Me.GroupBoxCodiciFatturaPA.Controls.Add(Me.ValoreCodiceFatturaPA)
        Me.GroupBoxCodiciFatturaPA.Controls.Add(Me.CodiceFatturaPA)
        Me.GroupBoxCodiciFatturaPA.Controls.Add(Me.IndiceCodiceFatturaPA)
        Me.GroupBoxCodiciFatturaPA.Controls.Add(Me.CancellaTuttiCodiciFatturaPA)
        Me.GroupBoxCodiciFatturaPA.Controls.Add(Me.InserisciCodiceFatturaPA)
        Me.GroupBoxCodiciFatturaPA.Controls.Add(Me.GrigliaCodiciFatturaPA)
        Me.GroupBoxCodiciFatturaPA.Enabled = False
        Me.GroupBoxCodiciFatturaPA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCodiciFatturaPA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxCodiciFatturaPA.Location = New System.Drawing.Point(0, -5)
        Me.GroupBoxCodiciFatturaPA.Name = "GroupBoxCodiciFatturaPA"
        Me.GroupBoxCodiciFatturaPA.Size = New System.Drawing.Size(479, 130)
        Me.GroupBoxCodiciFatturaPA.TabIndex = 262
        Me.GroupBoxCodiciFatturaPA.TabStop = False
        '
        'InfoCodiciCarburanti
        '
        Me.InfoCodiciCarburanti.AutoSize = True
        Me.InfoCodiciCarburanti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InfoCodiciCarburanti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoCodiciCarburanti.Location = New System.Drawing.Point(282, 39)
        Me.InfoCodiciCarburanti.Name = "InfoCodiciCarburanti"
        Me.InfoCodiciCarburanti.Size = New System.Drawing.Size(140, 15)
        Me.InfoCodiciCarburanti.TabIndex = 324
        Me.InfoCodiciCarburanti.TabStop = True
        Me.InfoCodiciCarburanti.Text = "« Info codici carburanti »"
        Me.InfoCodiciCarburanti.Visible = False
        Me.InfoCodiciCarburanti.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'ValoreCodiceFatturaPA
        '
        Me.ValoreCodiceFatturaPA.BackColor = System.Drawing.SystemColors.Window
        Me.ValoreCodiceFatturaPA.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValoreCodiceFatturaPA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValoreCodiceFatturaPA.FormattingEnabled = True
        Me.ValoreCodiceFatturaPA.Location = New System.Drawing.Point(145, 11)
        Me.ValoreCodiceFatturaPA.MaxLength = 35
        Me.ValoreCodiceFatturaPA.Name = "ValoreCodiceFatturaPA"
        Me.ValoreCodiceFatturaPA.Size = New System.Drawing.Size(281, 23)
        Me.ValoreCodiceFatturaPA.TabIndex = 148
        '
        'CodiceFatturaPA
        '
        Me.CodiceFatturaPA.BackColor = System.Drawing.SystemColors.Window
        Me.CodiceFatturaPA.Cursor = System.Windows.Forms.Cursors.Default
        Me.CodiceFatturaPA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFatturaPA.FormattingEnabled = True
        Me.CodiceFatturaPA.Items.AddRange(New Object() {"CARB", "EAN", "SSC", "TARIC", "CPV"})
        Me.CodiceFatturaPA.Location = New System.Drawing.Point(4, 11)
        Me.CodiceFatturaPA.MaxLength = 35
        Me.CodiceFatturaPA.Name = "CodiceFatturaPA"
        Me.CodiceFatturaPA.Size = New System.Drawing.Size(140, 23)
        Me.CodiceFatturaPA.TabIndex = 147
        '
        'IndiceCodiceFatturaPA
        '
        Me.IndiceCodiceFatturaPA.BackColor = System.Drawing.Color.Red
        Me.IndiceCodiceFatturaPA.Location = New System.Drawing.Point(25, 40)
        Me.IndiceCodiceFatturaPA.Name = "IndiceCodiceFatturaPA"
        Me.IndiceCodiceFatturaPA.Size = New System.Drawing.Size(56, 21)
        Me.IndiceCodiceFatturaPA.TabIndex = 9
        Me.IndiceCodiceFatturaPA.Visible = False
        '
        'CancellaTuttiCodiciFatturaPA
        '
        Me.CancellaTuttiCodiciFatturaPA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancellaTuttiCodiciFatturaPA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttiCodiciFatturaPA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttiCodiciFatturaPA.Image = CType(resources.GetObject("CancellaTuttiCodiciFatturaPA.Image"), System.Drawing.Image)
        Me.CancellaTuttiCodiciFatturaPA.Location = New System.Drawing.Point(426, 10)
        Me.CancellaTuttiCodiciFatturaPA.Name = "CancellaTuttiCodiciFatturaPA"
        Me.CancellaTuttiCodiciFatturaPA.Size = New System.Drawing.Size(25, 25)
        Me.CancellaTuttiCodiciFatturaPA.TabIndex = 8
        Me.CancellaTuttiCodiciFatturaPA.TabStop = False
        Me.CancellaTuttiCodiciFatturaPA.UseVisualStyleBackColor = True
        '
        'InserisciCodiceFatturaPA
        '
        Me.InserisciCodiceFatturaPA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciCodiceFatturaPA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciCodiceFatturaPA.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciCodiceFatturaPA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciCodiceFatturaPA.Location = New System.Drawing.Point(450, 10)
        Me.InserisciCodiceFatturaPA.Name = "InserisciCodiceFatturaPA"
        Me.InserisciCodiceFatturaPA.Size = New System.Drawing.Size(25, 25)
        Me.InserisciCodiceFatturaPA.TabIndex = 7
        Me.InserisciCodiceFatturaPA.TabStop = False
        Me.InserisciCodiceFatturaPA.Text = "»"
        Me.InserisciCodiceFatturaPA.UseVisualStyleBackColor = True
        '
        'GrigliaCodiciFatturaPA
        '
        Me.GrigliaCodiciFatturaPA.AllowUserToAddRows = False
        Me.GrigliaCodiciFatturaPA.AllowUserToDeleteRows = False
        Me.GrigliaCodiciFatturaPA.AllowUserToResizeColumns = False
        Me.GrigliaCodiciFatturaPA.AllowUserToResizeRows = False
        Me.GrigliaCodiciFatturaPA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaCodiciFatturaPA.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.GrigliaCodiciFatturaPA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaCodiciFatturaPA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaCodiciFatturaPA.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaCodiciFatturaPA.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaCodiciFatturaPA.Location = New System.Drawing.Point(4, 35)
        Me.GrigliaCodiciFatturaPA.Name = "GrigliaCodiciFatturaPA"
        Me.GrigliaCodiciFatturaPA.RowHeadersVisible = False
        Me.GrigliaCodiciFatturaPA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaCodiciFatturaPA.Size = New System.Drawing.Size(470, 91)
        Me.GrigliaCodiciFatturaPA.TabIndex = 2
        Me.GrigliaCodiciFatturaPA.TabStop = False
        '
        'GroupBoxCampiRinominabili
        '
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Label41)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Label56)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo5)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo1)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo1)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo4)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo2)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.Campo3)
        Me.GroupBoxCampiRinominabili.Controls.Add(Me.LabelCampo3)
        Me.GroupBoxCampiRinominabili.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCampiRinominabili.Location = New System.Drawing.Point(4, 438)
        Me.GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        Me.GroupBoxCampiRinominabili.Size = New System.Drawing.Size(284, 153)
        Me.GroupBoxCampiRinominabili.TabIndex = 5
        Me.GroupBoxCampiRinominabili.TabStop = False
        '
        'Label41
        '
        Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(3, 10)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(277, 17)
        Me.Label41.TabIndex = 271
        Me.Label41.Text = "Gruppi"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(6, 126)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(99, 18)
        Me.Label56.TabIndex = 44
        Me.Label56.Text = "Gruppo Provv.:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Campo5
        '
        Me.Campo5.BackColor = System.Drawing.Color.White
        Me.Campo5.FormattingEnabled = True
        Me.Campo5.IntegralHeight = False
        Me.Campo5.Location = New System.Drawing.Point(106, 125)
        Me.Campo5.Name = "Campo5"
        Me.Campo5.Size = New System.Drawing.Size(173, 23)
        Me.Campo5.TabIndex = 43
        '
        'Label42
        '
        Me.Label42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Gray
        Me.Label42.Location = New System.Drawing.Point(3, 10)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(481, 17)
        Me.Label42.TabIndex = 265
        Me.Label42.Text = "Magazzini"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxMagazzini
        '
        Me.GroupBoxMagazzini.Controls.Add(Me.Label46)
        Me.GroupBoxMagazzini.Controls.Add(Me.Label42)
        Me.GroupBoxMagazzini.Controls.Add(Me.GrigliaMagazzini)
        Me.GroupBoxMagazzini.Controls.Add(Me.PanelInTuttiIMagazzini)
        Me.GroupBoxMagazzini.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxMagazzini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxMagazzini.Location = New System.Drawing.Point(782, 212)
        Me.GroupBoxMagazzini.Name = "GroupBoxMagazzini"
        Me.GroupBoxMagazzini.Size = New System.Drawing.Size(488, 128)
        Me.GroupBoxMagazzini.TabIndex = 266
        Me.GroupBoxMagazzini.TabStop = False
        '
        'Label46
        '
        Me.Label46.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Gray
        Me.Label46.Location = New System.Drawing.Point(384, 11)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(93, 15)
        Me.Label46.TabIndex = 266
        Me.Label46.Text = "/    Giacenza    /"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrigliaMagazzini
        '
        Me.GrigliaMagazzini.AllowUserToAddRows = False
        Me.GrigliaMagazzini.AllowUserToDeleteRows = False
        Me.GrigliaMagazzini.AllowUserToResizeColumns = False
        Me.GrigliaMagazzini.AllowUserToResizeRows = False
        Me.GrigliaMagazzini.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaMagazzini.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaMagazzini.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaMagazzini.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaMagazzini.ColumnHeadersVisible = False
        Me.GrigliaMagazzini.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaMagazzini.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaMagazzini.Location = New System.Drawing.Point(4, 29)
        Me.GrigliaMagazzini.Name = "GrigliaMagazzini"
        Me.GrigliaMagazzini.RowHeadersVisible = False
        Me.GrigliaMagazzini.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaMagazzini.Size = New System.Drawing.Size(480, 68)
        Me.GrigliaMagazzini.TabIndex = 2
        Me.GrigliaMagazzini.TabStop = False
        '
        'PanelInTuttiIMagazzini
        '
        Me.PanelInTuttiIMagazzini.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanelInTuttiIMagazzini.Controls.Add(Me.LabelSpostaArticolo)
        Me.PanelInTuttiIMagazzini.Controls.Add(Me.LabelGiacenzaTotale)
        Me.PanelInTuttiIMagazzini.Controls.Add(Me.InTuttiIMagazzini)
        Me.PanelInTuttiIMagazzini.Location = New System.Drawing.Point(4, 104)
        Me.PanelInTuttiIMagazzini.Name = "PanelInTuttiIMagazzini"
        Me.PanelInTuttiIMagazzini.Size = New System.Drawing.Size(480, 19)
        Me.PanelInTuttiIMagazzini.TabIndex = 14
        '
        'LabelSpostaArticolo
        '
        Me.LabelSpostaArticolo.AutoSize = True
        Me.LabelSpostaArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSpostaArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSpostaArticolo.ForeColor = System.Drawing.Color.White
        Me.LabelSpostaArticolo.Location = New System.Drawing.Point(172, 2)
        Me.LabelSpostaArticolo.Name = "LabelSpostaArticolo"
        Me.LabelSpostaArticolo.Size = New System.Drawing.Size(88, 15)
        Me.LabelSpostaArticolo.TabIndex = 152
        Me.LabelSpostaArticolo.Text = "Sposta Articolo"
        Me.LabelSpostaArticolo.Visible = False
        '
        'LabelGiacenzaTotale
        '
        Me.LabelGiacenzaTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGiacenzaTotale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGiacenzaTotale.ForeColor = System.Drawing.Color.White
        Me.LabelGiacenzaTotale.Location = New System.Drawing.Point(322, 2)
        Me.LabelGiacenzaTotale.Name = "LabelGiacenzaTotale"
        Me.LabelGiacenzaTotale.Size = New System.Drawing.Size(155, 15)
        Me.LabelGiacenzaTotale.TabIndex = 16
        Me.LabelGiacenzaTotale.Text = "N° Magazzini: x"
        Me.LabelGiacenzaTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'InTuttiIMagazzini
        '
        Me.InTuttiIMagazzini.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.InTuttiIMagazzini.Checked = True
        Me.InTuttiIMagazzini.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InTuttiIMagazzini.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InTuttiIMagazzini.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InTuttiIMagazzini.ForeColor = System.Drawing.Color.White
        Me.InTuttiIMagazzini.Location = New System.Drawing.Point(3, 1)
        Me.InTuttiIMagazzini.Name = "InTuttiIMagazzini"
        Me.InTuttiIMagazzini.Size = New System.Drawing.Size(152, 18)
        Me.InTuttiIMagazzini.TabIndex = 13
        Me.InTuttiIMagazzini.TabStop = False
        Me.InTuttiIMagazzini.Text = "...in tutti i Magazzini"
        Me.InTuttiIMagazzini.UseCompatibleTextRendering = True
        Me.InTuttiIMagazzini.UseVisualStyleBackColor = False
        '
        'SpostaArticolo
        '
        Me.SpostaArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpostaArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpostaArticolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.SpostaArticolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SpostaArticolo.Location = New System.Drawing.Point(3, 126)
        Me.SpostaArticolo.Name = "SpostaArticolo"
        Me.SpostaArticolo.Size = New System.Drawing.Size(481, 30)
        Me.SpostaArticolo.TabIndex = 268
        Me.SpostaArticolo.TabStop = False
        Me.SpostaArticolo.Text = "Sposta articolo ..."
        Me.SpostaArticolo.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label49)
        Me.GroupBox8.Controls.Add(Me.QtaDaSpostare)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox8.Location = New System.Drawing.Point(254, 23)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(229, 52)
        Me.GroupBox8.TabIndex = 275
        Me.GroupBox8.TabStop = False
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Gainsboro
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(3, 10)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(222, 16)
        Me.Label49.TabIndex = 266
        Me.Label49.Text = "Q.tà da Spostare"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QtaDaSpostare
        '
        Me.QtaDaSpostare.BackColor = System.Drawing.Color.White
        Me.QtaDaSpostare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtaDaSpostare.Location = New System.Drawing.Point(3, 27)
        Me.QtaDaSpostare.Name = "QtaDaSpostare"
        Me.QtaDaSpostare.Size = New System.Drawing.Size(222, 21)
        Me.QtaDaSpostare.TabIndex = 264
        Me.QtaDaSpostare.TabStop = False
        Me.QtaDaSpostare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.MagazzinoArrivo)
        Me.GroupBox6.Controls.Add(Me.LabelMagazzino)
        Me.GroupBox6.Controls.Add(Me.MagazzinoPartenza)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox6.Location = New System.Drawing.Point(4, 23)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(242, 102)
        Me.GroupBox6.TabIndex = 267
        Me.GroupBox6.TabStop = False
        '
        'Label48
        '
        Me.Label48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(3, 55)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(235, 19)
        Me.Label48.TabIndex = 151
        Me.Label48.Text = "Magazzino di Arrivo"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MagazzinoArrivo
        '
        Me.MagazzinoArrivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MagazzinoArrivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MagazzinoArrivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MagazzinoArrivo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagazzinoArrivo.FormattingEnabled = True
        Me.MagazzinoArrivo.ItemHeight = 15
        Me.MagazzinoArrivo.Location = New System.Drawing.Point(3, 75)
        Me.MagazzinoArrivo.Name = "MagazzinoArrivo"
        Me.MagazzinoArrivo.Size = New System.Drawing.Size(235, 23)
        Me.MagazzinoArrivo.TabIndex = 150
        Me.MagazzinoArrivo.TabStop = False
        '
        'LabelMagazzino
        '
        Me.LabelMagazzino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMagazzino.BackColor = System.Drawing.Color.Silver
        Me.LabelMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMagazzino.ForeColor = System.Drawing.Color.White
        Me.LabelMagazzino.Location = New System.Drawing.Point(3, 10)
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Size = New System.Drawing.Size(235, 19)
        Me.LabelMagazzino.TabIndex = 149
        Me.LabelMagazzino.Text = "Magazzino di Partenza"
        Me.LabelMagazzino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MagazzinoPartenza
        '
        Me.MagazzinoPartenza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MagazzinoPartenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MagazzinoPartenza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MagazzinoPartenza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagazzinoPartenza.FormattingEnabled = True
        Me.MagazzinoPartenza.ItemHeight = 15
        Me.MagazzinoPartenza.Location = New System.Drawing.Point(3, 30)
        Me.MagazzinoPartenza.Name = "MagazzinoPartenza"
        Me.MagazzinoPartenza.Size = New System.Drawing.Size(235, 23)
        Me.MagazzinoPartenza.TabIndex = 0
        Me.MagazzinoPartenza.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.DataSpostamento)
        Me.GroupBox9.Controls.Add(Me.Label50)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox9.Location = New System.Drawing.Point(254, 71)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(229, 54)
        Me.GroupBox9.TabIndex = 276
        Me.GroupBox9.TabStop = False
        '
        'DataSpostamento
        '
        Me.DataSpostamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.DataSpostamento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataSpostamento.Location = New System.Drawing.Point(3, 28)
        Me.DataSpostamento.Name = "DataSpostamento"
        Me.DataSpostamento.Size = New System.Drawing.Size(222, 21)
        Me.DataSpostamento.TabIndex = 267
        Me.DataSpostamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Gainsboro
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(3, 10)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(222, 16)
        Me.Label50.TabIndex = 266
        Me.Label50.Text = "Data di Riferimento"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CodiceMagazzinoArrivo
        '
        Me.CodiceMagazzinoArrivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceMagazzinoArrivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceMagazzinoArrivo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceMagazzinoArrivo.FormattingEnabled = True
        Me.CodiceMagazzinoArrivo.Location = New System.Drawing.Point(460, 765)
        Me.CodiceMagazzinoArrivo.Name = "CodiceMagazzinoArrivo"
        Me.CodiceMagazzinoArrivo.Size = New System.Drawing.Size(39, 23)
        Me.CodiceMagazzinoArrivo.TabIndex = 272
        '
        'CodiceMagazzinoPartenza
        '
        Me.CodiceMagazzinoPartenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceMagazzinoPartenza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceMagazzinoPartenza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceMagazzinoPartenza.FormattingEnabled = True
        Me.CodiceMagazzinoPartenza.Location = New System.Drawing.Point(400, 765)
        Me.CodiceMagazzinoPartenza.Name = "CodiceMagazzinoPartenza"
        Me.CodiceMagazzinoPartenza.Size = New System.Drawing.Size(39, 23)
        Me.CodiceMagazzinoPartenza.TabIndex = 271
        '
        'GroupBoxLotti
        '
        Me.GroupBoxLotti.Controls.Add(Me.Label39)
        Me.GroupBoxLotti.Controls.Add(Me.Button1)
        Me.GroupBoxLotti.Controls.Add(Me.IndiceSelezione)
        Me.GroupBoxLotti.Controls.Add(Me.InserisciLotto)
        Me.GroupBoxLotti.Controls.Add(Me.NumeroLotto)
        Me.GroupBoxLotti.Controls.Add(Me.LottoAttivo)
        Me.GroupBoxLotti.Controls.Add(Me.ScadenzaLotto)
        Me.GroupBoxLotti.Controls.Add(Me.GrigliaLotti)
        Me.GroupBoxLotti.Enabled = False
        Me.GroupBoxLotti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxLotti.Location = New System.Drawing.Point(293, 439)
        Me.GroupBoxLotti.Name = "GroupBoxLotti"
        Me.GroupBoxLotti.Size = New System.Drawing.Size(271, 152)
        Me.GroupBoxLotti.TabIndex = 9
        Me.GroupBoxLotti.TabStop = False
        '
        'Label39
        '
        Me.Label39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Gray
        Me.Label39.Location = New System.Drawing.Point(3, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(264, 17)
        Me.Label39.TabIndex = 270
        Me.Label39.Text = "Lotti"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(68, 67)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 27)
        Me.Button1.TabIndex = 146
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'IndiceSelezione
        '
        Me.IndiceSelezione.BackColor = System.Drawing.Color.White
        Me.IndiceSelezione.Location = New System.Drawing.Point(129, 63)
        Me.IndiceSelezione.Name = "IndiceSelezione"
        Me.IndiceSelezione.Size = New System.Drawing.Size(39, 21)
        Me.IndiceSelezione.TabIndex = 145
        Me.IndiceSelezione.Visible = False
        '
        'InserisciLotto
        '
        Me.InserisciLotto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciLotto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciLotto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciLotto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciLotto.Location = New System.Drawing.Point(229, 28)
        Me.InserisciLotto.Name = "InserisciLotto"
        Me.InserisciLotto.Size = New System.Drawing.Size(39, 25)
        Me.InserisciLotto.TabIndex = 8
        Me.InserisciLotto.TabStop = False
        Me.InserisciLotto.Text = "»"
        Me.InserisciLotto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciLotto.UseVisualStyleBackColor = True
        '
        'NumeroLotto
        '
        Me.NumeroLotto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumeroLotto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroLotto.Location = New System.Drawing.Point(4, 29)
        Me.NumeroLotto.MaxLength = 255
        Me.NumeroLotto.Multiline = True
        Me.NumeroLotto.Name = "NumeroLotto"
        Me.NumeroLotto.Size = New System.Drawing.Size(118, 23)
        Me.NumeroLotto.TabIndex = 4
        '
        'LottoAttivo
        '
        Me.LottoAttivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LottoAttivo.BackColor = System.Drawing.SystemColors.Control
        Me.LottoAttivo.Checked = True
        Me.LottoAttivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LottoAttivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LottoAttivo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LottoAttivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LottoAttivo.Location = New System.Drawing.Point(212, 31)
        Me.LottoAttivo.Name = "LottoAttivo"
        Me.LottoAttivo.Size = New System.Drawing.Size(15, 18)
        Me.LottoAttivo.TabIndex = 6
        Me.LottoAttivo.TabStop = False
        Me.LottoAttivo.Text = " "
        Me.LottoAttivo.UseCompatibleTextRendering = True
        Me.LottoAttivo.UseVisualStyleBackColor = False
        '
        'ScadenzaLotto
        '
        Me.ScadenzaLotto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScadenzaLotto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadenzaLotto.Location = New System.Drawing.Point(123, 29)
        Me.ScadenzaLotto.MaxLength = 255
        Me.ScadenzaLotto.Multiline = True
        Me.ScadenzaLotto.Name = "ScadenzaLotto"
        Me.ScadenzaLotto.Size = New System.Drawing.Size(84, 23)
        Me.ScadenzaLotto.TabIndex = 5
        Me.ScadenzaLotto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GrigliaLotti
        '
        Me.GrigliaLotti.AllowUserToAddRows = False
        Me.GrigliaLotti.AllowUserToDeleteRows = False
        Me.GrigliaLotti.AllowUserToResizeColumns = False
        Me.GrigliaLotti.AllowUserToResizeRows = False
        Me.GrigliaLotti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaLotti.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.GrigliaLotti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaLotti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaLotti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaLotti.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaLotti.Location = New System.Drawing.Point(4, 53)
        Me.GrigliaLotti.Name = "GrigliaLotti"
        Me.GrigliaLotti.RowHeadersVisible = False
        Me.GrigliaLotti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaLotti.Size = New System.Drawing.Size(263, 94)
        Me.GrigliaLotti.TabIndex = 2
        Me.GrigliaLotti.TabStop = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Gray
        Me.Label51.Location = New System.Drawing.Point(310, 34)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(10, 15)
        Me.Label51.TabIndex = 271
        Me.Label51.Text = "/"
        '
        'UltimoPrezzoImponibile
        '
        Me.UltimoPrezzoImponibile.AutoSize = True
        Me.UltimoPrezzoImponibile.BackColor = System.Drawing.SystemColors.Control
        Me.UltimoPrezzoImponibile.Checked = True
        Me.UltimoPrezzoImponibile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltimoPrezzoImponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltimoPrezzoImponibile.ForeColor = System.Drawing.Color.Gray
        Me.UltimoPrezzoImponibile.Location = New System.Drawing.Point(265, 32)
        Me.UltimoPrezzoImponibile.Name = "UltimoPrezzoImponibile"
        Me.UltimoPrezzoImponibile.Size = New System.Drawing.Size(49, 19)
        Me.UltimoPrezzoImponibile.TabIndex = 270
        Me.UltimoPrezzoImponibile.TabStop = True
        Me.UltimoPrezzoImponibile.Text = "Imp."
        Me.UltimoPrezzoImponibile.UseVisualStyleBackColor = False
        '
        'UltimoPrezzoIvaInclusa
        '
        Me.UltimoPrezzoIvaInclusa.AutoSize = True
        Me.UltimoPrezzoIvaInclusa.BackColor = System.Drawing.SystemColors.Control
        Me.UltimoPrezzoIvaInclusa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltimoPrezzoIvaInclusa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltimoPrezzoIvaInclusa.ForeColor = System.Drawing.Color.Gray
        Me.UltimoPrezzoIvaInclusa.Location = New System.Drawing.Point(323, 32)
        Me.UltimoPrezzoIvaInclusa.Name = "UltimoPrezzoIvaInclusa"
        Me.UltimoPrezzoIvaInclusa.Size = New System.Drawing.Size(50, 19)
        Me.UltimoPrezzoIvaInclusa.TabIndex = 268
        Me.UltimoPrezzoIvaInclusa.Text = "Ivato"
        Me.UltimoPrezzoIvaInclusa.UseVisualStyleBackColor = False
        '
        'UltimoPrezzoVendita
        '
        Me.UltimoPrezzoVendita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltimoPrezzoVendita.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UltimoPrezzoVendita.Enabled = False
        Me.UltimoPrezzoVendita.Location = New System.Drawing.Point(133, 30)
        Me.UltimoPrezzoVendita.Multiline = True
        Me.UltimoPrezzoVendita.Name = "UltimoPrezzoVendita"
        Me.UltimoPrezzoVendita.Size = New System.Drawing.Size(128, 23)
        Me.UltimoPrezzoVendita.TabIndex = 18
        Me.UltimoPrezzoVendita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltimoPrezzoAcquisto
        '
        Me.UltimoPrezzoAcquisto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltimoPrezzoAcquisto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UltimoPrezzoAcquisto.Enabled = False
        Me.UltimoPrezzoAcquisto.Location = New System.Drawing.Point(4, 30)
        Me.UltimoPrezzoAcquisto.Multiline = True
        Me.UltimoPrezzoAcquisto.Name = "UltimoPrezzoAcquisto"
        Me.UltimoPrezzoAcquisto.Size = New System.Drawing.Size(128, 23)
        Me.UltimoPrezzoAcquisto.TabIndex = 16
        Me.UltimoPrezzoAcquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Allegati, Me.SalvaArticolo, Me.CancellaArticolo, Me.NuovoArticolo, Me.Ricerca, Me.DuplicaArticolo, Me.Movimenti, Me.Etichette, Me.PubblicaInAnnuncio})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1274, 50)
        Me.MenuStrip2.TabIndex = 279
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Chiudi
        '
        Me.Chiudi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Chiudi.AutoSize = False
        Me.Chiudi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chiudi.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
