Partial Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_EsportazioneXML))
        Me.InLiquidazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InLiquidazione.Location = New System.Drawing.Point(346, 52)
        Me.InLiquidazione.Name = "InLiquidazione"
        Me.InLiquidazione.Size = New System.Drawing.Size(109, 19)
        Me.InLiquidazione.TabIndex = 159
        Me.InLiquidazione.TabStop = False
        Me.InLiquidazione.Text = "In Liquidazione"
        Me.InLiquidazione.UseVisualStyleBackColor = True
        '
        'SocioUnico
        '
        Me.SocioUnico.AutoSize = True
        Me.SocioUnico.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SocioUnico.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SocioUnico.Location = New System.Drawing.Point(242, 52)
        Me.SocioUnico.Name = "SocioUnico"
        Me.SocioUnico.Size = New System.Drawing.Size(92, 19)
        Me.SocioUnico.TabIndex = 158
        Me.SocioUnico.TabStop = False
        Me.SocioUnico.Text = "Socio Unico"
        Me.SocioUnico.UseVisualStyleBackColor = True
        '
        'CapitaleSociale
        '
        Me.CapitaleSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapitaleSociale.Location = New System.Drawing.Point(115, 50)
        Me.CapitaleSociale.MaxLength = 15
        Me.CapitaleSociale.Name = "CapitaleSociale"
        Me.CapitaleSociale.Size = New System.Drawing.Size(98, 21)
        Me.CapitaleSociale.TabIndex = 2
        Me.CapitaleSociale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumeroREA
        '
        Me.NumeroREA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroREA.Location = New System.Drawing.Point(171, 28)
        Me.NumeroREA.MaxLength = 20
        Me.NumeroREA.Name = "NumeroREA"
        Me.NumeroREA.Size = New System.Drawing.Size(306, 21)
        Me.NumeroREA.TabIndex = 1
        '
        'Ufficio
        '
        Me.Ufficio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ufficio.Location = New System.Drawing.Point(115, 28)
        Me.Ufficio.MaxLength = 2
        Me.Ufficio.Name = "Ufficio"
        Me.Ufficio.Size = New System.Drawing.Size(55, 21)
        Me.Ufficio.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(19, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 15)
        Me.Label21.TabIndex = 153
        Me.Label21.Text = "Ufficio / N° REA:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(13, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 15)
        Me.Label26.TabIndex = 155
        Me.Label26.Text = "Capitale Sociale:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label52)
        Me.GroupBox5.Controls.Add(Me.RiferimentoAmministrazione)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.RegimeFiscaleCedente)
        Me.GroupBox5.Controls.Add(Me.IDPaeseCedente)
        Me.GroupBox5.Controls.Add(Me.CognomeCedente)
        Me.GroupBox5.Controls.Add(Me.PersonaFisica)
        Me.GroupBox5.Controls.Add(Me.NomeCedente)
        Me.GroupBox5.Controls.Add(Me.PersonaGiuridica)
        Me.GroupBox5.Controls.Add(Me.IDCodiceCedente)
        Me.GroupBox5.Controls.Add(Me.DenominazioneCedente)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(0, -5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(482, 192)
        Me.GroupBox5.TabIndex = 159
        Me.GroupBox5.TabStop = False
        '
        'Label52
        '
        Me.Label52.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label52.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Gray
        Me.Label52.Location = New System.Drawing.Point(3, 10)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(475, 16)
        Me.Label52.TabIndex = 332
        Me.Label52.Text = "Dati Anagrafici"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RiferimentoAmministrazione
        '
        Me.RiferimentoAmministrazione.BackColor = System.Drawing.SystemColors.Window
        Me.RiferimentoAmministrazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RiferimentoAmministrazione.Location = New System.Drawing.Point(117, 164)
        Me.RiferimentoAmministrazione.MaxLength = 20
        Me.RiferimentoAmministrazione.Name = "RiferimentoAmministrazione"
        Me.RiferimentoAmministrazione.Size = New System.Drawing.Size(360, 21)
        Me.RiferimentoAmministrazione.TabIndex = 167
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(26, 167)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 15)
        Me.Label15.TabIndex = 166
        Me.Label15.Text = "Rif. Amministr.:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.White
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(80, 31)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(34, 15)
        Me.Label44.TabIndex = 165
        Me.Label44.Text = "Tipo:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(247, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(10, 15)
        Me.Label17.TabIndex = 160
        Me.Label17.Text = "/"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(17, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 15)
        Me.Label16.TabIndex = 159
        Me.Label16.Text = "Regime Fiscale:"
        '
        'RegimeFiscaleCedente
        '
        Me.RegimeFiscaleCedente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RegimeFiscaleCedente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RegimeFiscaleCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegimeFiscaleCedente.FormattingEnabled = True
        Me.RegimeFiscaleCedente.IntegralHeight = False
        Me.RegimeFiscaleCedente.Items.AddRange(New Object() {"RF01 - Ordinario", "RF02 - Contribuenti minimi (art.1, c.96-117, L. 244/07)", "RF04 - Agricoltura e attività connesse e pesca (artt.34 e 34-bis, DPR 633/72)", "RF05 - Vendita sali e tabacchi (art.74, c.1, DPR. 633/72)", "RF06 - Commercio fiammiferi (art.74, c.1, DPR 633/72)", "RF07 - Editoria (art.74, c.1, DPR 633/72)", "RF08 - Gestione servizi telefonia pubblica (art.74, c.1, DPR 633/72)", "RF09 - Rivendita documenti di trasporto pubblico e di sosta (art.74, c.1, DPR 633/72)", "RF10 - Intrattenimenti, giochi e altre attività di cui alla tariffa allegata al DPR 640/7" & _
                    "2 (art.74, c.6, DPR 633/72)", "RF11 - Agenzie viaggi e turismo (art.74-ter, DPR 633/72)", "RF12 - Agriturismo (art.5, c.2, L. 413/91)", "RF13 - Vendite a domicilio (art.25-bis, c.6, DPR 600/73)", "RF14 - Rivendita beni usati, oggetti d’arte, d’antiquariato o da collezione (art.36, DL 41/95)", "RF15 - Agenzie di vendite all’asta di oggetti d’arte, antiquariato o da collezione (art.40-bis, DL 41/95)", "RF16 - IVA per cassa P.A. (art.6, c.5, DPR 633/72)", "RF17 - IVA per cassa soggetti con vol. d’affari inferio" & _
                    "re ad euro 200.000 (art.7, DL 185/2008)", "RF18 - Altro", "RF19 - Regime forfettario (art.1, c.54-89, L. 190/2014)"})
        Me.RegimeFiscaleCedente.Location = New System.Drawing.Point(117, 51)
        Me.RegimeFiscaleCedente.Name = "RegimeFiscaleCedente"
        Me.RegimeFiscaleCedente.Size = New System.Drawing.Size(360, 23)
        Me.RegimeFiscaleCedente.TabIndex = 158
        Me.RegimeFiscaleCedente.TabStop = False
        '
        'IDPaeseCedente
        '
        Me.IDPaeseCedente.BackColor = System.Drawing.SystemColors.Info
        Me.IDPaeseCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDPaeseCedente.Location = New System.Drawing.Point(117, 76)
        Me.IDPaeseCedente.MaxLength = 2
        Me.IDPaeseCedente.Name = "IDPaeseCedente"
        Me.IDPaeseCedente.ReadOnly = True
        Me.IDPaeseCedente.Size = New System.Drawing.Size(54, 21)
        Me.IDPaeseCedente.TabIndex = 0
        '
        'CognomeCedente
        '
        Me.CognomeCedente.BackColor = System.Drawing.Color.White
        Me.CognomeCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CognomeCedente.Location = New System.Drawing.Point(117, 142)
        Me.CognomeCedente.MaxLength = 60
        Me.CognomeCedente.Name = "CognomeCedente"
        Me.CognomeCedente.Size = New System.Drawing.Size(360, 21)
        Me.CognomeCedente.TabIndex = 157
        '
        'PersonaFisica
        '
        Me.PersonaFisica.AutoSize = True
        Me.PersonaFisica.BackColor = System.Drawing.Color.White
        Me.PersonaFisica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PersonaFisica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonaFisica.Location = New System.Drawing.Point(273, 29)
        Me.PersonaFisica.Name = "PersonaFisica"
        Me.PersonaFisica.Size = New System.Drawing.Size(104, 19)
        Me.PersonaFisica.TabIndex = 154
        Me.PersonaFisica.Text = "Persona fisica"
        Me.PersonaFisica.UseVisualStyleBackColor = False
        '
        'NomeCedente
        '
        Me.NomeCedente.BackColor = System.Drawing.Color.White
        Me.NomeCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeCedente.Location = New System.Drawing.Point(117, 120)
        Me.NomeCedente.MaxLength = 60
        Me.NomeCedente.Name = "NomeCedente"
        Me.NomeCedente.Size = New System.Drawing.Size(360, 21)
        Me.NomeCedente.TabIndex = 156
        '
        'PersonaGiuridica
        '
        Me.PersonaGiuridica.AutoSize = True
        Me.PersonaGiuridica.BackColor = System.Drawing.Color.White
        Me.PersonaGiuridica.Checked = True
        Me.PersonaGiuridica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PersonaGiuridica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonaGiuridica.Location = New System.Drawing.Point(117, 29)
        Me.PersonaGiuridica.Name = "PersonaGiuridica"
        Me.PersonaGiuridica.Size = New System.Drawing.Size(122, 19)
        Me.PersonaGiuridica.TabIndex = 147
        Me.PersonaGiuridica.TabStop = True
        Me.PersonaGiuridica.Text = "Persona giuridica"
        Me.PersonaGiuridica.UseVisualStyleBackColor = False
        '
        'IDCodiceCedente
        '
        Me.IDCodiceCedente.BackColor = System.Drawing.SystemColors.Info
        Me.IDCodiceCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDCodiceCedente.Location = New System.Drawing.Point(173, 76)
        Me.IDCodiceCedente.MaxLength = 28
        Me.IDCodiceCedente.Name = "IDCodiceCedente"
        Me.IDCodiceCedente.ReadOnly = True
        Me.IDCodiceCedente.Size = New System.Drawing.Size(304, 21)
        Me.IDCodiceCedente.TabIndex = 144
        '
        'DenominazioneCedente
        '
        Me.DenominazioneCedente.BackColor = System.Drawing.SystemColors.Info
        Me.DenominazioneCedente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DenominazioneCedente.Location = New System.Drawing.Point(117, 98)
        Me.DenominazioneCedente.MaxLength = 80
        Me.DenominazioneCedente.Name = "DenominazioneCedente"
        Me.DenominazioneCedente.Size = New System.Drawing.Size(360, 21)
        Me.DenominazioneCedente.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(5, 79)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 15)
        Me.Label14.TabIndex = 143
        Me.Label14.Text = "ID Paese / Codice:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(13, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 15)
        Me.Label10.TabIndex = 153
        Me.Label10.Text = "Ragione Sociale:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(70, 123)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 15)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "Nome:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(49, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 15)
        Me.Label12.TabIndex = 155
        Me.Label12.Text = "Cognome:"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label45)
        Me.GroupBox14.Controls.Add(Me.Art73)
        Me.GroupBox14.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(0, 182)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(482, 51)
        Me.GroupBox14.TabIndex = 263
        Me.GroupBox14.TabStop = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(97, 32)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(383, 14)
        Me.Label45.TabIndex = 160
        Me.Label45.Text = "(il cedente può emettere documenti con lo stesso numero nello stesso anno)"
        '
        'Art73
        '
        Me.Art73.AutoSize = True
        Me.Art73.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Art73.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Art73.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Art73.ForeColor = System.Drawing.Color.Gray
        Me.Art73.Location = New System.Drawing.Point(390, 12)
        Me.Art73.Name = "Art73"
        Me.Art73.Size = New System.Drawing.Size(87, 19)
        Me.Art73.TabIndex = 0
        Me.Art73.TabStop = False
        Me.Art73.Text = "Articolo 73"
        Me.Art73.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.CodiceCessionario)
        Me.GroupBox11.Controls.Add(Me.IndiceCessionario)
        Me.GroupBox11.Controls.Add(Me.Label58)
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.PersonaFisicaCessionario)
        Me.GroupBox11.Controls.Add(Me.PersonaGiuridicaCessionario)
        Me.GroupBox11.Controls.Add(Me.CodiceFiscaleCessionario)
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.IDPaeseCessionario)
        Me.GroupBox11.Controls.Add(Me.CognomeCessionario)
        Me.GroupBox11.Controls.Add(Me.NomeCessionario)
        Me.GroupBox11.Controls.Add(Me.IDCodiceCessionario)
        Me.GroupBox11.Controls.Add(Me.DenominazioneCessionario)
        Me.GroupBox11.Controls.Add(Me.Label36)
        Me.GroupBox11.Controls.Add(Me.Label37)
        Me.GroupBox11.Controls.Add(Me.Label38)
        Me.GroupBox11.Controls.Add(Me.Label39)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(0, -5)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(482, 165)
        Me.GroupBox11.TabIndex = 159
        Me.GroupBox11.TabStop = False
        '
        'CodiceCessionario
        '
        Me.CodiceCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCessionario.Location = New System.Drawing.Point(1, 33)
        Me.CodiceCessionario.MaxLength = 2
        Me.CodiceCessionario.Name = "CodiceCessionario"
        Me.CodiceCessionario.Size = New System.Drawing.Size(54, 21)
        Me.CodiceCessionario.TabIndex = 166
        Me.CodiceCessionario.Visible = False
        '
        'IndiceCessionario
        '
        Me.IndiceCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndiceCessionario.Location = New System.Drawing.Point(1, 8)
        Me.IndiceCessionario.MaxLength = 2
        Me.IndiceCessionario.Name = "IndiceCessionario"
        Me.IndiceCessionario.Size = New System.Drawing.Size(54, 21)
        Me.IndiceCessionario.TabIndex = 165
        Me.IndiceCessionario.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.White
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(82, 31)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(34, 15)
        Me.Label58.TabIndex = 164
        Me.Label58.Text = "Tipo:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(247, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(10, 15)
        Me.Label25.TabIndex = 163
        Me.Label25.Text = "/"
        '
        'PersonaFisicaCessionario
        '
        Me.PersonaFisicaCessionario.AutoSize = True
        Me.PersonaFisicaCessionario.BackColor = System.Drawing.Color.White
        Me.PersonaFisicaCessionario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PersonaFisicaCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonaFisicaCessionario.Location = New System.Drawing.Point(273, 29)
        Me.PersonaFisicaCessionario.Name = "PersonaFisicaCessionario"
        Me.PersonaFisicaCessionario.Size = New System.Drawing.Size(104, 19)
        Me.PersonaFisicaCessionario.TabIndex = 162
        Me.PersonaFisicaCessionario.Text = "Persona fisica"
        Me.PersonaFisicaCessionario.UseVisualStyleBackColor = False
        '
        'PersonaGiuridicaCessionario
        '
        Me.PersonaGiuridicaCessionario.AutoSize = True
        Me.PersonaGiuridicaCessionario.BackColor = System.Drawing.Color.White
        Me.PersonaGiuridicaCessionario.Checked = True
        Me.PersonaGiuridicaCessionario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PersonaGiuridicaCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonaGiuridicaCessionario.Location = New System.Drawing.Point(117, 29)
        Me.PersonaGiuridicaCessionario.Name = "PersonaGiuridicaCessionario"
        Me.PersonaGiuridicaCessionario.Size = New System.Drawing.Size(122, 19)
        Me.PersonaGiuridicaCessionario.TabIndex = 161
        Me.PersonaGiuridicaCessionario.TabStop = True
        Me.PersonaGiuridicaCessionario.Text = "Persona giuridica"
        Me.PersonaGiuridicaCessionario.UseVisualStyleBackColor = False
        '
        'CodiceFiscaleCessionario
        '
        Me.CodiceFiscaleCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.CodiceFiscaleCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscaleCessionario.Location = New System.Drawing.Point(117, 72)
        Me.CodiceFiscaleCessionario.MaxLength = 16
        Me.CodiceFiscaleCessionario.Name = "CodiceFiscaleCessionario"
        Me.CodiceFiscaleCessionario.Size = New System.Drawing.Size(360, 21)
        Me.CodiceFiscaleCessionario.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(24, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 15)
        Me.Label13.TabIndex = 159
        Me.Label13.Text = "Codice Fiscale:"
        '
        'IDPaeseCessionario
        '
        Me.IDPaeseCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.IDPaeseCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDPaeseCessionario.Location = New System.Drawing.Point(117, 50)
        Me.IDPaeseCessionario.MaxLength = 2
        Me.IDPaeseCessionario.Name = "IDPaeseCessionario"
        Me.IDPaeseCessionario.Size = New System.Drawing.Size(54, 21)
        Me.IDPaeseCessionario.TabIndex = 0
        '
        'CognomeCessionario
        '
        Me.CognomeCessionario.BackColor = System.Drawing.Color.White
        Me.CognomeCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CognomeCessionario.Location = New System.Drawing.Point(117, 138)
        Me.CognomeCessionario.MaxLength = 60
        Me.CognomeCessionario.Name = "CognomeCessionario"
        Me.CognomeCessionario.Size = New System.Drawing.Size(360, 21)
        Me.CognomeCessionario.TabIndex = 5
        '
        'NomeCessionario
        '
        Me.NomeCessionario.BackColor = System.Drawing.Color.White
        Me.NomeCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeCessionario.Location = New System.Drawing.Point(117, 116)
        Me.NomeCessionario.MaxLength = 60
        Me.NomeCessionario.Name = "NomeCessionario"
        Me.NomeCessionario.Size = New System.Drawing.Size(360, 21)
        Me.NomeCessionario.TabIndex = 4
        '
        'IDCodiceCessionario
        '
        Me.IDCodiceCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.IDCodiceCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDCodiceCessionario.Location = New System.Drawing.Point(173, 50)
        Me.IDCodiceCessionario.MaxLength = 28
        Me.IDCodiceCessionario.Name = "IDCodiceCessionario"
        Me.IDCodiceCessionario.Size = New System.Drawing.Size(304, 21)
        Me.IDCodiceCessionario.TabIndex = 1
        '
        'DenominazioneCessionario
        '
        Me.DenominazioneCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.DenominazioneCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DenominazioneCessionario.Location = New System.Drawing.Point(117, 94)
        Me.DenominazioneCessionario.MaxLength = 80
        Me.DenominazioneCessionario.Name = "DenominazioneCessionario"
        Me.DenominazioneCessionario.Size = New System.Drawing.Size(360, 21)
        Me.DenominazioneCessionario.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(21, 53)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(94, 15)
        Me.Label36.TabIndex = 143
        Me.Label36.Text = "ID Paese / P.Iva:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(15, 97)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 15)
        Me.Label37.TabIndex = 153
        Me.Label37.Text = "Ragione Sociale:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(72, 119)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(44, 15)
        Me.Label38.TabIndex = 154
        Me.Label38.Text = "Nome:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(51, 141)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 15)
        Me.Label39.TabIndex = 155
        Me.Label39.Text = "Cognome:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(3, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(475, 16)
        Me.Label8.TabIndex = 331
        Me.Label8.Text = "Dati Anagrafici"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.ProvinciaCessionario)
        Me.GroupBox12.Controls.Add(Me.Label9)
        Me.GroupBox12.Controls.Add(Me.ComuneCessionario)
        Me.GroupBox12.Controls.Add(Me.NazioneCessionario)
        Me.GroupBox12.Controls.Add(Me.CapCessionario)
        Me.GroupBox12.Controls.Add(Me.IndirizzoCessionario)
        Me.GroupBox12.Controls.Add(Me.Label40)
        Me.GroupBox12.Controls.Add(Me.Label41)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(0, 156)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(482, 77)
        Me.GroupBox12.TabIndex = 160
        Me.GroupBox12.TabStop = False
        '
        'ProvinciaCessionario
        '
        Me.ProvinciaCessionario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProvinciaCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.ProvinciaCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaCessionario.Location = New System.Drawing.Point(416, 50)
        Me.ProvinciaCessionario.MaxLength = 2
        Me.ProvinciaCessionario.Name = "ProvinciaCessionario"
        Me.ProvinciaCessionario.Size = New System.Drawing.Size(30, 21)
        Me.ProvinciaCessionario.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(3, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(475, 16)
        Me.Label9.TabIndex = 332
        Me.Label9.Text = "Sede"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComuneCessionario
        '
        Me.ComuneCessionario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComuneCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.ComuneCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneCessionario.Location = New System.Drawing.Point(158, 50)
        Me.ComuneCessionario.MaxLength = 60
        Me.ComuneCessionario.Name = "ComuneCessionario"
        Me.ComuneCessionario.Size = New System.Drawing.Size(257, 21)
        Me.ComuneCessionario.TabIndex = 8
        '
        'NazioneCessionario
        '
        Me.NazioneCessionario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NazioneCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.NazioneCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NazioneCessionario.Location = New System.Drawing.Point(447, 50)
        Me.NazioneCessionario.MaxLength = 2
        Me.NazioneCessionario.Name = "NazioneCessionario"
        Me.NazioneCessionario.Size = New System.Drawing.Size(30, 21)
        Me.NazioneCessionario.TabIndex = 10
        '
        'CapCessionario
        '
        Me.CapCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.CapCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapCessionario.Location = New System.Drawing.Point(115, 50)
        Me.CapCessionario.MaxLength = 5
        Me.CapCessionario.Name = "CapCessionario"
        Me.CapCessionario.Size = New System.Drawing.Size(42, 21)
        Me.CapCessionario.TabIndex = 7
        '
        'IndirizzoCessionario
        '
        Me.IndirizzoCessionario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IndirizzoCessionario.BackColor = System.Drawing.SystemColors.Info
        Me.IndirizzoCessionario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoCessionario.Location = New System.Drawing.Point(115, 28)
        Me.IndirizzoCessionario.MaxLength = 80
        Me.IndirizzoCessionario.Name = "IndirizzoCessionario"
        Me.IndirizzoCessionario.Size = New System.Drawing.Size(362, 21)
        Me.IndirizzoCessionario.TabIndex = 6
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.White
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(61, 31)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(54, 15)
        Me.Label40.TabIndex = 153
        Me.Label40.Text = "Indirizzo:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(4, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(111, 15)
        Me.Label41.TabIndex = 154
        Me.Label41.Text = "Cap / Comune / N.:"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label48)
        Me.GroupBox19.Controls.Add(Me.Label42)
        Me.GroupBox19.Controls.Add(Me.ComuneCessionarioStabileOrganizzazione)
        Me.GroupBox19.Controls.Add(Me.Label50)
        Me.GroupBox19.Controls.Add(Me.NazioneCessionarioStabileOrganizzazione)
        Me.GroupBox19.Controls.Add(Me.CapCessionarioStabileOrganizzazione)
        Me.GroupBox19.Controls.Add(Me.IndirizzoCessionarioStabileOrganizzazione)
        Me.GroupBox19.Controls.Add(Me.Label51)
        Me.GroupBox19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(484, -5)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(482, 238)
        Me.GroupBox19.TabIndex = 162
        Me.GroupBox19.TabStop = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(4, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(111, 15)
        Me.Label48.TabIndex = 334
        Me.Label48.Text = "Cap / Comune / N.:"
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
        Me.Label42.Size = New System.Drawing.Size(475, 16)
        Me.Label42.TabIndex = 333
        Me.Label42.Text = "Stabile Organizzazione"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComuneCessionarioStabileOrganizzazione
        '
        Me.ComuneCessionarioStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(171, 50)
        Me.ComuneCessionarioStabileOrganizzazione.MaxLength = 60
        Me.ComuneCessionarioStabileOrganizzazione.Name = "ComuneCessionarioStabileOrganizzazione"
        Me.ComuneCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(269, 21)
        Me.ComuneCessionarioStabileOrganizzazione.TabIndex = 2
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Gray
        Me.Label50.Location = New System.Drawing.Point(4, 75)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(476, 52)
        Me.Label50.TabIndex = 159
        Me.Label50.Text = resources.GetString("Label50.Text")
        '
        'NazioneCessionarioStabileOrganizzazione
        '
        Me.NazioneCessionarioStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NazioneCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(441, 50)
        Me.NazioneCessionarioStabileOrganizzazione.MaxLength = 2
        Me.NazioneCessionarioStabileOrganizzazione.Name = "NazioneCessionarioStabileOrganizzazione"
        Me.NazioneCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(36, 21)
        Me.NazioneCessionarioStabileOrganizzazione.TabIndex = 3
        '
        'CapCessionarioStabileOrganizzazione
        '
        Me.CapCessionarioStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(115, 50)
        Me.CapCessionarioStabileOrganizzazione.MaxLength = 5
        Me.CapCessionarioStabileOrganizzazione.Name = "CapCessionarioStabileOrganizzazione"
        Me.CapCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(55, 21)
        Me.CapCessionarioStabileOrganizzazione.TabIndex = 1
        '
        'IndirizzoCessionarioStabileOrganizzazione
        '
        Me.IndirizzoCessionarioStabileOrganizzazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoCessionarioStabileOrganizzazione.Location = New System.Drawing.Point(115, 28)
        Me.IndirizzoCessionarioStabileOrganizzazione.MaxLength = 80
        Me.IndirizzoCessionarioStabileOrganizzazione.Name = "IndirizzoCessionarioStabileOrganizzazione"
        Me.IndirizzoCessionarioStabileOrganizzazione.Size = New System.Drawing.Size(362, 21)
        Me.IndirizzoCessionarioStabileOrganizzazione.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.White
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(61, 31)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(54, 15)
        Me.Label51.TabIndex = 153
        Me.Label51.Text = "Indirizzo:"
        '
        'GroupBoxCodiceRitenutaEnasarco
        '
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.Label63)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.CodiceCausalePagamentoEnasarco)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.Label5)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.InfoCausalePagamento)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.CodiceCausalePagamentoRitenuta)
        Me.GroupBoxCodiceRitenutaEnasarco.Controls.Add(Me.Label46)
        Me.GroupBoxCodiceRitenutaEnasarco.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCodiceRitenutaEnasarco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxCodiceRitenutaEnasarco.Location = New System.Drawing.Point(389, 156)
        Me.GroupBoxCodiceRitenutaEnasarco.Name = "GroupBoxCodiceRitenutaEnasarco"
        Me.GroupBoxCodiceRitenutaEnasarco.Size = New System.Drawing.Size(335, 85)
        Me.GroupBoxCodiceRitenutaEnasarco.TabIndex = 149
        Me.GroupBoxCodiceRitenutaEnasarco.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(54, 33)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(123, 15)
        Me.Label63.TabIndex = 338
        Me.Label63.Text = "Codice per Enasarco"
        '
        'CodiceCausalePagamentoEnasarco
        '
        Me.CodiceCausalePagamentoEnasarco.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceCausalePagamentoEnasarco.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCausalePagamentoEnasarco.FormattingEnabled = True
        Me.CodiceCausalePagamentoEnasarco.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "L1", "M", "M1", "M2", "N", "O", "O1", "P", "Q", "R", "S", "T", "U", "V", "V1", "V2", "W", "X", "Y", "ZO"})
        Me.CodiceCausalePagamentoEnasarco.Location = New System.Drawing.Point(4, 29)
        Me.CodiceCausalePagamentoEnasarco.MaxLength = 2
        Me.CodiceCausalePagamentoEnasarco.Name = "CodiceCausalePagamentoEnasarco"
        Me.CodiceCausalePagamentoEnasarco.Size = New System.Drawing.Size(45, 23)
        Me.CodiceCausalePagamentoEnasarco.TabIndex = 337
        Me.CodiceCausalePagamentoEnasarco.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(54, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(166, 15)
        Me.Label5.TabIndex = 336
        Me.Label5.Text = "Codice per ritenuta d'acconto"
        '
        'InfoCausalePagamento
        '
        Me.InfoCausalePagamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoCausalePagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.InfoCausalePagamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InfoCausalePagamento.Image = CType(resources.GetObject("InfoCausalePagamento.Image"), System.Drawing.Image)
        Me.InfoCausalePagamento.Location = New System.Drawing.Point(313, 9)
        Me.InfoCausalePagamento.Name = "InfoCausalePagamento"
        Me.InfoCausalePagamento.Size = New System.Drawing.Size(16, 16)
        Me.InfoCausalePagamento.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoCausalePagamento.TabIndex = 333
        Me.InfoCausalePagamento.TabStop = False
        '
        'CodiceCausalePagamentoRitenuta
        '
        Me.CodiceCausalePagamentoRitenuta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceCausalePagamentoRitenuta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCausalePagamentoRitenuta.FormattingEnabled = True
        Me.CodiceCausalePagamentoRitenuta.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "L1", "M", "M1", "M2", "N", "O", "O1", "P", "Q", "R", "S", "T", "U", "V", "V1", "V2", "W", "X", "Y", "ZO"})
        Me.CodiceCausalePagamentoRitenuta.Location = New System.Drawing.Point(4, 57)
        Me.CodiceCausalePagamentoRitenuta.MaxLength = 2
        Me.CodiceCausalePagamentoRitenuta.Name = "CodiceCausalePagamentoRitenuta"
        Me.CodiceCausalePagamentoRitenuta.Size = New System.Drawing.Size(45, 23)
        Me.CodiceCausalePagamentoRitenuta.TabIndex = 332
        Me.CodiceCausalePagamentoRitenuta.TabStop = False
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Gray
        Me.Label46.Location = New System.Drawing.Point(3, 10)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(329, 16)
        Me.Label46.TabIndex = 159
        Me.Label46.Text = "Codice causale del pagamento (modello CU)"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.ApriAssociazioni)
        Me.GroupBox13.Controls.Add(Me.TabControl3)
        Me.GroupBox13.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(560, 499)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(700, 184)
        Me.GroupBox13.TabIndex = 150
        Me.GroupBox13.TabStop = False
        '
        'ApriAssociazioni
        '
        Me.ApriAssociazioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApriAssociazioni.Enabled = False
        Me.ApriAssociazioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApriAssociazioni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ApriAssociazioni.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ApriAssociazioni.Location = New System.Drawing.Point(3, 152)
        Me.ApriAssociazioni.Name = "ApriAssociazioni"
        Me.ApriAssociazioni.Size = New System.Drawing.Size(694, 28)
        Me.ApriAssociazioni.TabIndex = 161
        Me.ApriAssociazioni.TabStop = False
    End Sub

End Class
