Partial Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaAssistenza))
        Me.GroupBoxIntestatario.Controls.Add(Me.ComuneTrovato)
        Me.GroupBoxIntestatario.Controls.Add(Me.ProvinciaTrovata)
        Me.GroupBoxIntestatario.Controls.Add(Me.Altro)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceAnagrafica)
        Me.GroupBoxIntestatario.Controls.Add(Me.Cap)
        Me.GroupBoxIntestatario.Controls.Add(Me.PartitaIva)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceUfficio)
        Me.GroupBoxIntestatario.Controls.Add(Me.PEC)
        Me.GroupBoxIntestatario.Controls.Add(Me.CodiceFiscale)
        Me.GroupBoxIntestatario.Controls.Add(Me.GroupBoxAggiornaAnagrafica)
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelIndirizzo)
        Me.GroupBoxIntestatario.Controls.Add(Me.Indirizzo)
        Me.GroupBoxIntestatario.Controls.Add(Me.LabelRagioneSociale)
        Me.GroupBoxIntestatario.Controls.Add(Me.RagioneSociale)
        Me.GroupBoxIntestatario.Controls.Add(Me.Label5)
        Me.GroupBoxIntestatario.Controls.Add(Me.GroupBoxss)
        Me.GroupBoxIntestatario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxIntestatario.Location = New System.Drawing.Point(238, 54)
        Me.GroupBoxIntestatario.Name = "GroupBoxIntestatario"
        Me.GroupBoxIntestatario.Size = New System.Drawing.Size(381, 214)
        Me.GroupBoxIntestatario.TabIndex = 347
        Me.GroupBoxIntestatario.TabStop = False
        '
        'LabelEmail
        '
        Me.LabelEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelEmail.BackColor = System.Drawing.Color.White
        Me.LabelEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEmail.ForeColor = System.Drawing.Color.LightGray
        Me.LabelEmail.Location = New System.Drawing.Point(185, 168)
        Me.LabelEmail.Name = "LabelEmail"
        Me.LabelEmail.Size = New System.Drawing.Size(190, 18)
        Me.LabelEmail.TabIndex = 370
        Me.LabelEmail.Text = "Email ..."
        '
        'Email
        '
        Me.Email.BackColor = System.Drawing.Color.White
        Me.Email.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Email.Location = New System.Drawing.Point(184, 166)
        Me.Email.MaxLength = 255
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(194, 21)
        Me.Email.TabIndex = 12
        '
        'CaricaAnagraficaGiaPresente
        '
        Me.CaricaAnagraficaGiaPresente.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CaricaAnagraficaGiaPresente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CaricaAnagraficaGiaPresente.Image = CType(resources.GetObject("CaricaAnagraficaGiaPresente.Image"), System.Drawing.Image)
        Me.CaricaAnagraficaGiaPresente.Location = New System.Drawing.Point(360, 9)
        Me.CaricaAnagraficaGiaPresente.Name = "CaricaAnagraficaGiaPresente"
        Me.CaricaAnagraficaGiaPresente.Size = New System.Drawing.Size(18, 18)
        Me.CaricaAnagraficaGiaPresente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CaricaAnagraficaGiaPresente.TabIndex = 24
        Me.CaricaAnagraficaGiaPresente.TabStop = False
        '
        'InfoAnagrafica
        '
        Me.InfoAnagrafica.AutoSize = True
        Me.InfoAnagrafica.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.InfoAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoAnagrafica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.InfoAnagrafica.Location = New System.Drawing.Point(224, 11)
        Me.InfoAnagrafica.Name = "InfoAnagrafica"
        Me.InfoAnagrafica.Size = New System.Drawing.Size(137, 15)
        Me.InfoAnagrafica.TabIndex = 22
        Me.InfoAnagrafica.Text = "Anagrafica già presente"
        Me.InfoAnagrafica.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.BackColor = System.Drawing.Color.Red
        Me.IndiceAnagrafica.FormattingEnabled = True
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(326, 33)
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(48, 23)
        Me.IndiceAnagrafica.TabIndex = 349
        Me.IndiceAnagrafica.TabStop = False
        Me.IndiceAnagrafica.Visible = False
        '
        'ComuniTrovati
        '
        Me.ComuniTrovati.BackColor = System.Drawing.SystemColors.Info
        Me.ComuniTrovati.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComuniTrovati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuniTrovati.FormattingEnabled = True
        Me.ComuniTrovati.ItemHeight = 15
        Me.ComuniTrovati.Location = New System.Drawing.Point(46, 61)
        Me.ComuniTrovati.Name = "ComuniTrovati"
        Me.ComuniTrovati.Size = New System.Drawing.Size(220, 62)
        Me.ComuniTrovati.TabIndex = 114
        Me.ComuniTrovati.Visible = False
        '
        'AggiornaAnagraficaWebService
        '
        Me.AggiornaAnagraficaWebService.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AggiornaAnagraficaWebService.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaAnagraficaWebService.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiornaAnagraficaWebService.ForeColor = System.Drawing.Color.Black
        Me.AggiornaAnagraficaWebService.Image = CType(resources.GetObject("AggiornaAnagraficaWebService.Image"), System.Drawing.Image)
        Me.AggiornaAnagraficaWebService.Location = New System.Drawing.Point(116, 143)
        Me.AggiornaAnagraficaWebService.Name = "AggiornaAnagraficaWebService"
        Me.AggiornaAnagraficaWebService.Size = New System.Drawing.Size(26, 23)
        Me.AggiornaAnagraficaWebService.TabIndex = 367
        Me.AggiornaAnagraficaWebService.TabStop = False
        Me.AggiornaAnagraficaWebService.UseVisualStyleBackColor = True
        Me.AggiornaAnagraficaWebService.Visible = False
        '
        'LabelNome
        '
        Me.LabelNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNome.BackColor = System.Drawing.SystemColors.Info
        Me.LabelNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelNome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNome.ForeColor = System.Drawing.Color.LightGray
        Me.LabelNome.Location = New System.Drawing.Point(176, 234)
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Size = New System.Drawing.Size(175, 18)
        Me.LabelNome.TabIndex = 366
        Me.LabelNome.Text = "Nome ..."
        '
        'LabelCognome
        '
        Me.LabelCognome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCognome.BackColor = System.Drawing.SystemColors.Info
        Me.LabelCognome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCognome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCognome.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCognome.Location = New System.Drawing.Point(5, 230)
        Me.LabelCognome.Name = "LabelCognome"
        Me.LabelCognome.Size = New System.Drawing.Size(166, 18)
        Me.LabelCognome.TabIndex = 365
        Me.LabelCognome.Text = "Cognome ..."
        '
        'Nome
        '
        Me.Nome.BackColor = System.Drawing.SystemColors.Info
        Me.Nome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(174, 231)
        Me.Nome.MaxLength = 255
        Me.Nome.Multiline = True
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(179, 23)
        Me.Nome.TabIndex = 2
        Me.Nome.TabStop = False
        '
        'Cognome
        '
        Me.Cognome.BackColor = System.Drawing.SystemColors.Info
        Me.Cognome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cognome.Location = New System.Drawing.Point(3, 227)
        Me.Cognome.MaxLength = 255
        Me.Cognome.Multiline = True
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Size = New System.Drawing.Size(170, 23)
        Me.Cognome.TabIndex = 1
        Me.Cognome.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(183, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(10, 15)
        Me.Label30.TabIndex = 362
        Me.Label30.Text = "/"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(82, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(10, 15)
        Me.Label17.TabIndex = 361
        Me.Label17.Text = "/"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.Location = New System.Drawing.Point(3, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(374, 3)
        Me.Panel2.TabIndex = 357
        '
        'UtentePrivato
        '
        Me.UtentePrivato.AutoSize = True
        Me.UtentePrivato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UtentePrivato.Location = New System.Drawing.Point(109, 30)
        Me.UtentePrivato.Name = "UtentePrivato"
        Me.UtentePrivato.Size = New System.Drawing.Size(62, 19)
        Me.UtentePrivato.TabIndex = 360
        Me.UtentePrivato.Text = "Privato"
        Me.UtentePrivato.UseVisualStyleBackColor = True
        '
        'PubblicaAmministrazione
        '
        Me.PubblicaAmministrazione.AutoSize = True
        Me.PubblicaAmministrazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PubblicaAmministrazione.Location = New System.Drawing.Point(212, 30)
        Me.PubblicaAmministrazione.Name = "PubblicaAmministrazione"
        Me.PubblicaAmministrazione.Size = New System.Drawing.Size(167, 19)
        Me.PubblicaAmministrazione.TabIndex = 359
        Me.PubblicaAmministrazione.Text = "Pubblica Amministrazione"
        Me.PubblicaAmministrazione.UseVisualStyleBackColor = True
        '
        'AziendaPrivata
        '
        Me.AziendaPrivata.AutoSize = True
        Me.AziendaPrivata.Checked = True
        Me.AziendaPrivata.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AziendaPrivata.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AziendaPrivata.Location = New System.Drawing.Point(6, 30)
        Me.AziendaPrivata.Name = "AziendaPrivata"
        Me.AziendaPrivata.Size = New System.Drawing.Size(70, 19)
        Me.AziendaPrivata.TabIndex = 358
        Me.AziendaPrivata.TabStop = True
        Me.AziendaPrivata.Text = "Azienda"
        Me.AziendaPrivata.UseVisualStyleBackColor = True
        '
        'CercaAnagrafica
        '
        Me.CercaAnagrafica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CercaAnagrafica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CercaAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CercaAnagrafica.ForeColor = System.Drawing.Color.Black
        Me.CercaAnagrafica.Image = CType(resources.GetObject("CercaAnagrafica.Image"), System.Drawing.Image)
        Me.CercaAnagrafica.Location = New System.Drawing.Point(353, 75)
        Me.CercaAnagrafica.Name = "CercaAnagrafica"
        Me.CercaAnagrafica.Size = New System.Drawing.Size(26, 25)
        Me.CercaAnagrafica.TabIndex = 356
        Me.CercaAnagrafica.TabStop = False
        Me.CercaAnagrafica.UseVisualStyleBackColor = True
        '
        'LabelCodiceAnagrafica
        '
        Me.LabelCodiceAnagrafica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodiceAnagrafica.BackColor = System.Drawing.SystemColors.Info
        Me.LabelCodiceAnagrafica.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceAnagrafica.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCodiceAnagrafica.Location = New System.Drawing.Point(4, 56)
        Me.LabelCodiceAnagrafica.Name = "LabelCodiceAnagrafica"
        Me.LabelCodiceAnagrafica.Size = New System.Drawing.Size(96, 18)
        Me.LabelCodiceAnagrafica.TabIndex = 355
        Me.LabelCodiceAnagrafica.Text = "Codice ..."
        '
        'CapTrovato
        '
        Me.CapTrovato.BackColor = System.Drawing.SystemColors.Info
        Me.CapTrovato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapTrovato.Location = New System.Drawing.Point(3, 102)
        Me.CapTrovato.Name = "CapTrovato"
        Me.CapTrovato.Size = New System.Drawing.Size(42, 21)
        Me.CapTrovato.TabIndex = 112
        Me.CapTrovato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CapTrovato.Visible = False
        '
        'LabelNazione
        '
        Me.LabelNazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNazione.BackColor = System.Drawing.Color.White
        Me.LabelNazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelNazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelNazione.Location = New System.Drawing.Point(295, 124)
        Me.LabelNazione.Name = "LabelNazione"
        Me.LabelNazione.Size = New System.Drawing.Size(80, 18)
        Me.LabelNazione.TabIndex = 352
        Me.LabelNazione.Text = "Sigla Naz."
        '
        'LabelProvincia
        '
        Me.LabelProvincia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelProvincia.BackColor = System.Drawing.Color.White
        Me.LabelProvincia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelProvincia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProvincia.ForeColor = System.Drawing.Color.LightGray
        Me.LabelProvincia.Location = New System.Drawing.Point(268, 124)
        Me.LabelProvincia.Name = "LabelProvincia"
        Me.LabelProvincia.Size = New System.Drawing.Size(23, 18)
        Me.LabelProvincia.TabIndex = 351
        Me.LabelProvincia.Text = "Pr"
        '
        'LabelComune
        '
        Me.LabelComune.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelComune.BackColor = System.Drawing.Color.White
        Me.LabelComune.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelComune.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelComune.ForeColor = System.Drawing.Color.LightGray
        Me.LabelComune.Location = New System.Drawing.Point(47, 124)
        Me.LabelComune.Name = "LabelComune"
        Me.LabelComune.Size = New System.Drawing.Size(218, 18)
        Me.LabelComune.TabIndex = 350
        Me.LabelComune.Text = "Comune ..."
        '
        'LabelCap
        '
        Me.LabelCap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCap.BackColor = System.Drawing.Color.White
        Me.LabelCap.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCap.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCap.Location = New System.Drawing.Point(4, 124)
        Me.LabelCap.Name = "LabelCap"
        Me.LabelCap.Size = New System.Drawing.Size(38, 18)
        Me.LabelCap.TabIndex = 349
        Me.LabelCap.Text = "Cap"
        '
        'AnnullaIncolla
        '
        Me.AnnullaIncolla.BackColor = System.Drawing.SystemColors.Control
        Me.AnnullaIncolla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AnnullaIncolla.Image = CType(resources.GetObject("AnnullaIncolla.Image"), System.Drawing.Image)
        Me.AnnullaIncolla.Location = New System.Drawing.Point(272, 55)
        Me.AnnullaIncolla.Name = "AnnullaIncolla"
        Me.AnnullaIncolla.Size = New System.Drawing.Size(18, 18)
        Me.AnnullaIncolla.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AnnullaIncolla.TabIndex = 178
        Me.AnnullaIncolla.TabStop = False
        Me.AnnullaIncolla.Visible = False
        '
        'CopiaInDestinazione
        '
        Me.CopiaInDestinazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CopiaInDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopiaInDestinazione.Image = CType(resources.GetObject("CopiaInDestinazione.Image"), System.Drawing.Image)
        Me.CopiaInDestinazione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CopiaInDestinazione.Location = New System.Drawing.Point(292, 53)
        Me.CopiaInDestinazione.Name = "CopiaInDestinazione"
        Me.CopiaInDestinazione.Size = New System.Drawing.Size(87, 23)
        Me.CopiaInDestinazione.TabIndex = 124
        Me.CopiaInDestinazione.TabStop = False
        Me.CopiaInDestinazione.UseVisualStyleBackColor = True
        '
        'LabelCodiceFiscale
        '
        Me.LabelCodiceFiscale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodiceFiscale.BackColor = System.Drawing.Color.White
        Me.LabelCodiceFiscale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceFiscale.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCodiceFiscale.Location = New System.Drawing.Point(143, 146)
        Me.LabelCodiceFiscale.Name = "LabelCodiceFiscale"
        Me.LabelCodiceFiscale.Size = New System.Drawing.Size(148, 18)
        Me.LabelCodiceFiscale.TabIndex = 348
        Me.LabelCodiceFiscale.Text = "Codice Fiscale"
        '
        'ResetCampiAnagrafica
        '
        Me.ResetCampiAnagrafica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetCampiAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetCampiAnagrafica.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetCampiAnagrafica.Image = CType(resources.GetObject("ResetCampiAnagrafica.Image"), System.Drawing.Image)
        Me.ResetCampiAnagrafica.Location = New System.Drawing.Point(126, 53)
        Me.ResetCampiAnagrafica.Name = "ResetCampiAnagrafica"
        Me.ResetCampiAnagrafica.Size = New System.Drawing.Size(25, 23)
        Me.ResetCampiAnagrafica.TabIndex = 121
        Me.ResetCampiAnagrafica.TabStop = False
        Me.ResetCampiAnagrafica.UseVisualStyleBackColor = True
        '
        'LabelPartitaIva
        '
        Me.LabelPartitaIva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPartitaIva.BackColor = System.Drawing.Color.White
        Me.LabelPartitaIva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPartitaIva.ForeColor = System.Drawing.Color.LightGray
        Me.LabelPartitaIva.Location = New System.Drawing.Point(4, 146)
        Me.LabelPartitaIva.Name = "LabelPartitaIva"
        Me.LabelPartitaIva.Size = New System.Drawing.Size(135, 18)
        Me.LabelPartitaIva.TabIndex = 347
        Me.LabelPartitaIva.Text = "Partita Iva ..."
        '
        'ApriSchedaAnagrafica
        '
        Me.ApriSchedaAnagrafica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApriSchedaAnagrafica.Image = CType(resources.GetObject("ApriSchedaAnagrafica.Image"), System.Drawing.Image)
        Me.ApriSchedaAnagrafica.Location = New System.Drawing.Point(102, 53)
        Me.ApriSchedaAnagrafica.Name = "ApriSchedaAnagrafica"
        Me.ApriSchedaAnagrafica.Size = New System.Drawing.Size(25, 23)
        Me.ApriSchedaAnagrafica.TabIndex = 120
        Me.ApriSchedaAnagrafica.TabStop = False
        Me.ApriSchedaAnagrafica.UseVisualStyleBackColor = True
        '
        'IncollaAnagrafica
        '
        Me.IncollaAnagrafica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IncollaAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncollaAnagrafica.Image = CType(resources.GetObject("IncollaAnagrafica.Image"), System.Drawing.Image)
        Me.IncollaAnagrafica.Location = New System.Drawing.Point(150, 53)
        Me.IncollaAnagrafica.Name = "IncollaAnagrafica"
        Me.IncollaAnagrafica.Size = New System.Drawing.Size(143, 23)
        Me.IncollaAnagrafica.TabIndex = 125
        Me.IncollaAnagrafica.TabStop = False
        Me.IncollaAnagrafica.UseVisualStyleBackColor = True
        Me.IncollaAnagrafica.Visible = False
        '
        'LabelPEC
        '
        Me.LabelPEC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPEC.BackColor = System.Drawing.Color.White
        Me.LabelPEC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPEC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPEC.ForeColor = System.Drawing.Color.LightGray
        Me.LabelPEC.Location = New System.Drawing.Point(4, 168)
        Me.LabelPEC.Name = "LabelPEC"
        Me.LabelPEC.Size = New System.Drawing.Size(176, 18)
        Me.LabelPEC.TabIndex = 346
        Me.LabelPEC.Text = "PEC ..."
        '
        'LabelCodiceUfficio
        '
        Me.LabelCodiceUfficio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodiceUfficio.BackColor = System.Drawing.Color.White
        Me.LabelCodiceUfficio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceUfficio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceUfficio.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCodiceUfficio.Location = New System.Drawing.Point(295, 146)
        Me.LabelCodiceUfficio.Name = "LabelCodiceUfficio"
        Me.LabelCodiceUfficio.Size = New System.Drawing.Size(80, 18)
        Me.LabelCodiceUfficio.TabIndex = 345
        Me.LabelCodiceUfficio.Text = "Codice Sdi ..."
        '
        'LabelCampoAltro
        '
        Me.LabelCampoAltro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCampoAltro.BackColor = System.Drawing.Color.White
        Me.LabelCampoAltro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCampoAltro.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCampoAltro.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCampoAltro.Location = New System.Drawing.Point(5, 190)
        Me.LabelCampoAltro.Name = "LabelCampoAltro"
        Me.LabelCampoAltro.Size = New System.Drawing.Size(175, 18)
        Me.LabelCampoAltro.TabIndex = 344
        Me.LabelCampoAltro.Text = "Altro ..."
        '
        'Comune
        '
        Me.Comune.BackColor = System.Drawing.Color.White
        Me.Comune.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comune.Location = New System.Drawing.Point(46, 122)
        Me.Comune.MaxLength = 255
        Me.Comune.Name = "Comune"
        Me.Comune.Size = New System.Drawing.Size(220, 21)
        Me.Comune.TabIndex = 5
        '
        'Provincia
        '
        Me.Provincia.BackColor = System.Drawing.Color.White
        Me.Provincia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Provincia.Location = New System.Drawing.Point(267, 122)
        Me.Provincia.MaxLength = 255
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(26, 21)
        Me.Provincia.TabIndex = 6
        Me.Provincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Stato
        '
        Me.Stato.BackColor = System.Drawing.Color.White
        Me.Stato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stato.Location = New System.Drawing.Point(294, 122)
        Me.Stato.MaxLength = 255
        Me.Stato.Name = "Stato"
        Me.Stato.Size = New System.Drawing.Size(84, 21)
        Me.Stato.TabIndex = 7
        '
        'ComuneTrovato
        '
        Me.ComuneTrovato.BackColor = System.Drawing.SystemColors.Info
        Me.ComuneTrovato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneTrovato.Location = New System.Drawing.Point(46, 102)
        Me.ComuneTrovato.Name = "ComuneTrovato"
        Me.ComuneTrovato.Size = New System.Drawing.Size(220, 21)
        Me.ComuneTrovato.TabIndex = 111
        Me.ComuneTrovato.Visible = False
        '
        'ProvinciaTrovata
        '
        Me.ProvinciaTrovata.BackColor = System.Drawing.SystemColors.Info
        Me.ProvinciaTrovata.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaTrovata.Location = New System.Drawing.Point(267, 102)
        Me.ProvinciaTrovata.Name = "ProvinciaTrovata"
        Me.ProvinciaTrovata.Size = New System.Drawing.Size(26, 21)
        Me.ProvinciaTrovata.TabIndex = 113
        Me.ProvinciaTrovata.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ProvinciaTrovata.Visible = False
        '
        'Altro
        '
        Me.Altro.BackColor = System.Drawing.Color.White
        Me.Altro.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Altro.Location = New System.Drawing.Point(3, 188)
        Me.Altro.MaxLength = 255
        Me.Altro.Name = "Altro"
        Me.Altro.Size = New System.Drawing.Size(180, 21)
        Me.Altro.TabIndex = 13
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.BackColor = System.Drawing.SystemColors.Info
        Me.CodiceAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(3, 54)
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(99, 21)
        Me.CodiceAnagrafica.TabIndex = 0
        '
        'Cap
        '
        Me.Cap.BackColor = System.Drawing.Color.White
        Me.Cap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cap.Location = New System.Drawing.Point(3, 122)
        Me.Cap.MaxLength = 255
        Me.Cap.Name = "Cap"
        Me.Cap.Size = New System.Drawing.Size(42, 21)
        Me.Cap.TabIndex = 4
        Me.Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PartitaIva
        '
        Me.PartitaIva.BackColor = System.Drawing.Color.White
        Me.PartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartitaIva.Location = New System.Drawing.Point(3, 144)
        Me.PartitaIva.MaxLength = 255
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Size = New System.Drawing.Size(138, 21)
        Me.PartitaIva.TabIndex = 8
        '
        'CodiceUfficio
        '
        Me.CodiceUfficio.BackColor = System.Drawing.Color.White
        Me.CodiceUfficio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceUfficio.Location = New System.Drawing.Point(294, 144)
        Me.CodiceUfficio.MaxLength = 7
        Me.CodiceUfficio.Name = "CodiceUfficio"
        Me.CodiceUfficio.Size = New System.Drawing.Size(84, 21)
        Me.CodiceUfficio.TabIndex = 10
        '
        'PEC
        '
        Me.PEC.BackColor = System.Drawing.Color.White
        Me.PEC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEC.Location = New System.Drawing.Point(3, 166)
        Me.PEC.MaxLength = 255
        Me.PEC.Name = "PEC"
        Me.PEC.Size = New System.Drawing.Size(180, 21)
        Me.PEC.TabIndex = 11
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.BackColor = System.Drawing.Color.White
        Me.CodiceFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscale.Location = New System.Drawing.Point(142, 144)
        Me.CodiceFiscale.MaxLength = 255
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(151, 21)
        Me.CodiceFiscale.TabIndex = 9
        '
        'GroupBoxAggiornaAnagrafica
        '
        Me.GroupBoxAggiornaAnagrafica.Controls.Add(Me.AggiornaAnagraficaSi)
        Me.GroupBoxAggiornaAnagrafica.Controls.Add(Me.AggiornaAnagraficaNo)
        Me.GroupBoxAggiornaAnagrafica.Controls.Add(Me.Label12)
        Me.GroupBoxAggiornaAnagrafica.Font = New System.Drawing.Font("Arial", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAggiornaAnagrafica.Location = New System.Drawing.Point(151, 53)
        Me.GroupBoxAggiornaAnagrafica.Name = "GroupBoxAggiornaAnagrafica"
        Me.GroupBoxAggiornaAnagrafica.Size = New System.Drawing.Size(141, 23)
        Me.GroupBoxAggiornaAnagrafica.TabIndex = 123
        Me.GroupBoxAggiornaAnagrafica.TabStop = False
        Me.GroupBoxAggiornaAnagrafica.Visible = False
        '
        'AggiornaAnagraficaSi
        '
        Me.AggiornaAnagraficaSi.AutoSize = True
        Me.AggiornaAnagraficaSi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaAnagraficaSi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiornaAnagraficaSi.ForeColor = System.Drawing.SystemColors.InfoText
        Me.AggiornaAnagraficaSi.Location = New System.Drawing.Point(104, 2)
        Me.AggiornaAnagraficaSi.Name = "AggiornaAnagraficaSi"
        Me.AggiornaAnagraficaSi.Size = New System.Drawing.Size(36, 19)
        Me.AggiornaAnagraficaSi.TabIndex = 117
        Me.AggiornaAnagraficaSi.Text = "Si"
        Me.AggiornaAnagraficaSi.UseVisualStyleBackColor = True
        '
        'AggiornaAnagraficaNo
        '
        Me.AggiornaAnagraficaNo.AutoSize = True
        Me.AggiornaAnagraficaNo.Checked = True
        Me.AggiornaAnagraficaNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiornaAnagraficaNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AggiornaAnagraficaNo.ForeColor = System.Drawing.SystemColors.InfoText
        Me.AggiornaAnagraficaNo.Location = New System.Drawing.Point(61, 2)
        Me.AggiornaAnagraficaNo.Name = "AggiornaAnagraficaNo"
        Me.AggiornaAnagraficaNo.Size = New System.Drawing.Size(40, 19)
        Me.AggiornaAnagraficaNo.TabIndex = 118
        Me.AggiornaAnagraficaNo.TabStop = True
        Me.AggiornaAnagraficaNo.Text = "No"
        Me.AggiornaAnagraficaNo.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(1, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 15)
        Me.Label12.TabIndex = 119
        Me.Label12.Text = "Aggiorna:"
        '
        'LabelIndirizzo
        '
        Me.LabelIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelIndirizzo.BackColor = System.Drawing.Color.White
        Me.LabelIndirizzo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelIndirizzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIndirizzo.ForeColor = System.Drawing.Color.LightGray
        Me.LabelIndirizzo.Location = New System.Drawing.Point(4, 102)
        Me.LabelIndirizzo.Name = "LabelIndirizzo"
        Me.LabelIndirizzo.Size = New System.Drawing.Size(371, 18)
        Me.LabelIndirizzo.TabIndex = 353
        Me.LabelIndirizzo.Text = "Indirizzo ..."
        '
        'Indirizzo
        '
        Me.Indirizzo.BackColor = System.Drawing.Color.White
        Me.Indirizzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(3, 100)
        Me.Indirizzo.MaxLength = 255
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(375, 21)
        Me.Indirizzo.TabIndex = 3
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRagioneSociale.BackColor = System.Drawing.SystemColors.Info
        Me.LabelRagioneSociale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSociale.ForeColor = System.Drawing.Color.LightGray
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(4, 79)
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(330, 19)
        Me.LabelRagioneSociale.TabIndex = 354
        Me.LabelRagioneSociale.Text = "Ragione Sociale ..."
        '
        'RagioneSociale
        '
        Me.RagioneSociale.BackColor = System.Drawing.SystemColors.Info
        Me.RagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale.FormattingEnabled = True
        Me.RagioneSociale.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RagioneSociale.IntegralHeight = False
        Me.RagioneSociale.ItemHeight = 15
        Me.RagioneSociale.Location = New System.Drawing.Point(3, 76)
        Me.RagioneSociale.MaxLength = 255
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(350, 23)
        Me.RagioneSociale.TabIndex = 1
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
        Me.Label5.Size = New System.Drawing.Size(375, 18)
        Me.Label5.TabIndex = 368
        Me.Label5.Text = "Intestatario"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxss
        '
        Me.GroupBoxss.Controls.Add(Me.PictureBox1)
        Me.GroupBoxss.Controls.Add(Me.LabelCodiceIvaAssociatoAnagrafica)
        Me.GroupBoxss.Location = New System.Drawing.Point(184, 182)
        Me.GroupBoxss.Name = "GroupBoxss"
        Me.GroupBoxss.Size = New System.Drawing.Size(193, 28)
        Me.GroupBoxss.TabIndex = 352
        Me.GroupBoxss.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 352
        Me.PictureBox1.TabStop = False
        '
        'LabelCodiceIvaAssociatoAnagrafica
        '
        Me.LabelCodiceIvaAssociatoAnagrafica.AutoSize = True
        Me.LabelCodiceIvaAssociatoAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceIvaAssociatoAnagrafica.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelCodiceIvaAssociatoAnagrafica.Location = New System.Drawing.Point(21, 10)
        Me.LabelCodiceIvaAssociatoAnagrafica.Name = "LabelCodiceIvaAssociatoAnagrafica"
        Me.LabelCodiceIvaAssociatoAnagrafica.Size = New System.Drawing.Size(94, 15)
        Me.LabelCodiceIvaAssociatoAnagrafica.TabIndex = 351
        Me.LabelCodiceIvaAssociatoAnagrafica.Text = "Codice IVA: E33"
        Me.LabelCodiceIvaAssociatoAnagrafica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelCodiceIvaAssociatoAnagrafica.Visible = False
        '
        'GroupBoxDestinazione
        '
        Me.GroupBoxDestinazione.Controls.Add(Me.CodiceDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelZonaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ZonaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.Label4)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndiceDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuniTrovati2)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelNoteDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelTelefonoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelStatoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelProvinciaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelComuneDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelCapDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelRagioneSocialeDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.RagioneSocialeDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ResetCampiDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.StampaFoglioAdesivoPerPacchi)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneTrovato2)
        Me.GroupBoxDestinazione.Controls.Add(Me.CapTrovato2)
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaTrovata2)
        Me.GroupBoxDestinazione.Controls.Add(Me.NoteDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ProvinciaDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.ComuneDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.TelefonoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.StatoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.CapDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.LabelIndirizzoDestinazione)
        Me.GroupBoxDestinazione.Controls.Add(Me.IndirizzoDestinazione)
        Me.GroupBoxDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDestinazione.Location = New System.Drawing.Point(624, 54)
        Me.GroupBoxDestinazione.Name = "GroupBoxDestinazione"
        Me.GroupBoxDestinazione.Size = New System.Drawing.Size(381, 214)
        Me.GroupBoxDestinazione.TabIndex = 348
        Me.GroupBoxDestinazione.TabStop = False
        '
        'CodiceDestinazione
        '
        Me.CodiceDestinazione.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CodiceDestinazione.Enabled = False
        Me.CodiceDestinazione.Location = New System.Drawing.Point(3, 32)
        Me.CodiceDestinazione.Multiline = True
        Me.CodiceDestinazione.Name = "CodiceDestinazione"
        Me.CodiceDestinazione.Size = New System.Drawing.Size(56, 23)
        Me.CodiceDestinazione.TabIndex = 366
        '
        'LabelZonaDestinazione
        '
        Me.LabelZonaDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelZonaDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelZonaDestinazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelZonaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZonaDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelZonaDestinazione.Location = New System.Drawing.Point(4, 124)
        Me.LabelZonaDestinazione.Name = "LabelZonaDestinazione"
        Me.LabelZonaDestinazione.Size = New System.Drawing.Size(372, 18)
        Me.LabelZonaDestinazione.TabIndex = 365
        Me.LabelZonaDestinazione.Text = "Zona ..."
        '
        'ZonaDestinazione
        '
        Me.ZonaDestinazione.BackColor = System.Drawing.Color.White
        Me.ZonaDestinazione.Enabled = False
        Me.ZonaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZonaDestinazione.Location = New System.Drawing.Point(3, 122)
        Me.ZonaDestinazione.MaxLength = 255
        Me.ZonaDestinazione.Name = "ZonaDestinazione"
        Me.ZonaDestinazione.Size = New System.Drawing.Size(375, 21)
        Me.ZonaDestinazione.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(375, 18)
        Me.Label4.TabIndex = 363
        Me.Label4.Text = "Presso"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IndiceDestinazione
        '
        Me.IndiceDestinazione.BackColor = System.Drawing.Color.Red
        Me.IndiceDestinazione.FormattingEnabled = True
        Me.IndiceDestinazione.Location = New System.Drawing.Point(327, 181)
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
        Me.ComuniTrovati2.Location = New System.Drawing.Point(60, 32)
        Me.ComuniTrovati2.Name = "ComuniTrovati2"
        Me.ComuniTrovati2.Size = New System.Drawing.Size(278, 47)
        Me.ComuniTrovati2.TabIndex = 175
        Me.ComuniTrovati2.Visible = False
        '
        'LabelNoteDestinazione
        '
        Me.LabelNoteDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNoteDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelNoteDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelNoteDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoteDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelNoteDestinazione.Location = New System.Drawing.Point(5, 148)
        Me.LabelNoteDestinazione.Name = "LabelNoteDestinazione"
        Me.LabelNoteDestinazione.Size = New System.Drawing.Size(371, 58)
        Me.LabelNoteDestinazione.TabIndex = 362
        Me.LabelNoteDestinazione.Text = "Note ..."
        '
        'LabelTelefonoDestinazione
        '
        Me.LabelTelefonoDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTelefonoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelTelefonoDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelTelefonoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTelefonoDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelTelefonoDestinazione.Location = New System.Drawing.Point(199, 102)
        Me.LabelTelefonoDestinazione.Name = "LabelTelefonoDestinazione"
        Me.LabelTelefonoDestinazione.Size = New System.Drawing.Size(177, 18)
        Me.LabelTelefonoDestinazione.TabIndex = 361
        Me.LabelTelefonoDestinazione.Text = "Telefono ..."
        '
        'LabelStatoDestinazione
        '
        Me.LabelStatoDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelStatoDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelStatoDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelStatoDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatoDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelStatoDestinazione.Location = New System.Drawing.Point(4, 102)
        Me.LabelStatoDestinazione.Name = "LabelStatoDestinazione"
        Me.LabelStatoDestinazione.Size = New System.Drawing.Size(190, 18)
        Me.LabelStatoDestinazione.TabIndex = 360
        Me.LabelStatoDestinazione.Text = "Nazione ..."
        '
        'LabelProvinciaDestinazione
        '
        Me.LabelProvinciaDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelProvinciaDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelProvinciaDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelProvinciaDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProvinciaDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelProvinciaDestinazione.Location = New System.Drawing.Point(340, 80)
        Me.LabelProvinciaDestinazione.Name = "LabelProvinciaDestinazione"
        Me.LabelProvinciaDestinazione.Size = New System.Drawing.Size(36, 18)
        Me.LabelProvinciaDestinazione.TabIndex = 359
        Me.LabelProvinciaDestinazione.Text = "Pr"
        '
        'LabelComuneDestinazione
        '
        Me.LabelComuneDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelComuneDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelComuneDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelComuneDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelComuneDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelComuneDestinazione.Location = New System.Drawing.Point(62, 80)
        Me.LabelComuneDestinazione.Name = "LabelComuneDestinazione"
        Me.LabelComuneDestinazione.Size = New System.Drawing.Size(272, 18)
        Me.LabelComuneDestinazione.TabIndex = 358
        Me.LabelComuneDestinazione.Text = "Comune ..."
        '
        'LabelCapDestinazione
        '
        Me.LabelCapDestinazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCapDestinazione.BackColor = System.Drawing.Color.White
        Me.LabelCapDestinazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCapDestinazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCapDestinazione.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCapDestinazione.Location = New System.Drawing.Point(5, 80)
        Me.LabelCapDestinazione.Name = "LabelCapDestinazione"
        Me.LabelCapDestinazione.Size = New System.Drawing.Size(53, 18)
        Me.LabelCapDestinazione.TabIndex = 357
        Me.LabelCapDestinazione.Text = "Cap"
    End Sub


    ''' <summary>
    ''' Third part of the layout: the delivery fields, notes and status, the requested and done
    ''' work, the lines grid with its warehouse and price list, the catalogue search box and the
    ''' hidden colour swatches. Labels named Label* over a field are the grey hints that hide on focus.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim FontArial9 As New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Dim FontSuggerimento As New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Destination fields (GroupBoxDestinazione)
        '
        Me.ImpostaSuggerimento(Me.LabelRagioneSocialeDestinazione, "Ragione Sociale ...", 62, 35, 286, 18, FontSuggerimento)
        Me.RagioneSocialeDestinazione.Font = FontArial9
        Me.RagioneSocialeDestinazione.FormattingEnabled = True
        Me.RagioneSocialeDestinazione.Location = New System.Drawing.Point(60, 32)
        Me.RagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"
        Me.RagioneSocialeDestinazione.Size = New System.Drawing.Size(290, 23)
        Me.ResetCampiDestinazione.Location = New System.Drawing.Point(352, 31)
        Me.ResetCampiDestinazione.Name = "ResetCampiDestinazione"
        Me.ResetCampiDestinazione.Size = New System.Drawing.Size(25, 25)
        Me.ResetCampiDestinazione.Text = "X"
        Me.ResetCampiDestinazione.UseVisualStyleBackColor = True
        Me.ImpostaSuggerimento(Me.LabelIndirizzoDestinazione, "Indirizzo ...", 5, 58, 370, 18, FontSuggerimento)
        Me.ImpostaCasella(Me.IndirizzoDestinazione, "IndirizzoDestinazione", 3, 56, 375, FontArial9)
        Me.ImpostaCasella(Me.CapDestinazione, "CapDestinazione", 3, 78, 56, FontArial9)
        Me.ImpostaCasella(Me.ComuneDestinazione, "ComuneDestinazione", 60, 78, 277, FontArial9)
        Me.ImpostaCasella(Me.ProvinciaDestinazione, "ProvinciaDestinazione", 338, 78, 40, FontArial9)
        Me.ImpostaCasella(Me.StatoDestinazione, "StatoDestinazione", 3, 100, 193, FontArial9)
        Me.ImpostaCasella(Me.TelefonoDestinazione, "TelefonoDestinazione", 197, 100, 181, FontArial9)
        Me.ImpostaCasella(Me.CapTrovato2, "CapTrovato2", 3, 100, 56, FontArial9)
        Me.ImpostaCasella(Me.ComuneTrovato2, "ComuneTrovato2", 60, 100, 277, FontArial9)
        Me.ImpostaCasella(Me.ProvinciaTrovata2, "ProvinciaTrovata2", 338, 100, 40, FontArial9)
        Me.CapTrovato2.Visible = False
        Me.ComuneTrovato2.Visible = False
        Me.ProvinciaTrovata2.Visible = False
        Me.ImpostaCasella(Me.NoteDestinazione, "NoteDestinazione", 3, 146, 375, FontArial9)
        Me.NoteDestinazione.Multiline = True
        Me.NoteDestinazione.Size = New System.Drawing.Size(375, 32)
        Me.StampaFoglioAdesivoPerPacchi.Font = FontArial9
        Me.StampaFoglioAdesivoPerPacchi.Location = New System.Drawing.Point(3, 181)
        Me.StampaFoglioAdesivoPerPacchi.Name = "StampaFoglioAdesivoPerPacchi"
        Me.StampaFoglioAdesivoPerPacchi.Size = New System.Drawing.Size(230, 26)
        Me.StampaFoglioAdesivoPerPacchi.Text = "Stampa etichetta per pacchi"
        Me.StampaFoglioAdesivoPerPacchi.UseVisualStyleBackColor = True
        '
        'TimerAggiornamentoAnagraficaTramiteWebService
        '
        Me.TimerAggiornamentoAnagraficaTramiteWebService.Interval = 500
        '
        'GroupBoxStatoIntervento
        '
        Me.GroupBoxStatoIntervento.Controls.Add(Me.Label8)
        Me.GroupBoxStatoIntervento.Controls.Add(Me.StatoIntervento)
        Me.GroupBoxStatoIntervento.Controls.Add(Me.ConfiguraStatiInterventi)
        Me.GroupBoxStatoIntervento.Font = FontArial9
        Me.GroupBoxStatoIntervento.Location = New System.Drawing.Point(1010, 54)
        Me.GroupBoxStatoIntervento.Name = "GroupBoxStatoIntervento"
        Me.GroupBoxStatoIntervento.Size = New System.Drawing.Size(250, 56)
        Me.GroupBoxStatoIntervento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxStatoIntervento.TabStop = False
        Me.GroupBoxStatoIntervento.Text = "Stato"
        Me.ImpostaSuggerimento(Me.Label8, "Stato intervento ...", 8, 24, 200, 18, FontSuggerimento)
        Me.StatoIntervento.Font = FontArial9
        Me.StatoIntervento.FormattingEnabled = True
        Me.StatoIntervento.Location = New System.Drawing.Point(6, 21)
        Me.StatoIntervento.Name = "StatoIntervento"
        Me.StatoIntervento.Size = New System.Drawing.Size(206, 23)
        Me.ConfiguraStatiInterventi.Location = New System.Drawing.Point(215, 20)
        Me.ConfiguraStatiInterventi.Name = "ConfiguraStatiInterventi"
        Me.ConfiguraStatiInterventi.Size = New System.Drawing.Size(28, 25)
        Me.ConfiguraStatiInterventi.Text = "..."
        Me.ConfiguraStatiInterventi.UseVisualStyleBackColor = True
        '
        'GroupBoxAnnotazioni
        '
        Me.GroupBoxAnnotazioni.Controls.Add(Me.Label7)
        Me.GroupBoxAnnotazioni.Controls.Add(Me.Annotazioni)
        Me.GroupBoxAnnotazioni.Controls.Add(Me.IdWeb)
        Me.GroupBoxAnnotazioni.Font = FontArial9
        Me.GroupBoxAnnotazioni.Location = New System.Drawing.Point(1010, 110)
        Me.GroupBoxAnnotazioni.Name = "GroupBoxAnnotazioni"
        Me.GroupBoxAnnotazioni.Size = New System.Drawing.Size(250, 158)
        Me.GroupBoxAnnotazioni.TabStop = False
        Me.GroupBoxAnnotazioni.Text = "Annotazioni"
        Me.ImpostaSuggerimento(Me.Label7, "Annotazioni ...", 8, 22, 200, 18, FontSuggerimento)
        Me.Annotazioni.Font = FontArial9
        Me.Annotazioni.Location = New System.Drawing.Point(6, 19)
        Me.Annotazioni.Multiline = True
        Me.Annotazioni.Name = "Annotazioni"
        Me.Annotazioni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Annotazioni.Size = New System.Drawing.Size(238, 132)
        Me.IdWeb.Location = New System.Drawing.Point(150, 0)
        Me.IdWeb.Name = "IdWeb"
        Me.IdWeb.Size = New System.Drawing.Size(90, 20)
        Me.IdWeb.Visible = False
        '
        'GroupBoxInterventoRiparazioneRichiesta / Effettuata
        '
        Me.GroupBoxInterventoRiparazioneRichiesta.Controls.Add(Me.LabelInterventoRiparazioneRichiesta)
        Me.GroupBoxInterventoRiparazioneRichiesta.Controls.Add(Me.InterventoRiparazioneRichiesta)
        Me.GroupBoxInterventoRiparazioneRichiesta.Font = FontArial9
        Me.GroupBoxInterventoRiparazioneRichiesta.Location = New System.Drawing.Point(238, 266)
        Me.GroupBoxInterventoRiparazioneRichiesta.Name = "GroupBoxInterventoRiparazioneRichiesta"
        Me.GroupBoxInterventoRiparazioneRichiesta.Size = New System.Drawing.Size(511, 108)
        Me.GroupBoxInterventoRiparazioneRichiesta.TabStop = False
        Me.ImpostaTitolo(Me.LabelInterventoRiparazioneRichiesta, "Intervento / riparazione richiesta ...", 505)
        Me.InterventoRiparazioneRichiesta.Font = FontArial9
        Me.InterventoRiparazioneRichiesta.Location = New System.Drawing.Point(6, 29)
        Me.InterventoRiparazioneRichiesta.Multiline = True
        Me.InterventoRiparazioneRichiesta.Name = "InterventoRiparazioneRichiesta"
        Me.InterventoRiparazioneRichiesta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.InterventoRiparazioneRichiesta.Size = New System.Drawing.Size(499, 72)
        Me.GroupBoxInterventoRiparazioneEffettuata.Controls.Add(Me.LabelInterventoRiparazioneEffettuata)
        Me.GroupBoxInterventoRiparazioneEffettuata.Controls.Add(Me.InterventoRiparazioneEffettuata)
        Me.GroupBoxInterventoRiparazioneEffettuata.Font = FontArial9
        Me.GroupBoxInterventoRiparazioneEffettuata.Location = New System.Drawing.Point(752, 266)
        Me.GroupBoxInterventoRiparazioneEffettuata.Name = "GroupBoxInterventoRiparazioneEffettuata"
        Me.GroupBoxInterventoRiparazioneEffettuata.Size = New System.Drawing.Size(508, 108)
        Me.GroupBoxInterventoRiparazioneEffettuata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxInterventoRiparazioneEffettuata.TabStop = False
        Me.ImpostaTitolo(Me.LabelInterventoRiparazioneEffettuata, "Intervento / riparazione effettuata ...", 502)
        Me.LabelInterventoRiparazioneEffettuata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InterventoRiparazioneEffettuata.Font = FontArial9
        Me.InterventoRiparazioneEffettuata.Location = New System.Drawing.Point(6, 29)
        Me.InterventoRiparazioneEffettuata.Multiline = True
        Me.InterventoRiparazioneEffettuata.Name = "InterventoRiparazioneEffettuata"
        Me.InterventoRiparazioneEffettuata.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.InterventoRiparazioneEffettuata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InterventoRiparazioneEffettuata.Size = New System.Drawing.Size(496, 72)
        '
        'GroupBox5: the lines of the ticket
        '
        Me.GroupBox5.Controls.Add(Me.GroupBoxProblemiDiCalcoloSuScheda)
        Me.GroupBox5.Controls.Add(Me.InfoArticoloNonDisponibile)
        Me.GroupBox5.Controls.Add(Me.RigheAssistenza)
        Me.GroupBox5.Controls.Add(Me.GrigliaRigheApp)
        Me.GroupBox5.Controls.Add(Me.InfoRighe)
        Me.GroupBox5.Controls.Add(Me.ComboPrezziIvaInclusa)
        Me.GroupBox5.Controls.Add(Me.PulsantePerImmagine)
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Font = FontArial9
        Me.GroupBox5.Location = New System.Drawing.Point(238, 374)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1022, 272)
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Righe"
        Me.ComboPrezziIvaInclusa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrezziIvaInclusa.Items.AddRange(New Object() {"Imponibile €", "Iva Inclusa €"})
        Me.ComboPrezziIvaInclusa.Location = New System.Drawing.Point(6, 16)
        Me.ComboPrezziIvaInclusa.Name = "ComboPrezziIvaInclusa"
        Me.ComboPrezziIvaInclusa.Size = New System.Drawing.Size(130, 23)
        Me.InfoRighe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoRighe.ForeColor = System.Drawing.Color.DimGray
        Me.InfoRighe.Location = New System.Drawing.Point(140, 19)
        Me.InfoRighe.Name = "InfoRighe"
        Me.InfoRighe.Size = New System.Drawing.Size(840, 18)
        Me.PulsantePerImmagine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(990, 14)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(26, 25)
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        Me.RigheAssistenza.AllowUserToResizeRows = False
        Me.RigheAssistenza.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RigheAssistenza.BackgroundColor = System.Drawing.Color.White
        Me.RigheAssistenza.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RigheAssistenza.Location = New System.Drawing.Point(6, 42)
        Me.RigheAssistenza.Name = "RigheAssistenza"
        Me.RigheAssistenza.RowHeadersWidth = 24
        Me.RigheAssistenza.Size = New System.Drawing.Size(1010, 224)
        Me.RigheAssistenza.TabIndex = 30
        Me.GrigliaRigheApp.AllowUserToAddRows = False
        Me.GrigliaRigheApp.Location = New System.Drawing.Point(6, 42)
        Me.GrigliaRigheApp.Name = "GrigliaRigheApp"
        Me.GrigliaRigheApp.Size = New System.Drawing.Size(300, 100)
        Me.GrigliaRigheApp.Visible = False
        Me.InfoArticoloNonDisponibile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.InfoArticoloNonDisponibile.Location = New System.Drawing.Point(300, 140)
        Me.InfoArticoloNonDisponibile.Name = "InfoArticoloNonDisponibile"
        Me.InfoArticoloNonDisponibile.Size = New System.Drawing.Size(420, 40)
        Me.InfoArticoloNonDisponibile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.InfoArticoloNonDisponibile.Visible = False
        Me.GroupBoxProblemiDiCalcoloSuScheda.Controls.Add(Me.PictureBox2)
        Me.GroupBoxProblemiDiCalcoloSuScheda.Controls.Add(Me.Label18)
        Me.GroupBoxProblemiDiCalcoloSuScheda.Location = New System.Drawing.Point(300, 120)
        Me.GroupBoxProblemiDiCalcoloSuScheda.Name = "GroupBoxProblemiDiCalcoloSuScheda"
        Me.GroupBoxProblemiDiCalcoloSuScheda.Size = New System.Drawing.Size(420, 60)
        Me.GroupBoxProblemiDiCalcoloSuScheda.TabStop = False
        Me.GroupBoxProblemiDiCalcoloSuScheda.Visible = False
        Me.PictureBox2.Location = New System.Drawing.Point(6, 18)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.Label18.ForeColor = System.Drawing.Color.DarkRed
        Me.Label18.Location = New System.Drawing.Point(44, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(370, 36)
        Me.Label18.Text = "Attenzione: problemi di calcolo sulla scheda, ricontrollare le righe."
        '
        'Row timers
        '
        Me.TimerColonnaDescrizione.Interval = 10
        Me.TimerColonnaQta.Interval = 10
        Me.TimerGrigliaArticoli.Interval = 200
        Me.TimerArticoloNonDisponibile.Interval = 3000
        '
        'IvaInclusa: hidden flag, shown through ComboPrezziIvaInclusa
        '
        Me.IvaInclusa.Location = New System.Drawing.Point(1150, 30)
        Me.IvaInclusa.Name = "IvaInclusa"
        Me.IvaInclusa.Size = New System.Drawing.Size(90, 20)
        Me.IvaInclusa.Text = "Iva Inclusa"
        Me.IvaInclusa.Visible = False
        '
        'ApriMagazzino (GroupBox6)
        '
        Me.ApriMagazzino.Font = FontArial9
        Me.ApriMagazzino.Location = New System.Drawing.Point(6, 13)
        Me.ApriMagazzino.Name = "ApriMagazzino"
        Me.ApriMagazzino.Size = New System.Drawing.Size(216, 26)
        Me.ApriMagazzino.Text = "Apri Elenco Articoli"
        Me.ApriMagazzino.UseVisualStyleBackColor = True
        '
        'GroupBoxMagazzino
        '
        Me.GroupBoxMagazzino.Controls.Add(Me.LabelMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.CodiceMagazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.Magazzino)
        Me.GroupBoxMagazzino.Controls.Add(Me.VisualizzaMagazziniInRighe)
        Me.GroupBoxMagazzino.Font = FontArial9
        Me.GroupBoxMagazzino.Location = New System.Drawing.Point(4, 412)
        Me.GroupBoxMagazzino.Name = "GroupBoxMagazzino"
        Me.GroupBoxMagazzino.Size = New System.Drawing.Size(228, 64)
        Me.GroupBoxMagazzino.TabStop = False
        Me.LabelMagazzino.Location = New System.Drawing.Point(6, 0)
        Me.LabelMagazzino.Name = "LabelMagazzino"
        Me.LabelMagazzino.Size = New System.Drawing.Size(80, 16)
        Me.LabelMagazzino.Text = "Magazzino"
        Me.CodiceMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceMagazzino.Location = New System.Drawing.Point(6, 17)
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Size = New System.Drawing.Size(50, 23)
        Me.Magazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Magazzino.Location = New System.Drawing.Point(58, 17)
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Size = New System.Drawing.Size(164, 23)
        Me.VisualizzaMagazziniInRighe.Location = New System.Drawing.Point(6, 42)
        Me.VisualizzaMagazziniInRighe.Name = "VisualizzaMagazziniInRighe"
        Me.VisualizzaMagazziniInRighe.Size = New System.Drawing.Size(216, 19)
        Me.VisualizzaMagazziniInRighe.Text = "Visualizza magazzini nelle righe"
        '
        'GroupBox28: price list
        '
        Me.GroupBox28.Controls.Add(Me.Label3)
        Me.GroupBox28.Controls.Add(Me.Listino)
        Me.GroupBox28.Font = FontArial9
        Me.GroupBox28.Location = New System.Drawing.Point(4, 474)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(228, 46)
        Me.GroupBox28.TabStop = False
        Me.Label3.Location = New System.Drawing.Point(6, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 18)
        Me.Label3.Text = "Listino"
        Me.Listino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Listino.Items.AddRange(New Object() {"Acquisto", "Vendita 1", "Vendita 2", "Vendita 3", "Vendita 4", "Vendita 5"})
        Me.Listino.Location = New System.Drawing.Point(58, 16)
        Me.Listino.Name = "Listino"
        Me.Listino.Size = New System.Drawing.Size(164, 23)
        '
        'GroupBoxArticoli: catalogue search, shown over the work boxes by ApriMagazzino
        '
        Me.GroupBoxArticoli.Controls.Add(Me.GrigliaArticoli)
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBoxCampiRinominabili)
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox14)
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox29)
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBox32)
        Me.GroupBoxArticoli.Controls.Add(Me.Label68)
        Me.GroupBoxArticoli.Controls.Add(Me.CodiceRic)
        Me.GroupBoxArticoli.Controls.Add(Me.Label99)
        Me.GroupBoxArticoli.Controls.Add(Me.DescrizioneRic)
        Me.GroupBoxArticoli.Controls.Add(Me.CodiceArticolo)
        Me.GroupBoxArticoli.Controls.Add(Me.NascondiPrezzoDiAcquisto)
        Me.GroupBoxArticoli.Controls.Add(Me.Combo4)
        Me.GroupBoxArticoli.Controls.Add(Me.Combo5)
        Me.GroupBoxArticoli.Controls.Add(Me.GroupBoxColori)
        Me.GroupBoxArticoli.Font = FontArial9
        Me.GroupBoxArticoli.Location = New System.Drawing.Point(238, 265)
        Me.GroupBoxArticoli.Name = "GroupBoxArticoli"
        Me.GroupBoxArticoli.Size = New System.Drawing.Size(1022, 201)
        Me.GroupBoxArticoli.TabStop = False
        Me.GroupBoxArticoli.Text = "Elenco articoli"
        Me.GroupBoxArticoli.Visible = False
        Me.ImpostaSuggerimento(Me.Label68, "Codice ...", 10, 173, 116, 18, FontSuggerimento)
        Me.ImpostaCasella(Me.CodiceRic, "CodiceRic", 6, 170, 124, FontArial9)
        Me.ImpostaSuggerimento(Me.Label99, "Descrizione ...", 136, 173, 300, 18, FontSuggerimento)
        Me.ImpostaCasella(Me.DescrizioneRic, "DescrizioneRic", 132, 170, 320, FontArial9)
        Me.ImpostaCasella(Me.CodiceArticolo, "CodiceArticolo", 700, 170, 100, FontArial9)
        Me.CodiceArticolo.Visible = False
        Me.NascondiPrezzoDiAcquisto.Location = New System.Drawing.Point(660, 172)
        Me.NascondiPrezzoDiAcquisto.Name = "NascondiPrezzoDiAcquisto"
        Me.NascondiPrezzoDiAcquisto.Size = New System.Drawing.Size(150, 19)
        Me.NascondiPrezzoDiAcquisto.Text = "Nascondi prezzo acq."
        Me.Combo4.Location = New System.Drawing.Point(700, 170)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(40, 23)
        Me.Combo4.Visible = False
        Me.Combo5.Location = New System.Drawing.Point(740, 170)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(40, 23)
        Me.Combo5.Visible = False
        Me.GroupBox32.Controls.Add(Me.CercaIniziali)
        Me.GroupBox32.Controls.Add(Me.CercaInQualunqueParte)
        Me.GroupBox32.Location = New System.Drawing.Point(456, 160)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(200, 36)
        Me.GroupBox32.TabStop = False
        Me.CercaIniziali.Location = New System.Drawing.Point(6, 13)
        Me.CercaIniziali.Name = "CercaIniziali"
        Me.CercaIniziali.Size = New System.Drawing.Size(70, 19)
        Me.CercaIniziali.Text = "Iniziali"
        Me.CercaInQualunqueParte.Checked = True
        Me.CercaInQualunqueParte.Location = New System.Drawing.Point(80, 13)
        Me.CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        Me.CercaInQualunqueParte.Size = New System.Drawing.Size(115, 19)
        Me.CercaInQualunqueParte.Text = "Qualunque parte"
        '
        'GroupBoxColori: colours read by the code, never shown
        '
        Me.GroupBoxColori.Controls.Add(Me.ColoreSoldi)
        Me.GroupBoxColori.Controls.Add(Me.ColoreSelezioneSezione)
        Me.GroupBoxColori.Controls.Add(Me.ColorePIvaErrata)
        Me.GroupBoxColori.Controls.Add(Me.ColoreRossoRitenuta)
        Me.GroupBoxColori.Controls.Add(Me.ColorePagatoParzialmente)
        Me.GroupBoxColori.Controls.Add(Me.ColoreInfo)
        Me.GroupBoxColori.Controls.Add(Me.ColoreIva)
        Me.GroupBoxColori.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxColori.Name = "GroupBoxColori"
        Me.GroupBoxColori.Size = New System.Drawing.Size(10, 10)
        Me.GroupBoxColori.Visible = False
        Me.ColoreSoldi.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ColoreSelezioneSezione.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ColorePIvaErrata.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.ColoreRossoRitenuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ColorePagatoParzialmente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ColoreInfo.BackColor = System.Drawing.SystemColors.Info
        Me.ColoreIva.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Calendar hours boxes (hidden, inside the appointments grid box)
        '
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Controls.Add(Me.Label2)
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Controls.Add(Me.GroupBox3)
        Me.GroupBoxGrigliaCalendarioAppuntamenti.Controls.Add(Me.GroupBox4)
    End Sub

    ''' <summary>Grey hint label placed over its field (hidden by the field's GotFocus handler).</summary>
    Private Sub ImpostaSuggerimento(ByVal Etichetta As System.Windows.Forms.Label, ByVal Testo As String, ByVal X As Integer, ByVal Y As Integer, ByVal Larghezza As Integer, ByVal Altezza As Integer, ByVal Carattere As System.Drawing.Font)
        Etichetta.BackColor = System.Drawing.Color.White
        Etichetta.Cursor = System.Windows.Forms.Cursors.IBeam
        Etichetta.Font = Carattere
        Etichetta.ForeColor = System.Drawing.Color.Silver
        Etichetta.Location = New System.Drawing.Point(X, Y)
        Etichetta.Size = New System.Drawing.Size(Larghezza, Altezza)
        Etichetta.Text = Testo
        Etichetta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    End Sub

    ''' <summary>Caption at the top of its frame, over the field and in the style of Label1 (the date's caption).</summary>
    Private Sub ImpostaTitolo(ByVal Etichetta As System.Windows.Forms.Label, ByVal Testo As String, ByVal Larghezza As Integer)
        Etichetta.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Etichetta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Etichetta.ForeColor = System.Drawing.Color.Gray
        Etichetta.Location = New System.Drawing.Point(3, 10)
        Etichetta.Size = New System.Drawing.Size(Larghezza, 16)
        Etichetta.Text = Testo
        Etichetta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    End Sub

    Private Sub ImpostaCasella(ByVal Casella As System.Windows.Forms.TextBox, ByVal Nome As String, ByVal X As Integer, ByVal Y As Integer, ByVal Larghezza As Integer, ByVal Carattere As System.Drawing.Font)
        Casella.Font = Carattere
        Casella.Location = New System.Drawing.Point(X, Y)
        Casella.Name = Nome
        Casella.Size = New System.Drawing.Size(Larghezza, 21)
    End Sub

End Class
