Partial Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PrimoAvvio))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ConsultaCommesse.Size = New System.Drawing.Size(306, 22)
        Me.ConsultaCommesse.Text = "Consultazione Commesse"
        Me.EvasioneArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EvasioneArticoli.Name = "EvasioneArticoli"
        Me.EvasioneArticoli.Size = New System.Drawing.Size(306, 22)
        Me.EvasioneArticoli.Text = "Evasione Articoli"
        Me.SollecitiPagamenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SollecitiPagamenti.Name = "SollecitiPagamenti"
        Me.SollecitiPagamenti.Size = New System.Drawing.Size(306, 22)
        Me.SollecitiPagamenti.Text = "Solleciti Pagamenti"
        Me.EstrattoContoClientiFornitori.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstrattoContoClientiFornitori.Name = "EstrattoContoClientiFornitori"
        Me.EstrattoContoClientiFornitori.Size = New System.Drawing.Size(306, 22)
        Me.EstrattoContoClientiFornitori.Text = "Estratto Conto Clienti / Fornitori"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(303, 6)
        Me.RaggruppamentoDocumenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RaggruppamentoDocumenti.Name = "RaggruppamentoDocumenti"
        Me.RaggruppamentoDocumenti.Size = New System.Drawing.Size(306, 22)
        Me.RaggruppamentoDocumenti.Text = "Raggruppamento Documenti / Interventi"
        Me.StampaMultiplaDocumenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaMultiplaDocumenti.Name = "StampaMultiplaDocumenti"
        Me.StampaMultiplaDocumenti.Size = New System.Drawing.Size(306, 22)
        Me.StampaMultiplaDocumenti.Text = "Stampa / Esportazione Multipla Documenti"
        Me.StampaEtichette.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaEtichette.Name = "StampaEtichette"
        Me.StampaEtichette.Size = New System.Drawing.Size(306, 22)
        Me.StampaEtichette.Text = "Stampa Etichette"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(303, 6)
        Me.ToolStripMenuItem4.Visible = False
        Me.DuplicazioneDocumentiToolStripMenuItem.Name = "DuplicazioneDocumentiToolStripMenuItem"
        Me.DuplicazioneDocumentiToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.DuplicazioneDocumentiToolStripMenuItem.Text = "Duplicazione Documenti"
        Me.DuplicazioneDocumentiToolStripMenuItem.Visible = False
        Me.LucidatriceLPL80108ToolStripMenuItem.Name = "LucidatriceLPL80108ToolStripMenuItem"
        Me.LucidatriceLPL80108ToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.LucidatriceLPL80108ToolStripMenuItem.Text = "Lucidatrice LPL 80/108"
        Me.LucidatriceLPL80108ToolStripMenuItem.Visible = False
        Me.LucidatriceLPL80108StoricoToolStripMenuItem.Name = "LucidatriceLPL80108StoricoToolStripMenuItem"
        Me.LucidatriceLPL80108StoricoToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.LucidatriceLPL80108StoricoToolStripMenuItem.Text = "Lucidatrice LPL 80/108 - Storico"
        Me.LucidatriceLPL80108StoricoToolStripMenuItem.Visible = False
        Me.LicenzaVersioniRivenditori.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LicenzaVersioniRivenditori.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LicenzaVersioniRivenditori.ForeColor = System.Drawing.Color.Black
        Me.LicenzaVersioniRivenditori.Image = CType(resources.GetObject("LicenzaVersioniRivenditori.Image"), System.Drawing.Image)
        Me.LicenzaVersioniRivenditori.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LicenzaVersioniRivenditori.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LicenzaVersioniRivenditori.Name = "LicenzaVersioniRivenditori"
        Me.LicenzaVersioniRivenditori.Size = New System.Drawing.Size(61, 62)
        Me.LicenzaVersioniRivenditori.Text = "Licenza"
        Me.LicenzaVersioniRivenditori.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LicenzaVersioniRivenditori.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.LicenzaVersioniRivenditori.Visible = False
        Me.LabelVersioneDemo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LabelVersioneDemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelVersioneDemo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelVersioneDemo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersioneDemo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(143, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.LabelVersioneDemo.Location = New System.Drawing.Point(91, 577)
        Me.LabelVersioneDemo.Name = "LabelVersioneDemo"
        Me.LabelVersioneDemo.Size = New System.Drawing.Size(123, 19)
        Me.LabelVersioneDemo.TabIndex = 211
        Me.LabelVersioneDemo.Text = "versione demo"
        Me.LabelVersioneDemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelVersioneDemo.Visible = False
        Me.GroupBoxMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxMenu.Controls.Add(Me.GrigliaInfoSoftware)
        Me.GroupBoxMenu.Controls.Add(Me.GroupBoxMagazzino)
        Me.GroupBoxMenu.Controls.Add(Me.GroupBoxAmbienteTESTFE)
        Me.GroupBoxMenu.Controls.Add(Me.Label19)
        Me.GroupBoxMenu.Controls.Add(Me.LabelVersioneDemo)
        Me.GroupBoxMenu.Controls.Add(Me.Panel1)
        Me.GroupBoxMenu.Controls.Add(Me.LogoSoftware)
        Me.GroupBoxMenu.Controls.Add(Me.Label2)
        Me.GroupBoxMenu.Controls.Add(Me.GroupBoxSezioni)
        Me.GroupBoxMenu.Controls.Add(Me.Menu2)
        Me.GroupBoxMenu.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxMenu.Location = New System.Drawing.Point(3, 72)
        Me.GroupBoxMenu.Name = "GroupBoxMenu"
        Me.GroupBoxMenu.Size = New System.Drawing.Size(253, 611)
        Me.GroupBoxMenu.TabIndex = 272
        Me.GroupBoxMenu.TabStop = False
        Me.GrigliaInfoSoftware.AllowUserToAddRows = False
        Me.GrigliaInfoSoftware.AllowUserToDeleteRows = False
        Me.GrigliaInfoSoftware.AllowUserToResizeColumns = False
        Me.GrigliaInfoSoftware.AllowUserToResizeRows = False
        Me.GrigliaInfoSoftware.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaInfoSoftware.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrigliaInfoSoftware.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaInfoSoftware.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaInfoSoftware.DefaultCellStyle = DataGridViewCellStyle1
        Me.GrigliaInfoSoftware.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaInfoSoftware.GridColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GrigliaInfoSoftware.Location = New System.Drawing.Point(5, 32)
        Me.GrigliaInfoSoftware.Name = "GrigliaInfoSoftware"
        Me.GrigliaInfoSoftware.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DimGray
        Me.GrigliaInfoSoftware.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.GrigliaInfoSoftware.RowTemplate.Height = 17
        Me.GrigliaInfoSoftware.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GrigliaInfoSoftware.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaInfoSoftware.Size = New System.Drawing.Size(241, 52)
        Me.GrigliaInfoSoftware.TabIndex = 287
        Me.GrigliaInfoSoftware.TabStop = False
        Me.GroupBoxAmbienteTESTFE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAmbienteTESTFE.Controls.Add(Me.PictureBox5)
        Me.GroupBoxAmbienteTESTFE.Controls.Add(Me.PictureBox2)
        Me.GroupBoxAmbienteTESTFE.Controls.Add(Me.Label6)
        Me.GroupBoxAmbienteTESTFE.Location = New System.Drawing.Point(4, 528)
        Me.GroupBoxAmbienteTESTFE.Name = "GroupBoxAmbienteTESTFE"
        Me.GroupBoxAmbienteTESTFE.Size = New System.Drawing.Size(245, 67)
        Me.GroupBoxAmbienteTESTFE.TabIndex = 290
        Me.GroupBoxAmbienteTESTFE.TabStop = False
        Me.GroupBoxAmbienteTESTFE.Visible = False
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(206, 24)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(25, 23)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 289
        Me.PictureBox5.TabStop = False
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(10, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 23)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 288
        Me.PictureBox2.TabStop = False
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(44, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 44)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Ambiente TEST " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ATTIVO"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label19.BackColor = System.Drawing.Color.Gainsboro
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(4, 602)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(244, 5)
        Me.Label19.TabIndex = 275
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Location = New System.Drawing.Point(7, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(236, 2)
        Me.Panel1.TabIndex = 256
        Me.LogoSoftware.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LogoSoftware.Image = CType(resources.GetObject("LogoSoftware.Image"), System.Drawing.Image)
        Me.LogoSoftware.Location = New System.Drawing.Point(37, 528)
        Me.LogoSoftware.Name = "LogoSoftware"
        Me.LogoSoftware.Size = New System.Drawing.Size(172, 65)
        Me.LogoSoftware.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoSoftware.TabIndex = 212
        Me.LogoSoftware.TabStop = False
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkGray
        Me.Label2.Location = New System.Drawing.Point(3, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 15)
        Me.Label2.TabIndex = 255
        Me.Label2.Text = "Info software"
        Me.GroupBoxSezioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSezioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxSezioni.Controls.Add(Me.ReimpostaSezioniPredefinite)
        Me.GroupBoxSezioni.Controls.Add(Me.PictureBox13)
        Me.GroupBoxSezioni.Controls.Add(Me.PictureBox12)
        Me.GroupBoxSezioni.Controls.Add(Me.PictureBox11)
        Me.GroupBoxSezioni.Controls.Add(Me.ChiudiPersonalizzaSezioni)
        Me.GroupBoxSezioni.Controls.Add(Me.ImmagineVuota)
        Me.GroupBoxSezioni.Controls.Add(Me.ImmagineSezionePredefinita)
        Me.GroupBoxSezioni.Controls.Add(Me.GrigliaSezioni)
        Me.GroupBoxSezioni.Controls.Add(Me.Panel10)
        Me.GroupBoxSezioni.Controls.Add(Me.Label21)
        Me.GroupBoxSezioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSezioni.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxSezioni.Location = New System.Drawing.Point(4, 140)
        Me.GroupBoxSezioni.Name = "GroupBoxSezioni"
        Me.GroupBoxSezioni.Size = New System.Drawing.Size(245, 386)
        Me.GroupBoxSezioni.TabIndex = 287
        Me.GroupBoxSezioni.TabStop = False
        Me.GroupBoxSezioni.Visible = False
        Me.ReimpostaSezioniPredefinite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReimpostaSezioniPredefinite.Image = CType(resources.GetObject("ReimpostaSezioniPredefinite.Image"), System.Drawing.Image)
        Me.ReimpostaSezioniPredefinite.Location = New System.Drawing.Point(199, 11)
        Me.ReimpostaSezioniPredefinite.Name = "ReimpostaSezioniPredefinite"
        Me.ReimpostaSezioniPredefinite.Size = New System.Drawing.Size(18, 18)
        Me.ReimpostaSezioniPredefinite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ReimpostaSezioniPredefinite.TabIndex = 293
        Me.ReimpostaSezioniPredefinite.TabStop = False
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(130, 58)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(26, 23)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 292
        Me.PictureBox13.TabStop = False
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(210, 36)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(31, 23)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 291
        Me.PictureBox12.TabStop = False
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(130, 36)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(51, 23)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 290
        Me.PictureBox11.TabStop = False
        Me.ChiudiPersonalizzaSezioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChiudiPersonalizzaSezioni.Image = CType(resources.GetObject("ChiudiPersonalizzaSezioni.Image"), System.Drawing.Image)
        Me.ChiudiPersonalizzaSezioni.Location = New System.Drawing.Point(221, 11)
        Me.ChiudiPersonalizzaSezioni.Name = "ChiudiPersonalizzaSezioni"
        Me.ChiudiPersonalizzaSezioni.Size = New System.Drawing.Size(18, 18)
        Me.ChiudiPersonalizzaSezioni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ChiudiPersonalizzaSezioni.TabIndex = 289
        Me.ChiudiPersonalizzaSezioni.TabStop = False
        Me.ImmagineVuota.Image = CType(resources.GetObject("ImmagineVuota.Image"), System.Drawing.Image)
        Me.ImmagineVuota.Location = New System.Drawing.Point(73, 253)
        Me.ImmagineVuota.Name = "ImmagineVuota"
        Me.ImmagineVuota.Size = New System.Drawing.Size(20, 20)
        Me.ImmagineVuota.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineVuota.TabIndex = 288
        Me.ImmagineVuota.TabStop = False
        Me.ImmagineVuota.Visible = False
        Me.ImmagineSezionePredefinita.Image = CType(resources.GetObject("ImmagineSezionePredefinita.Image"), System.Drawing.Image)
        Me.ImmagineSezionePredefinita.Location = New System.Drawing.Point(47, 253)
        Me.ImmagineSezionePredefinita.Name = "ImmagineSezionePredefinita"
        Me.ImmagineSezionePredefinita.Size = New System.Drawing.Size(15, 15)
        Me.ImmagineSezionePredefinita.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineSezionePredefinita.TabIndex = 287
        Me.ImmagineSezionePredefinita.TabStop = False
        Me.ImmagineSezionePredefinita.Visible = False
        Me.GrigliaSezioni.AllowUserToAddRows = False
        Me.GrigliaSezioni.AllowUserToDeleteRows = False
        Me.GrigliaSezioni.AllowUserToResizeColumns = False
        Me.GrigliaSezioni.AllowUserToResizeRows = False
        Me.GrigliaSezioni.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaSezioni.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrigliaSezioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaSezioni.ColumnHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaSezioni.DefaultCellStyle = DataGridViewCellStyle3
        Me.GrigliaSezioni.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaSezioni.Location = New System.Drawing.Point(4, 36)
        Me.GrigliaSezioni.Name = "GrigliaSezioni"
        Me.GrigliaSezioni.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.GrigliaSezioni.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.GrigliaSezioni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GrigliaSezioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaSezioni.Size = New System.Drawing.Size(237, 177)
        Me.GrigliaSezioni.TabIndex = 286
        Me.GrigliaSezioni.TabStop = False
        Me.Panel10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel10.Location = New System.Drawing.Point(5, 31)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(236, 2)
        Me.Panel10.TabIndex = 258
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label21.ForeColor = System.Drawing.Color.DarkGray
        Me.Label21.Location = New System.Drawing.Point(2, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 15)
        Me.Label21.TabIndex = 257
        Me.Label21.Text = "Personalizza Sezioni"
        Me.Menu2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Menu2.Controls.Add(Me.GroupBoxNotificheFE)
        Me.Menu2.Controls.Add(Me.GroupBoxSuggerisci)
        Me.Menu2.Controls.Add(Me.GroupBoxGenerico)
        Me.Menu2.Controls.Add(Me.GroupBoxIntestazioneNonConfigurata)
        Me.Menu2.Controls.Add(Me.GroupBoxAggiornamento)
        Me.Menu2.Controls.Add(Me.GroupBoxRinnovoCodiceRimozionePubblicita)
        Me.Menu2.Controls.Add(Me.GroupBoxRinnovoCloudCode)
        Me.Menu2.Controls.Add(Me.GroupBoxAvvisi)
        Me.Menu2.Controls.Add(Me.GroupBoxSmartphone)
        Me.Menu2.Location = New System.Drawing.Point(4, 140)
        Me.Menu2.Name = "Menu2"
        Me.Menu2.Size = New System.Drawing.Size(245, 386)
        Me.Menu2.TabIndex = 274
        Me.GroupBoxNotificheFE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxNotificheFE.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxNotificheFE.Controls.Add(Me.GrigliaNotificheFE)
        Me.GroupBoxNotificheFE.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNotificheFE.Location = New System.Drawing.Point(0, 201)
        Me.GroupBoxNotificheFE.Name = "GroupBoxNotificheFE"
        Me.GroupBoxNotificheFE.Size = New System.Drawing.Size(245, 120)
        Me.GroupBoxNotificheFE.TabIndex = 278
        Me.GroupBoxNotificheFE.TabStop = False
        Me.GroupBoxNotificheFE.Visible = False
        Me.GrigliaNotificheFE.AllowUserToAddRows = False
        Me.GrigliaNotificheFE.AllowUserToDeleteRows = False
        Me.GrigliaNotificheFE.AllowUserToResizeRows = False
        Me.GrigliaNotificheFE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaNotificheFE.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GrigliaNotificheFE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrigliaNotificheFE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaNotificheFE.ColumnHeadersVisible = False
        Me.GrigliaNotificheFE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaNotificheFE.GridColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GrigliaNotificheFE.Location = New System.Drawing.Point(4, 11)
        Me.GrigliaNotificheFE.Name = "GrigliaNotificheFE"
        Me.GrigliaNotificheFE.RowHeadersVisible = False
        Me.GrigliaNotificheFE.RowTemplate.Height = 18
        Me.GrigliaNotificheFE.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.GrigliaNotificheFE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaNotificheFE.Size = New System.Drawing.Size(237, 105)
        Me.GrigliaNotificheFE.TabIndex = 309
        Me.GrigliaNotificheFE.TabStop = False
        Me.GroupBoxSuggerisci.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxSuggerisci.Controls.Add(Me.InviaSuggerimenti)
        Me.GroupBoxSuggerisci.Controls.Add(Me.Panel8)
        Me.GroupBoxSuggerisci.Controls.Add(Me.LabelTitoloSuggerimenti)
        Me.GroupBoxSuggerisci.Controls.Add(Me.LabelTestoSuggerimenti)
        Me.GroupBoxSuggerisci.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSuggerisci.Location = New System.Drawing.Point(298, 126)
        Me.GroupBoxSuggerisci.Name = "GroupBoxSuggerisci"
        Me.GroupBoxSuggerisci.Size = New System.Drawing.Size(245, 100)
        Me.GroupBoxSuggerisci.TabIndex = 277
        Me.GroupBoxSuggerisci.TabStop = False
        Me.GroupBoxSuggerisci.Visible = False
        Me.InviaSuggerimenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InviaSuggerimenti.Image = CType(resources.GetObject("InviaSuggerimenti.Image"), System.Drawing.Image)
        Me.InviaSuggerimenti.Location = New System.Drawing.Point(181, 40)
        Me.InviaSuggerimenti.Name = "InviaSuggerimenti"
        Me.InviaSuggerimenti.Size = New System.Drawing.Size(50, 50)
        Me.InviaSuggerimenti.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InviaSuggerimenti.TabIndex = 290
        Me.InviaSuggerimenti.TabStop = False
        Me.Panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel8.Location = New System.Drawing.Point(6, 31)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(234, 2)
        Me.Panel8.TabIndex = 267
        Me.LabelTitoloSuggerimenti.AutoSize = True
        Me.LabelTitoloSuggerimenti.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LabelTitoloSuggerimenti.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelTitoloSuggerimenti.Location = New System.Drawing.Point(2, 12)
        Me.LabelTitoloSuggerimenti.Name = "LabelTitoloSuggerimenti"
        Me.LabelTitoloSuggerimenti.Size = New System.Drawing.Size(81, 15)
        Me.LabelTitoloSuggerimenti.TabIndex = 266
        Me.LabelTitoloSuggerimenti.Text = "Suggerimenti"
        Me.LabelTestoSuggerimenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LabelTestoSuggerimenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelTestoSuggerimenti.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTestoSuggerimenti.Location = New System.Drawing.Point(7, 40)
        Me.LabelTestoSuggerimenti.Name = "LabelTestoSuggerimenti"
        Me.LabelTestoSuggerimenti.Size = New System.Drawing.Size(168, 48)
        Me.LabelTestoSuggerimenti.TabIndex = 258
        Me.LabelTestoSuggerimenti.Text = "Aiutaci a migliorare" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sollerix ... inviaci i tuoi " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "suggerimen" & _
            "ti!"
        Me.GroupBoxGenerico.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxGenerico.Controls.Add(Me.LabelTitoloBannerGenerico)
        Me.GroupBoxGenerico.Controls.Add(Me.LabelNewsBannerGenerico)
        Me.GroupBoxGenerico.Controls.Add(Me.Panel7)
        Me.GroupBoxGenerico.Controls.Add(Me.LabelTestoBannerGenerico)
        Me.GroupBoxGenerico.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxGenerico.Location = New System.Drawing.Point(299, 257)
        Me.GroupBoxGenerico.Name = "GroupBoxGenerico"
        Me.GroupBoxGenerico.Size = New System.Drawing.Size(245, 100)
        Me.GroupBoxGenerico.TabIndex = 276
        Me.GroupBoxGenerico.TabStop = False
        Me.GroupBoxGenerico.Visible = False
        Me.LabelTitoloBannerGenerico.AutoSize = True
        Me.LabelTitoloBannerGenerico.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitoloBannerGenerico.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelTitoloBannerGenerico.Location = New System.Drawing.Point(2, 12)
        Me.LabelTitoloBannerGenerico.Name = "LabelTitoloBannerGenerico"
        Me.LabelTitoloBannerGenerico.Size = New System.Drawing.Size(135, 15)
        Me.LabelTitoloBannerGenerico.TabIndex = 266
        Me.LabelTitoloBannerGenerico.Text = "Fatturazione Elettronica"
        Me.LabelNewsBannerGenerico.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNewsBannerGenerico.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelNewsBannerGenerico.Location = New System.Drawing.Point(151, 12)
        Me.LabelNewsBannerGenerico.Name = "LabelNewsBannerGenerico"
        Me.LabelNewsBannerGenerico.Size = New System.Drawing.Size(91, 15)
        Me.LabelNewsBannerGenerico.TabIndex = 268
        Me.LabelNewsBannerGenerico.Text = "News"
        Me.LabelNewsBannerGenerico.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelNewsBannerGenerico.Visible = False
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Location = New System.Drawing.Point(6, 31)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(234, 2)
        Me.Panel7.TabIndex = 267
        Me.LabelTestoBannerGenerico.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LabelTestoBannerGenerico.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelTestoBannerGenerico.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTestoBannerGenerico.Location = New System.Drawing.Point(5, 39)
        Me.LabelTestoBannerGenerico.Name = "LabelTestoBannerGenerico"
        Me.LabelTestoBannerGenerico.Size = New System.Drawing.Size(235, 52)
        Me.LabelTestoBannerGenerico.TabIndex = 258
        Me.LabelTestoBannerGenerico.Text = "Attiva il servizio di fatturazione elettronica ... non farti trovare impreparato! " & _
            "Clicca qui ..."
        Me.GroupBoxIntestazioneNonConfigurata.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxIntestazioneNonConfigurata.Controls.Add(Me.Label20)
        Me.GroupBoxIntestazioneNonConfigurata.Controls.Add(Me.Panel9)
        Me.GroupBoxIntestazioneNonConfigurata.Controls.Add(Me.Label18)
        Me.GroupBoxIntestazioneNonConfigurata.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxIntestazioneNonConfigurata.Location = New System.Drawing.Point(571, 26)
        Me.GroupBoxIntestazioneNonConfigurata.Name = "GroupBoxIntestazioneNonConfigurata"
        Me.GroupBoxIntestazioneNonConfigurata.Size = New System.Drawing.Size(245, 100)
        Me.GroupBoxIntestazioneNonConfigurata.TabIndex = 274
        Me.GroupBoxIntestazioneNonConfigurata.TabStop = False
        Me.GroupBoxIntestazioneNonConfigurata.Visible = False
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(4, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(238, 62)
        Me.Label20.TabIndex = 258
        Me.Label20.Text = "I dati dell'azienda non sono stati ancora configurati, è consigliato procedere con" & _
            " l'inserimento dei dati prima di iniziare a lavorare con il programma ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Panel9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel9.Location = New System.Drawing.Point(6, 31)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(234, 2)
        Me.Panel9.TabIndex = 267
        Me.Label18.AutoSize = True
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Maroon
        Me.Label18.Location = New System.Drawing.Point(2, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 15)
        Me.Label18.TabIndex = 266
        Me.Label18.Text = "Intestazione azienda"
        Me.GroupBoxRinnovoCloudCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxRinnovoCloudCode.Controls.Add(Me.PictureBox4)
        Me.GroupBoxRinnovoCloudCode.Controls.Add(Me.Panel4)
        Me.GroupBoxRinnovoCloudCode.Controls.Add(Me.Label9)
        Me.GroupBoxRinnovoCloudCode.Controls.Add(Me.RinnovaCloudCode)
        Me.GroupBoxRinnovoCloudCode.Controls.Add(Me.Label16)
        Me.GroupBoxRinnovoCloudCode.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxRinnovoCloudCode.Location = New System.Drawing.Point(295, 2)
        Me.GroupBoxRinnovoCloudCode.Name = "GroupBoxRinnovoCloudCode"
        Me.GroupBoxRinnovoCloudCode.Size = New System.Drawing.Size(245, 100)
        Me.GroupBoxRinnovoCloudCode.TabIndex = 275
        Me.GroupBoxRinnovoCloudCode.TabStop = False
        Me.GroupBoxRinnovoCloudCode.Visible = False
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(210, 9)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(29, 21)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 267
        Me.PictureBox4.TabStop = False
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Location = New System.Drawing.Point(6, 31)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(234, 2)
        Me.Panel4.TabIndex = 265
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.DarkGray
        Me.Label9.Location = New System.Drawing.Point(2, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 15)
        Me.Label9.TabIndex = 264
        Me.Label9.Text = "Cloud Code"
        Me.RinnovaCloudCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RinnovaCloudCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RinnovaCloudCode.ForeColor = System.Drawing.Color.Black
        Me.RinnovaCloudCode.Location = New System.Drawing.Point(3, 67)
        Me.RinnovaCloudCode.Name = "RinnovaCloudCode"
        Me.RinnovaCloudCode.Size = New System.Drawing.Size(239, 30)
        Me.RinnovaCloudCode.TabIndex = 261
        Me.RinnovaCloudCode.Text = "... Rinnova Subito!"
        Me.RinnovaCloudCode.UseVisualStyleBackColor = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Maroon
        Me.Label16.Location = New System.Drawing.Point(3, 33)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(238, 33)
        Me.Label16.TabIndex = 260
        Me.Label16.Text = "Il ""Cloud Code"" è prossimo alla scadenza!"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TimerLampeggioAggiornamento.Interval = 250
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-6, 66)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1399, 6)
        Me.ProgressBarMenu.TabIndex = 301
        Me.TimerProgressBarEsportazione.Interval = 1000
        Me.TimerFormBenvenuto.Interval = 500
        Me.PanelAppuntamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.PanelAppuntamento.Location = New System.Drawing.Point(455, 66)
        Me.PanelAppuntamento.Name = "PanelAppuntamento"
        Me.PanelAppuntamento.Size = New System.Drawing.Size(37, 6)
        Me.PanelAppuntamento.TabIndex = 302
        Me.PanelAppuntamento.Visible = False
        Me.TimerNotificheFE.Interval = 1000
        Me.PanelIntervento.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.PanelIntervento.Location = New System.Drawing.Point(491, 66)
        Me.PanelIntervento.Name = "PanelIntervento"
        Me.PanelIntervento.Size = New System.Drawing.Size(38, 6)
        Me.PanelIntervento.TabIndex = 304
        Me.PanelIntervento.Visible = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1387, 686)
        Me.Controls.Add(Me.PanelIntervento)
        Me.Controls.Add(Me.PanelAppuntamento)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBoxInfoNews)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBoxMenu)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_PrimoAvvio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F_PrimoAvvio "
        Me.GroupBoxSmartphone.ResumeLayout(False)
        Me.GroupBoxSmartphone.PerformLayout()
        CType(Me.ImmagineBannerSmartphone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxLogoAziendale.ResumeLayout(False)
        CType(Me.LogoAziendale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.ResumeLayout(False)
        Me.GroupBoxRinnovoCodiceRimozionePubblicita.PerformLayout()
        Me.GroupBoxAggiornamento.ResumeLayout(False)
        Me.GroupBoxAggiornamento.PerformLayout()
        Me.GroupBoxInfoNews.ResumeLayout(False)
        Me.GroupBoxInfoNews.PerformLayout()
        Me.GroupBoxMagazzino.ResumeLayout(False)
        Me.GroupBoxMagazzino.PerformLayout()
        CType(Me.ImmagineAggiungiMagazzino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInfo.ResumeLayout(False)
        Me.TabPageHome.ResumeLayout(False)
        Me.TabPageHome.PerformLayout()
        Me.GroupBoxStartSoftwareRivenditore.ResumeLayout(False)
        Me.GroupBoxStartSoftwareRivenditore.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.ImmagineConnessioneAdInternetNonPresente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxMessaggi.ResumeLayout(False)
        CType(Me.GrigliaOrdiniNSOTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCalendarioSenzaInterventi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCalendarioConInterventi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pallino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmaginePredefinito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineOrdinamentoDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.PanelCorpo.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.ImmagineLicenzaNonAttivaSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineLicenzaAttivaSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStrumentiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmaginePresenzeSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineOpzioniSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineMagazzinoSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineInterventiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineFinanzaSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineDocumentiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineContattiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineBancoSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAutomezziSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIconaAiutoSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoXBill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoWinvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCalendarioConInterventiSoftwareRivenditore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInfoSoftware.ResumeLayout(False)
        Me.TabPageDocumenti.ResumeLayout(False)
        Me.GroupBoxInfoDocumenti.ResumeLayout(False)
        Me.GroupBoxInfoDocumenti.PerformLayout()
        CType(Me.GrigliaUltimiDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageScadenze.ResumeLayout(False)
        Me.GroupBoxInfoScadenze.ResumeLayout(False)
        Me.GroupBoxInfoScadenze.PerformLayout()
        CType(Me.GrigliaScadenze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSottoscorta.ResumeLayout(False)
        Me.GroupBoxInfoSottoScorta.ResumeLayout(False)
        Me.GroupBoxInfoSottoScorta.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GrigliaSottoScorta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBoxCampiRinominabili.ResumeLayout(False)
        Me.TabPageMemo.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ImmagineAllegatoBianca2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegatoBianca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.GrigliaMemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAutomezzi.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.GrigliaScadenzeAutomezziAziendali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAndamento.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.GrigliaAnniMesi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaPerGrafico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grafico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.ImmagineAndamentoAcquisti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.ImmagineAndamentoVendite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAndamentoMeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAndamentoPiu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAndamentoPiuGrigio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAndamentoMenoGrigio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAvvisi.ResumeLayout(False)
        Me.GroupBoxAvvisi.PerformLayout()
        CType(Me.GrigliaAvvisi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBoxMenu.ResumeLayout(False)
        Me.GroupBoxMenu.PerformLayout()
        CType(Me.GrigliaInfoSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAmbienteTESTFE.ResumeLayout(False)
        Me.GroupBoxAmbienteTESTFE.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSezioni.ResumeLayout(False)
        Me.GroupBoxSezioni.PerformLayout()
        CType(Me.ReimpostaSezioniPredefinite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChiudiPersonalizzaSezioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineVuota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineSezionePredefinita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaSezioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Menu2.ResumeLayout(False)
        Me.GroupBoxNotificheFE.ResumeLayout(False)
        CType(Me.GrigliaNotificheFE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSuggerisci.ResumeLayout(False)
        Me.GroupBoxSuggerisci.PerformLayout()
        CType(Me.InviaSuggerimenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxGenerico.ResumeLayout(False)
        Me.GroupBoxGenerico.PerformLayout()
        Me.GroupBoxIntestazioneNonConfigurata.ResumeLayout(False)
        Me.GroupBoxIntestazioneNonConfigurata.PerformLayout()
        Me.GroupBoxRinnovoCloudCode.ResumeLayout(False)
        Me.GroupBoxRinnovoCloudCode.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
