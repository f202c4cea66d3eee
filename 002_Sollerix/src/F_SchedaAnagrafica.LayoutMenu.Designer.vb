Partial Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaAnagrafica))
        Me.Label30.Size = New System.Drawing.Size(178, 16)
        Me.Label30.TabIndex = 164
        Me.Label30.Text = "Categoria"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Attiva)
        Me.GroupBox18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox18.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(185, 30)
        Me.GroupBox18.TabIndex = 271
        Me.GroupBox18.TabStop = False
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.DataNascita)
        Me.GroupBox20.Controls.Add(Me.Maschio)
        Me.GroupBox20.Controls.Add(Me.Label17)
        Me.GroupBox20.Controls.Add(Me.Femmina)
        Me.GroupBox20.Controls.Add(Me.Label41)
        Me.GroupBox20.Controls.Add(Me.StatoNascita)
        Me.GroupBox20.Controls.Add(Me.LuogoNascita)
        Me.GroupBox20.Controls.Add(Me.Label47)
        Me.GroupBox20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox20.Location = New System.Drawing.Point(688, 53)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(581, 56)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        '
        'Label47
        '
        Me.Label47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Gray
        Me.Label47.Location = New System.Drawing.Point(3, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(575, 16)
        Me.Label47.TabIndex = 172
        Me.Label47.Text = "Nascita"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Allegati, Me.Salva, Me.Cancella, Me.Nuova, Me.Stampa, Me.CopiaAnagrafica, Me.QRCode, Me.InserisciAnagraficaInDocumento, Me.Etichette})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1274, 50)
        Me.MenuStrip1.TabIndex = 278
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
        'Allegati
        '
        Me.Allegati.AutoSize = False
        Me.Allegati.Enabled = False
        Me.Allegati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Allegati.ForeColor = System.Drawing.Color.Black
        Me.Allegati.Image = CType(resources.GetObject("Allegati.Image"), System.Drawing.Image)
        Me.Allegati.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Allegati.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Allegati.Name = "Allegati"
        Me.Allegati.Size = New System.Drawing.Size(80, 50)
        Me.Allegati.Text = "Allegati ..."
        Me.Allegati.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Allegati.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Salva
        '
        Me.Salva.AutoSize = False
        Me.Salva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Salva.ForeColor = System.Drawing.Color.Black
        Me.Salva.Image = CType(resources.GetObject("Salva.Image"), System.Drawing.Image)
        Me.Salva.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Salva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(80, 50)
        Me.Salva.Text = "Crea"
        Me.Salva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Salva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cancella
        '
        Me.Cancella.AutoSize = False
        Me.Cancella.Enabled = False
        Me.Cancella.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancella.ForeColor = System.Drawing.Color.Black
        Me.Cancella.Image = CType(resources.GetObject("Cancella.Image"), System.Drawing.Image)
        Me.Cancella.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancella.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Size = New System.Drawing.Size(80, 50)
        Me.Cancella.Text = "Cancella"
        Me.Cancella.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cancella.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Nuova
        '
        Me.Nuova.AutoSize = False
        Me.Nuova.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nuova.ForeColor = System.Drawing.Color.Black
        Me.Nuova.Image = CType(resources.GetObject("Nuova.Image"), System.Drawing.Image)
        Me.Nuova.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Nuova.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Nuova.Name = "Nuova"
        Me.Nuova.Size = New System.Drawing.Size(80, 50)
        Me.Nuova.Text = "Nuovo"
        Me.Nuova.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Nuova.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Stampa
        '
        Me.Stampa.AutoSize = False
        Me.Stampa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaSchedaAnagrafica, Me.StampaSituazioneCreditiDebiti})
        Me.Stampa.Enabled = False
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
        'StampaSchedaAnagrafica
        '
        Me.StampaSchedaAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaSchedaAnagrafica.Name = "StampaSchedaAnagrafica"
        Me.StampaSchedaAnagrafica.Size = New System.Drawing.Size(205, 22)
        Me.StampaSchedaAnagrafica.Text = "Scheda Anagrafica"
        '
        'StampaSituazioneCreditiDebiti
        '
        Me.StampaSituazioneCreditiDebiti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaSituazioneCreditiDebiti.Name = "StampaSituazioneCreditiDebiti"
        Me.StampaSituazioneCreditiDebiti.Size = New System.Drawing.Size(205, 22)
        Me.StampaSituazioneCreditiDebiti.Text = "Situazione Crediti Debiti"
        '
        'CopiaAnagrafica
        '
        Me.CopiaAnagrafica.AutoSize = False
        Me.CopiaAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopiaAnagrafica.ForeColor = System.Drawing.Color.Black
        Me.CopiaAnagrafica.Image = CType(resources.GetObject("CopiaAnagrafica.Image"), System.Drawing.Image)
        Me.CopiaAnagrafica.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CopiaAnagrafica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CopiaAnagrafica.Name = "CopiaAnagrafica"
        Me.CopiaAnagrafica.Size = New System.Drawing.Size(80, 50)
        Me.CopiaAnagrafica.Text = "Copia"
        Me.CopiaAnagrafica.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CopiaAnagrafica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'QRCode
        '
        Me.QRCode.AutoSize = False
        Me.QRCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QRCode.ForeColor = System.Drawing.Color.Black
        Me.QRCode.Image = CType(resources.GetObject("QRCode.Image"), System.Drawing.Image)
        Me.QRCode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.QRCode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QRCode.Name = "QRCode"
        Me.QRCode.Size = New System.Drawing.Size(80, 50)
        Me.QRCode.Text = "QR-Code"
        Me.QRCode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.QRCode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'InserisciAnagraficaInDocumento
        '
        Me.InserisciAnagraficaInDocumento.AutoSize = False
        Me.InserisciAnagraficaInDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciAnagraficaInDocumento.ForeColor = System.Drawing.Color.Black
        Me.InserisciAnagraficaInDocumento.Image = CType(resources.GetObject("InserisciAnagraficaInDocumento.Image"), System.Drawing.Image)
        Me.InserisciAnagraficaInDocumento.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciAnagraficaInDocumento.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InserisciAnagraficaInDocumento.Name = "InserisciAnagraficaInDocumento"
        Me.InserisciAnagraficaInDocumento.Size = New System.Drawing.Size(105, 50)
        Me.InserisciAnagraficaInDocumento.Text = "Inserisci in Doc."
        Me.InserisciAnagraficaInDocumento.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.InserisciAnagraficaInDocumento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Etichette
        '
        Me.Etichette.AutoSize = False
        Me.Etichette.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etichette.ForeColor = System.Drawing.Color.Black
        Me.Etichette.Image = CType(resources.GetObject("Etichette.Image"), System.Drawing.Image)
        Me.Etichette.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Etichette.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Etichette.Name = "Etichette"
        Me.Etichette.Size = New System.Drawing.Size(80, 50)
        Me.Etichette.Text = "Etichette"
        Me.Etichette.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Etichette.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 279
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.CreazioneMultiplaDocumenti)
        Me.GroupBox8.Controls.Add(Me.PictureBox1)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(4, 385)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(185, 295)
        Me.GroupBox8.TabIndex = 282
        Me.GroupBox8.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 244)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(115, 45)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.TabControl1)
        Me.GroupBox21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(194, 403)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(488, 277)
        Me.GroupBox21.TabIndex = 7
        Me.GroupBox21.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox3.Location = New System.Drawing.Point(1295, 100)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(581, 56)
        Me.GroupBox3.TabIndex = 285
        Me.GroupBox3.TabStop = False
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DimGray
        Me.Label54.Location = New System.Drawing.Point(3, 10)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(575, 14)
        Me.Label54.TabIndex = 27
        Me.Label54.Text = "Banca Associata"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.SplitPayment)
        Me.GroupBox6.Controls.Add(Me.LabeIdentificativo)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.PEC)
        Me.GroupBox6.Controls.Add(Me.LabelNUmeroCaratteriCodiceUfficio)
        Me.GroupBox6.Controls.Add(Me.CodiceUfficio)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(194, 265)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(488, 61)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'SplitPayment
        '
        Me.SplitPayment.AutoSize = True
        Me.SplitPayment.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SplitPayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SplitPayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitPayment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SplitPayment.Location = New System.Drawing.Point(300, 12)
        Me.SplitPayment.Name = "SplitPayment"
        Me.SplitPayment.Size = New System.Drawing.Size(183, 19)
        Me.SplitPayment.TabIndex = 231
        Me.SplitPayment.TabStop = False
        Me.SplitPayment.Text = """Split Payment"" in documenti"
        Me.SplitPayment.UseVisualStyleBackColor = True
        '
        'LabeIdentificativo
        '
        Me.LabeIdentificativo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabeIdentificativo.Location = New System.Drawing.Point(4, 14)
        Me.LabeIdentificativo.Name = "LabeIdentificativo"
        Me.LabeIdentificativo.Size = New System.Drawing.Size(113, 15)
        Me.LabeIdentificativo.TabIndex = 230
        Me.LabeIdentificativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImmagineAllegati
        '
        Me.ImmagineAllegati.Image = CType(resources.GetObject("ImmagineAllegati.Image"), System.Drawing.Image)
        Me.ImmagineAllegati.Location = New System.Drawing.Point(694, 7)
        Me.ImmagineAllegati.Name = "ImmagineAllegati"
        Me.ImmagineAllegati.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati.TabIndex = 287
        Me.ImmagineAllegati.TabStop = False
        Me.ImmagineAllegati.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Location = New System.Drawing.Point(-6, 683)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1333, 24)
        Me.Panel1.TabIndex = 289
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label39)
        Me.GroupBox10.Controls.Add(Me.Label35)
        Me.GroupBox10.Controls.Add(Me.UtentePrivato)
        Me.GroupBox10.Controls.Add(Me.AziendaPrivata)
        Me.GroupBox10.Controls.Add(Me.PubblicaAmministrazione)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox10.Location = New System.Drawing.Point(4, 154)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(185, 113)
        Me.GroupBox10.TabIndex = 290
        Me.GroupBox10.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.DimGray
        Me.Label39.Location = New System.Drawing.Point(59, 49)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(124, 14)
        Me.Label39.TabIndex = 228
        Me.Label39.Text = "(o utente privato estero)"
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
        Me.Label35.Size = New System.Drawing.Size(179, 16)
        Me.Label35.TabIndex = 227
        Me.Label35.Text = "Tipologia per FE"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UtentePrivato
        '
        Me.UtentePrivato.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UtentePrivato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UtentePrivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtentePrivato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.UtentePrivato.Location = New System.Drawing.Point(66, 87)
        Me.UtentePrivato.Name = "UtentePrivato"
        Me.UtentePrivato.Size = New System.Drawing.Size(114, 19)
        Me.UtentePrivato.TabIndex = 226
        Me.UtentePrivato.TabStop = False
        Me.UtentePrivato.Text = "Utente Privato"
        Me.UtentePrivato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UtentePrivato.UseVisualStyleBackColor = True
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(816, 4)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(397, 43)
        Me.LabelMenuTitolo.TabIndex = 291
        Me.LabelMenuTitolo.Text = "» scheda anagrafica ..."
        '
        'ImmagineCancella0
        '
        Me.ImmagineCancella0.Image = CType(resources.GetObject("ImmagineCancella0.Image"), System.Drawing.Image)
        Me.ImmagineCancella0.Location = New System.Drawing.Point(862, 6)
        Me.ImmagineCancella0.Name = "ImmagineCancella0"
        Me.ImmagineCancella0.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella0.TabIndex = 295
        Me.ImmagineCancella0.TabStop = False
        Me.ImmagineCancella0.Visible = False
        '
        'ImmagineCancella1
        '
        Me.ImmagineCancella1.Image = CType(resources.GetObject("ImmagineCancella1.Image"), System.Drawing.Image)
        Me.ImmagineCancella1.Location = New System.Drawing.Point(822, 6)
        Me.ImmagineCancella1.Name = "ImmagineCancella1"
        Me.ImmagineCancella1.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella1.TabIndex = 294
        Me.ImmagineCancella1.TabStop = False
        Me.ImmagineCancella1.Visible = False
        '
        'ImmagineStampa0
        '
        Me.ImmagineStampa0.Image = CType(resources.GetObject("ImmagineStampa0.Image"), System.Drawing.Image)
        Me.ImmagineStampa0.Location = New System.Drawing.Point(951, 7)
        Me.ImmagineStampa0.Name = "ImmagineStampa0"
        Me.ImmagineStampa0.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa0.TabIndex = 297
        Me.ImmagineStampa0.TabStop = False
        Me.ImmagineStampa0.Visible = False
        '
        'ImmagineStampa1
        '
        Me.ImmagineStampa1.Image = CType(resources.GetObject("ImmagineStampa1.Image"), System.Drawing.Image)
        Me.ImmagineStampa1.Location = New System.Drawing.Point(902, 7)
        Me.ImmagineStampa1.Name = "ImmagineStampa1"
        Me.ImmagineStampa1.Size = New System.Drawing.Size(42, 30)
        Me.ImmagineStampa1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStampa1.TabIndex = 296
        Me.ImmagineStampa1.TabStop = False
        Me.ImmagineStampa1.Visible = False
        '
        'ImmagineAllegati0
        '
        Me.ImmagineAllegati0.Image = CType(resources.GetObject("ImmagineAllegati0.Image"), System.Drawing.Image)
        Me.ImmagineAllegati0.Location = New System.Drawing.Point(779, 7)
        Me.ImmagineAllegati0.Name = "ImmagineAllegati0"
        Me.ImmagineAllegati0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati0.TabIndex = 299
        Me.ImmagineAllegati0.TabStop = False
        Me.ImmagineAllegati0.Visible = False
        '
        'ImmagineAllegati1
        '
        Me.ImmagineAllegati1.Image = CType(resources.GetObject("ImmagineAllegati1.Image"), System.Drawing.Image)
        Me.ImmagineAllegati1.Location = New System.Drawing.Point(736, 7)
        Me.ImmagineAllegati1.Name = "ImmagineAllegati1"
        Me.ImmagineAllegati1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati1.TabIndex = 298
        Me.ImmagineAllegati1.TabStop = False
        Me.ImmagineAllegati1.Visible = False
        '
        'TimerAggiornamentoAnagraficaTramiteWebService
        '
        Me.TimerAggiornamentoAnagraficaTramiteWebService.Interval = 3000
        '
        'CreazioneMultiplaDocumenti
        '
        Me.CreazioneMultiplaDocumenti.AutoSize = True
        Me.CreazioneMultiplaDocumenti.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CreazioneMultiplaDocumenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CreazioneMultiplaDocumenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreazioneMultiplaDocumenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CreazioneMultiplaDocumenti.Location = New System.Drawing.Point(25, 30)
        Me.CreazioneMultiplaDocumenti.Name = "CreazioneMultiplaDocumenti"
        Me.CreazioneMultiplaDocumenti.Size = New System.Drawing.Size(155, 19)
        Me.CreazioneMultiplaDocumenti.TabIndex = 225
        Me.CreazioneMultiplaDocumenti.TabStop = False
        Me.CreazioneMultiplaDocumenti.Text = "Creazione Multipla Doc."
        Me.CreazioneMultiplaDocumenti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CreazioneMultiplaDocumenti.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Gray
        Me.Label55.Location = New System.Drawing.Point(3, 10)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(179, 16)
        Me.Label55.TabIndex = 228
        Me.Label55.Text = "Varie"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_SchedaAnagrafica
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1274, 696)
        Me.Controls.Add(Me.ImmagineAllegati0)
        Me.Controls.Add(Me.ImmagineAllegati1)
        Me.Controls.Add(Me.ImmagineStampa0)
        Me.Controls.Add(Me.ImmagineStampa1)
        Me.Controls.Add(Me.ImmagineCancella0)
        Me.Controls.Add(Me.ImmagineCancella1)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ImmagineAllegati)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ImmagineInfoBlu)
        Me.Controls.Add(Me.AgenziaAssociata)
        Me.Controls.Add(Me.BicAssociata)
        Me.Controls.Add(Me.ImmagineInfoGrigia)
        Me.Controls.Add(Me.IbanAssociata)
        Me.Controls.Add(Me.ImmagineNoImage)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox18)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox19)
        Me.Controls.Add(Me.GroupBox20)
        Me.Controls.Add(Me.GroupBox21)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox17)
        Me.Controls.Add(Me.GroupBox8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_SchedaAnagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheda Anagrafica"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.InfoAltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Immagine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.GrigliaTipologiaAnagrafica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.GrigliaCodiciDestinazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.ImmagineNoImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.InfoBancaAssociata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineInfoGrigia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineInfoBlu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.ImmagineAllegati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.ImmagineCancella0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCancella1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineStampa1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAllegati1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
