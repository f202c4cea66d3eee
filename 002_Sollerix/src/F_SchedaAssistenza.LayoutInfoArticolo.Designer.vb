Partial Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaAssistenza))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'GrigliaTemp
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaTemp.DefaultCellStyle = DataGridViewCellStyle1
        Me.GrigliaTemp.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaTemp.Location = New System.Drawing.Point(6, 126)
        Me.GrigliaTemp.Name = "GrigliaTemp"
        Me.GrigliaTemp.RowHeadersVisible = False
        Me.GrigliaTemp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaTemp.Size = New System.Drawing.Size(437, 118)
        Me.GrigliaTemp.TabIndex = 312
        Me.GrigliaTemp.TabStop = False
        '
        'GroupBoxInformazioniArticolo
        '
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.LabelNoteArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.NoteArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.LabelAccessoriArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.AccessoriArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.LabelSerialeArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.SerialeArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.ConfiguraModelloArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.LabelModelloArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.ModelloArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.ConfiguraMarcaArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.LabelMarcaArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.MarcaArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.ConfiguraDescrizioneArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.LabelDescrizioneArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.DescrizioneArticolo)
        Me.GroupBoxInformazioniArticolo.Controls.Add(Me.Label19)
        Me.GroupBoxInformazioniArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxInformazioniArticolo.Location = New System.Drawing.Point(624, 54)
        Me.GroupBoxInformazioniArticolo.Name = "GroupBoxInformazioniArticolo"
        Me.GroupBoxInformazioniArticolo.Size = New System.Drawing.Size(381, 214)
        Me.GroupBoxInformazioniArticolo.TabIndex = 353
        Me.GroupBoxInformazioniArticolo.TabStop = False
        Me.GroupBoxInformazioniArticolo.Visible = False
        '
        'LabelNoteArticolo
        '
        Me.LabelNoteArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNoteArticolo.BackColor = System.Drawing.Color.White
        Me.LabelNoteArticolo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelNoteArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoteArticolo.ForeColor = System.Drawing.Color.LightGray
        Me.LabelNoteArticolo.Location = New System.Drawing.Point(6, 149)
        Me.LabelNoteArticolo.Name = "LabelNoteArticolo"
        Me.LabelNoteArticolo.Size = New System.Drawing.Size(369, 58)
        Me.LabelNoteArticolo.TabIndex = 378
        Me.LabelNoteArticolo.Text = "Note ..."
        '
        'NoteArticolo
        '
        Me.NoteArticolo.BackColor = System.Drawing.Color.White
        Me.NoteArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteArticolo.Location = New System.Drawing.Point(5, 147)
        Me.NoteArticolo.MaxLength = 255
        Me.NoteArticolo.Multiline = True
        Me.NoteArticolo.Name = "NoteArticolo"
        Me.NoteArticolo.Size = New System.Drawing.Size(372, 62)
        Me.NoteArticolo.TabIndex = 377
        '
        'LabelAccessoriArticolo
        '
        Me.LabelAccessoriArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAccessoriArticolo.BackColor = System.Drawing.Color.White
        Me.LabelAccessoriArticolo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelAccessoriArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAccessoriArticolo.ForeColor = System.Drawing.Color.LightGray
        Me.LabelAccessoriArticolo.Location = New System.Drawing.Point(6, 127)
        Me.LabelAccessoriArticolo.Name = "LabelAccessoriArticolo"
        Me.LabelAccessoriArticolo.Size = New System.Drawing.Size(369, 18)
        Me.LabelAccessoriArticolo.TabIndex = 376
        Me.LabelAccessoriArticolo.Text = "Accessori ..."
        '
        'AccessoriArticolo
        '
        Me.AccessoriArticolo.BackColor = System.Drawing.Color.White
        Me.AccessoriArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccessoriArticolo.Location = New System.Drawing.Point(5, 125)
        Me.AccessoriArticolo.MaxLength = 255
        Me.AccessoriArticolo.Name = "AccessoriArticolo"
        Me.AccessoriArticolo.Size = New System.Drawing.Size(372, 21)
        Me.AccessoriArticolo.TabIndex = 375
        '
        'LabelSerialeArticolo
        '
        Me.LabelSerialeArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelSerialeArticolo.BackColor = System.Drawing.Color.White
        Me.LabelSerialeArticolo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelSerialeArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSerialeArticolo.ForeColor = System.Drawing.Color.LightGray
        Me.LabelSerialeArticolo.Location = New System.Drawing.Point(6, 105)
        Me.LabelSerialeArticolo.Name = "LabelSerialeArticolo"
        Me.LabelSerialeArticolo.Size = New System.Drawing.Size(369, 18)
        Me.LabelSerialeArticolo.TabIndex = 374
        Me.LabelSerialeArticolo.Text = "Seriale ..."
        '
        'SerialeArticolo
        '
        Me.SerialeArticolo.BackColor = System.Drawing.Color.White
        Me.SerialeArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialeArticolo.Location = New System.Drawing.Point(5, 103)
        Me.SerialeArticolo.MaxLength = 255
        Me.SerialeArticolo.Name = "SerialeArticolo"
        Me.SerialeArticolo.Size = New System.Drawing.Size(372, 21)
        Me.SerialeArticolo.TabIndex = 373
        '
        'ConfiguraModelloArticolo
        '
        Me.ConfiguraModelloArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfiguraModelloArticolo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfiguraModelloArticolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConfiguraModelloArticolo.Location = New System.Drawing.Point(353, 78)
        Me.ConfiguraModelloArticolo.Name = "ConfiguraModelloArticolo"
        Me.ConfiguraModelloArticolo.Size = New System.Drawing.Size(25, 25)
        Me.ConfiguraModelloArticolo.TabIndex = 372
        Me.ConfiguraModelloArticolo.TabStop = False
        Me.ConfiguraModelloArticolo.Text = "«"
        Me.ConfiguraModelloArticolo.UseVisualStyleBackColor = True
        '
        'LabelModelloArticolo
        '
        Me.LabelModelloArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelModelloArticolo.BackColor = System.Drawing.Color.White
        Me.LabelModelloArticolo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelModelloArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelModelloArticolo.ForeColor = System.Drawing.Color.LightGray
        Me.LabelModelloArticolo.Location = New System.Drawing.Point(7, 82)
        Me.LabelModelloArticolo.Name = "LabelModelloArticolo"
        Me.LabelModelloArticolo.Size = New System.Drawing.Size(326, 19)
        Me.LabelModelloArticolo.TabIndex = 371
        Me.LabelModelloArticolo.Text = "Modello ..."
        '
        'ModelloArticolo
        '
        Me.ModelloArticolo.BackColor = System.Drawing.Color.White
        Me.ModelloArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModelloArticolo.FormattingEnabled = True
        Me.ModelloArticolo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ModelloArticolo.IntegralHeight = False
        Me.ModelloArticolo.ItemHeight = 15
        Me.ModelloArticolo.Location = New System.Drawing.Point(5, 79)
        Me.ModelloArticolo.MaxLength = 255
        Me.ModelloArticolo.Name = "ModelloArticolo"
        Me.ModelloArticolo.Size = New System.Drawing.Size(348, 23)
        Me.ModelloArticolo.TabIndex = 370
        '
        'ConfiguraMarcaArticolo
        '
        Me.ConfiguraMarcaArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfiguraMarcaArticolo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfiguraMarcaArticolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConfiguraMarcaArticolo.Location = New System.Drawing.Point(353, 54)
        Me.ConfiguraMarcaArticolo.Name = "ConfiguraMarcaArticolo"
        Me.ConfiguraMarcaArticolo.Size = New System.Drawing.Size(25, 25)
        Me.ConfiguraMarcaArticolo.TabIndex = 369
        Me.ConfiguraMarcaArticolo.TabStop = False
        Me.ConfiguraMarcaArticolo.Text = "«"
        Me.ConfiguraMarcaArticolo.UseVisualStyleBackColor = True
        '
        'LabelMarcaArticolo
        '
        Me.LabelMarcaArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMarcaArticolo.BackColor = System.Drawing.Color.White
        Me.LabelMarcaArticolo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelMarcaArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMarcaArticolo.ForeColor = System.Drawing.Color.LightGray
        Me.LabelMarcaArticolo.Location = New System.Drawing.Point(7, 58)
        Me.LabelMarcaArticolo.Name = "LabelMarcaArticolo"
        Me.LabelMarcaArticolo.Size = New System.Drawing.Size(326, 19)
        Me.LabelMarcaArticolo.TabIndex = 368
        Me.LabelMarcaArticolo.Text = "Marca ..."
        '
        'MarcaArticolo
        '
        Me.MarcaArticolo.BackColor = System.Drawing.Color.White
        Me.MarcaArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarcaArticolo.FormattingEnabled = True
        Me.MarcaArticolo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MarcaArticolo.IntegralHeight = False
        Me.MarcaArticolo.ItemHeight = 15
        Me.MarcaArticolo.Location = New System.Drawing.Point(5, 55)
        Me.MarcaArticolo.MaxLength = 255
        Me.MarcaArticolo.Name = "MarcaArticolo"
        Me.MarcaArticolo.Size = New System.Drawing.Size(348, 23)
        Me.MarcaArticolo.TabIndex = 367
        '
        'ConfiguraDescrizioneArticolo
        '
        Me.ConfiguraDescrizioneArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfiguraDescrizioneArticolo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfiguraDescrizioneArticolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConfiguraDescrizioneArticolo.Location = New System.Drawing.Point(353, 30)
        Me.ConfiguraDescrizioneArticolo.Name = "ConfiguraDescrizioneArticolo"
        Me.ConfiguraDescrizioneArticolo.Size = New System.Drawing.Size(25, 25)
        Me.ConfiguraDescrizioneArticolo.TabIndex = 366
        Me.ConfiguraDescrizioneArticolo.TabStop = False
        Me.ConfiguraDescrizioneArticolo.Text = "«"
        Me.ConfiguraDescrizioneArticolo.UseVisualStyleBackColor = True
        '
        'LabelDescrizioneArticolo
        '
        Me.LabelDescrizioneArticolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDescrizioneArticolo.BackColor = System.Drawing.SystemColors.Info
        Me.LabelDescrizioneArticolo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDescrizioneArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrizioneArticolo.ForeColor = System.Drawing.Color.LightGray
        Me.LabelDescrizioneArticolo.Location = New System.Drawing.Point(7, 34)
        Me.LabelDescrizioneArticolo.Name = "LabelDescrizioneArticolo"
        Me.LabelDescrizioneArticolo.Size = New System.Drawing.Size(326, 19)
        Me.LabelDescrizioneArticolo.TabIndex = 365
        Me.LabelDescrizioneArticolo.Text = "Descrizione articolo ..."
        '
        'DescrizioneArticolo
        '
        Me.DescrizioneArticolo.BackColor = System.Drawing.SystemColors.Info
        Me.DescrizioneArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrizioneArticolo.FormattingEnabled = True
        Me.DescrizioneArticolo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DescrizioneArticolo.IntegralHeight = False
        Me.DescrizioneArticolo.ItemHeight = 15
        Me.DescrizioneArticolo.Location = New System.Drawing.Point(5, 31)
        Me.DescrizioneArticolo.MaxLength = 255
        Me.DescrizioneArticolo.Name = "DescrizioneArticolo"
        Me.DescrizioneArticolo.Size = New System.Drawing.Size(348, 23)
        Me.DescrizioneArticolo.TabIndex = 364
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(3, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(375, 18)
        Me.Label19.TabIndex = 363
        Me.Label19.Text = "Informazioni Articolo"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImmagineImportaRigheDaApp0
        '
        Me.ImmagineImportaRigheDaApp0.Image = CType(resources.GetObject("ImmagineImportaRigheDaApp0.Image"), System.Drawing.Image)
        Me.ImmagineImportaRigheDaApp0.Location = New System.Drawing.Point(753, 3)
        Me.ImmagineImportaRigheDaApp0.Name = "ImmagineImportaRigheDaApp0"
        Me.ImmagineImportaRigheDaApp0.Size = New System.Drawing.Size(34, 30)
        Me.ImmagineImportaRigheDaApp0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineImportaRigheDaApp0.TabIndex = 379
        Me.ImmagineImportaRigheDaApp0.TabStop = False
        Me.ImmagineImportaRigheDaApp0.Visible = False
        '
        'ImmagineImportaRigheDaApp1
        '
        Me.ImmagineImportaRigheDaApp1.Image = CType(resources.GetObject("ImmagineImportaRigheDaApp1.Image"), System.Drawing.Image)
        Me.ImmagineImportaRigheDaApp1.Location = New System.Drawing.Point(713, 3)
        Me.ImmagineImportaRigheDaApp1.Name = "ImmagineImportaRigheDaApp1"
        Me.ImmagineImportaRigheDaApp1.Size = New System.Drawing.Size(34, 30)
        Me.ImmagineImportaRigheDaApp1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineImportaRigheDaApp1.TabIndex = 378
        Me.ImmagineImportaRigheDaApp1.TabStop = False
        Me.ImmagineImportaRigheDaApp1.Visible = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'F_SchedaAssistenza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.ImmagineImportaRigheDaApp0)
        Me.Controls.Add(Me.ImmagineImportaRigheDaApp1)
        Me.Controls.Add(Me.GroupBoxGrigliaCalendarioAppuntamenti)
        Me.Controls.Add(Me.ImmagineGeneraDocumento0)
        Me.Controls.Add(Me.ImmagineGeneraDocumento1)
        Me.Controls.Add(Me.GroupBoxTrasformaIn)
        Me.Controls.Add(Me.IvaInclusa)
        Me.Controls.Add(Me.ImmagineStampa0)
        Me.Controls.Add(Me.ImmagineStampa1)
        Me.Controls.Add(Me.ImmagineCancella0)
        Me.Controls.Add(Me.ImmagineCancella1)
        Me.Controls.Add(Me.ImmagineAllegati0)
        Me.Controls.Add(Me.ImmagineAllegati1)
        Me.Controls.Add(Me.ImmagineAllegati)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxIntestatario)
        Me.Controls.Add(Me.GroupBoxIncaricato)
        Me.Controls.Add(Me.GroupBoxDurataIntervento)
        Me.Controls.Add(Me.GroupBoxStatoIntervento)
        Me.Controls.Add(Me.GroupBoxAvanzamentoRiparazione)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBoxMagazzino)
        Me.Controls.Add(Me.GroupBox28)
        Me.Controls.Add(Me.GroupBoxArticoli)
        Me.Controls.Add(Me.GroupBoxInterventoRiparazioneRichiesta)
        Me.Controls.Add(Me.GroupBoxInterventoRiparazioneEffettuata)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBoxCheckImpostazioni)
        Me.Controls.Add(Me.GroupBoxFatturato)
        Me.Controls.Add(Me.GroupBoxAnnotazioni)
        Me.Controls.Add(Me.GroupBoxInformazioniArticolo)
        Me.Controls.Add(Me.GroupBoxDestinazione)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_SchedaAssistenza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheda Assistenza"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ImmagineAllegati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBoxIntestatario.ResumeLayout(False)
        Me.GroupBoxIntestatario.PerformLayout()
        CType(Me.CaricaAnagraficaGiaPresente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnnullaIncolla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAggiornaAnagrafica.ResumeLayout(False)
        Me.GroupBoxAggiornaAnagrafica.PerformLayout()
        Me.GroupBoxss.ResumeLayout(False)
        Me.GroupBoxss.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDestinazione.ResumeLayout(False)
        Me.GroupBoxDestinazione.PerformLayout()
        Me.GroupBoxAnnotazioni.ResumeLayout(False)
        Me.GroupBoxAnnotazioni.PerformLayout()
        Me.GroupBoxStatoIntervento.ResumeLayout(False)
        Me.GroupBoxInterventoRiparazioneRichiesta.ResumeLayout(False)
        Me.GroupBoxInterventoRiparazioneRichiesta.PerformLayout()
        Me.GroupBoxInterventoRiparazioneEffettuata.ResumeLayout(False)
        Me.GroupBoxInterventoRiparazioneEffettuata.PerformLayout()
        Me.GroupBoxProblemiDiCalcoloSuScheda.ResumeLayout(False)
        Me.GroupBoxProblemiDiCalcoloSuScheda.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaRigheApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RigheAssistenza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBoxMagazzino.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBoxArticoli.ResumeLayout(False)
        Me.GroupBoxArticoli.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBoxColori.ResumeLayout(False)
        CType(Me.GrigliaArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCampiRinominabili.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBoxFatturato.ResumeLayout(False)
        Me.GroupBoxFatturato.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBoxAvanzamentoRiparazione.ResumeLayout(False)
        CType(Me.AvanzamentoRiparazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTrasformaIn.ResumeLayout(False)
        Me.GroupBoxTrasformaIn.PerformLayout()
        CType(Me.ImmagineGeneraDocumento0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineGeneraDocumento1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCheckImpostazioni.ResumeLayout(False)
        Me.GroupBoxCheckImpostazioni.PerformLayout()
        Me.GroupBoxIncaricato.ResumeLayout(False)
        Me.GroupBoxDurataIntervento.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxGrigliaCalendarioAppuntamenti.ResumeLayout(False)
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxInformazioniArticolo.ResumeLayout(False)
        Me.GroupBoxInformazioniArticolo.PerformLayout()
        CType(Me.ImmagineImportaRigheDaApp0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineImportaRigheDaApp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
