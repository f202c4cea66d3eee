Partial Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label47
        '
        Label47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Label47.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label47.ForeColor = System.Drawing.Color.Gray
        Label47.Location = New System.Drawing.Point(3, 10)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(187, 17)
        Label47.TabIndex = 267
        Label47.Text = "Ordinati"
        Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(18, 54)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(65, 15)
        Label13.TabIndex = 18
        Label13.Text = "a fornitore:"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Location = New System.Drawing.Point(20, 32)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(63, 15)
        Label12.TabIndex = 17
        Label12.Text = "da cliente:"
        '
        'OrdinatiPerCliente
        '
        OrdinatiPerCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        OrdinatiPerCliente.BackColor = System.Drawing.Color.WhiteSmoke
        OrdinatiPerCliente.Enabled = False
        OrdinatiPerCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        OrdinatiPerCliente.Location = New System.Drawing.Point(83, 29)
        OrdinatiPerCliente.Name = "OrdinatiPerCliente"
        OrdinatiPerCliente.Size = New System.Drawing.Size(105, 21)
        OrdinatiPerCliente.TabIndex = 13
        OrdinatiPerCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OrdinatiAFornitore
        '
        OrdinatiAFornitore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        OrdinatiAFornitore.BackColor = System.Drawing.Color.WhiteSmoke
        OrdinatiAFornitore.Enabled = False
        OrdinatiAFornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        OrdinatiAFornitore.Location = New System.Drawing.Point(83, 51)
        OrdinatiAFornitore.Name = "OrdinatiAFornitore"
        OrdinatiAFornitore.Size = New System.Drawing.Size(105, 21)
        OrdinatiAFornitore.TabIndex = 14
        OrdinatiAFornitore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Label45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(128, Byte), Integer))
        Label45.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.ForeColor = System.Drawing.Color.White
        Label45.Location = New System.Drawing.Point(3, 10)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(200, 17)
        Label45.TabIndex = 266
        Label45.Text = "Magazzino in uso:"
        Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCampo4
        '
        LabelCampo4.Cursor = System.Windows.Forms.Cursors.Hand
        LabelCampo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo4.ForeColor = System.Drawing.SystemColors.ControlText
        LabelCampo4.Location = New System.Drawing.Point(6, 104)
        LabelCampo4.Name = "LabelCampo4"
        LabelCampo4.Size = New System.Drawing.Size(99, 15)
        LabelCampo4.TabIndex = 42
        LabelCampo4.Text = "Campo 4:"
        LabelCampo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Campo4
        '
        Campo4.BackColor = System.Drawing.Color.White
        Campo4.FormattingEnabled = True
        Campo4.IntegralHeight = False
        Campo4.Location = New System.Drawing.Point(106, 101)
        Campo4.Name = "Campo4"
        Campo4.Size = New System.Drawing.Size(173, 23)
        Campo4.TabIndex = 29
        '
        'LabelCampo3
        '
        LabelCampo3.Cursor = System.Windows.Forms.Cursors.Hand
        LabelCampo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo3.ForeColor = System.Drawing.SystemColors.ControlText
        LabelCampo3.Location = New System.Drawing.Point(6, 80)
        LabelCampo3.Name = "LabelCampo3"
        LabelCampo3.Size = New System.Drawing.Size(99, 15)
        LabelCampo3.TabIndex = 40
        LabelCampo3.Text = "Campo 3:"
        LabelCampo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCampo2
        '
        LabelCampo2.Cursor = System.Windows.Forms.Cursors.Hand
        LabelCampo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo2.ForeColor = System.Drawing.SystemColors.ControlText
        LabelCampo2.Location = New System.Drawing.Point(6, 56)
        LabelCampo2.Name = "LabelCampo2"
        LabelCampo2.Size = New System.Drawing.Size(99, 15)
        LabelCampo2.TabIndex = 39
        LabelCampo2.Text = "Campo 2:"
        LabelCampo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCampo1
        '
        LabelCampo1.Cursor = System.Windows.Forms.Cursors.Hand
        LabelCampo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo1.ForeColor = System.Drawing.SystemColors.ControlText
        LabelCampo1.Location = New System.Drawing.Point(6, 33)
        LabelCampo1.Name = "LabelCampo1"
        LabelCampo1.Size = New System.Drawing.Size(99, 15)
        LabelCampo1.TabIndex = 38
        LabelCampo1.Text = "Campo 1:"
        LabelCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Campo3
        '
        Campo3.BackColor = System.Drawing.Color.White
        Campo3.FormattingEnabled = True
        Campo3.IntegralHeight = False
        Campo3.Location = New System.Drawing.Point(106, 77)
        Campo3.Name = "Campo3"
        Campo3.Size = New System.Drawing.Size(173, 23)
        Campo3.TabIndex = 28
        '
        'Campo2
        '
        Campo2.BackColor = System.Drawing.Color.White
        Campo2.FormattingEnabled = True
        Campo2.IntegralHeight = False
        Campo2.Location = New System.Drawing.Point(106, 53)
        Campo2.Name = "Campo2"
        Campo2.Size = New System.Drawing.Size(173, 23)
        Campo2.TabIndex = 27
        '
        'Campo1
        '
        Campo1.BackColor = System.Drawing.Color.White
        Campo1.FormattingEnabled = True
        Campo1.IntegralHeight = False
        Campo1.Location = New System.Drawing.Point(106, 29)
        Campo1.Name = "Campo1"
        Campo1.Size = New System.Drawing.Size(173, 23)
        Campo1.TabIndex = 26
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(LabelListinoVendita5ScontoTEXT)
        GroupBox2.Controls.Add(ScontoVendita5TEXT)
        GroupBox2.Controls.Add(LabelListinoVendita4ScontoTEXT)
        GroupBox2.Controls.Add(ScontoVendita4TEXT)
        GroupBox2.Controls.Add(LabelListinoVendita3ScontoTEXT)
        GroupBox2.Controls.Add(ScontoVendita3TEXT)
        GroupBox2.Controls.Add(LabelListinoVendita2ScontoTEXT)
        GroupBox2.Controls.Add(ScontoVendita2TEXT)
        GroupBox2.Controls.Add(LabelListinoVendita1ScontoTEXT)
        GroupBox2.Controls.Add(ScontoVendita1TEXT)
        GroupBox2.Controls.Add(LabelListinoAcquistoScontoTEXT)
        GroupBox2.Controls.Add(ScontoAcquistoTEXT)
        GroupBox2.Controls.Add(LabelListinoVendita5Ivato)
        GroupBox2.Controls.Add(LabelListinoVendita4Ivato)
        GroupBox2.Controls.Add(LabelListinoVendita3Ivato)
        GroupBox2.Controls.Add(LabelListinoVendita2Ivato)
        GroupBox2.Controls.Add(LabelListinoVendita1Ivato)
        GroupBox2.Controls.Add(LabelListinoAcquistoIvato)
        GroupBox2.Controls.Add(LabelListinoVendita5Imponibile)
        GroupBox2.Controls.Add(LabelListinoVendita4Imponibile)
        GroupBox2.Controls.Add(LabelListinoVendita3Imponibile)
        GroupBox2.Controls.Add(LabelListinoVendita2Imponibile)
        GroupBox2.Controls.Add(LabelListinoVendita1Imponibile)
        GroupBox2.Controls.Add(LabelListinoAcquistoImponibile)
        GroupBox2.Controls.Add(ReimpostaATuttiGliArticoli)
        GroupBox2.Controls.Add(Label29)
        GroupBox2.Controls.Add(Label27)
        GroupBox2.Controls.Add(Label23)
        GroupBox2.Controls.Add(Label21)
        GroupBox2.Controls.Add(Label14)
        GroupBox2.Controls.Add(Label8)
        GroupBox2.Controls.Add(PrezzoVendita5)
        GroupBox2.Controls.Add(PrezzoVendita5IvaInclusa)
        GroupBox2.Controls.Add(PrezzoVendita4IvaInclusa)
        GroupBox2.Controls.Add(PrezzoVendita3IvaInclusa)
        GroupBox2.Controls.Add(Label22)
        GroupBox2.Controls.Add(PrezzoVendita2IvaInclusa)
        GroupBox2.Controls.Add(ApplicaRicaricoVendita5)
        GroupBox2.Controls.Add(RicaricoVendita5)
        GroupBox2.Controls.Add(PrezzoVendita1IvaInclusa)
        GroupBox2.Controls.Add(Label24)
        GroupBox2.Controls.Add(PrezzoAcquistoIvaInclusa)
        GroupBox2.Controls.Add(Label20)
        GroupBox2.Controls.Add(ApplicaRicaricoVendita4)
        GroupBox2.Controls.Add(RicaricoVendita4)
        GroupBox2.Controls.Add(Label19)
        GroupBox2.Controls.Add(ApplicaRicaricoVendita3)
        GroupBox2.Controls.Add(RicaricoVendita3)
        GroupBox2.Controls.Add(Label17)
        GroupBox2.Controls.Add(ApplicaRicaricoVendita2)
        GroupBox2.Controls.Add(RicaricoVendita2)
        GroupBox2.Controls.Add(Label16)
        GroupBox2.Controls.Add(ApplicaRicaricoVendita1)
        GroupBox2.Controls.Add(RicaricoVendita1)
        GroupBox2.Controls.Add(Label15)
        GroupBox2.Controls.Add(ApplicaRicaricoAcquisto)
        GroupBox2.Controls.Add(ApplicaScontoAcquisto)
        GroupBox2.Controls.Add(ScontoRicaricoAcquisto)
        GroupBox2.Controls.Add(Label7)
        GroupBox2.Controls.Add(PrezzoVendita4)
        GroupBox2.Controls.Add(Label6)
        GroupBox2.Controls.Add(PrezzoVendita3)
        GroupBox2.Controls.Add(Label5)
        GroupBox2.Controls.Add(PrezzoVendita2)
        GroupBox2.Controls.Add(Label3)
        GroupBox2.Controls.Add(PrezzoVendita1)
        GroupBox2.Controls.Add(Label4)
        GroupBox2.Controls.Add(PrezzoAcquisto)
        GroupBox2.Controls.Add(Panel1)
        GroupBox2.Controls.Add(Panel3)
        GroupBox2.Controls.Add(Panel4)
        GroupBox2.Controls.Add(Panel5)
        GroupBox2.Controls.Add(Panel6)
        GroupBox2.Controls.Add(Panel7)
        GroupBox2.Controls.Add(Label57)
        GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox2.Location = New System.Drawing.Point(4, 267)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(560, 174)
        GroupBox2.TabIndex = 2
        GroupBox2.TabStop = False
        '
        'LabelListinoVendita5ScontoTEXT
        '
        LabelListinoVendita5ScontoTEXT.BackColor = System.Drawing.Color.White
        LabelListinoVendita5ScontoTEXT.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita5ScontoTEXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita5ScontoTEXT.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita5ScontoTEXT.Location = New System.Drawing.Point(334, 146)
        LabelListinoVendita5ScontoTEXT.Name = "LabelListinoVendita5ScontoTEXT"
        LabelListinoVendita5ScontoTEXT.Size = New System.Drawing.Size(76, 18)
        LabelListinoVendita5ScontoTEXT.TabIndex = 573
        LabelListinoVendita5ScontoTEXT.Text = "Sconti"
        LabelListinoVendita5ScontoTEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScontoVendita5TEXT
        '
        ScontoVendita5TEXT.BackColor = System.Drawing.Color.White
        ScontoVendita5TEXT.Location = New System.Drawing.Point(333, 145)
        ScontoVendita5TEXT.Name = "ScontoVendita5TEXT"
        ScontoVendita5TEXT.Size = New System.Drawing.Size(78, 21)
        ScontoVendita5TEXT.TabIndex = 572
        '
        'LabelListinoVendita4ScontoTEXT
        '
        LabelListinoVendita4ScontoTEXT.BackColor = System.Drawing.Color.White
        LabelListinoVendita4ScontoTEXT.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita4ScontoTEXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita4ScontoTEXT.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita4ScontoTEXT.Location = New System.Drawing.Point(334, 123)
        LabelListinoVendita4ScontoTEXT.Name = "LabelListinoVendita4ScontoTEXT"
        LabelListinoVendita4ScontoTEXT.Size = New System.Drawing.Size(76, 18)
        LabelListinoVendita4ScontoTEXT.TabIndex = 571
        LabelListinoVendita4ScontoTEXT.Text = "Sconti"
        LabelListinoVendita4ScontoTEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScontoVendita4TEXT
        '
        ScontoVendita4TEXT.BackColor = System.Drawing.Color.White
        ScontoVendita4TEXT.Location = New System.Drawing.Point(333, 122)
        ScontoVendita4TEXT.Name = "ScontoVendita4TEXT"
        ScontoVendita4TEXT.Size = New System.Drawing.Size(78, 21)
        ScontoVendita4TEXT.TabIndex = 570
        '
        'LabelListinoVendita3ScontoTEXT
        '
        LabelListinoVendita3ScontoTEXT.BackColor = System.Drawing.Color.White
        LabelListinoVendita3ScontoTEXT.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita3ScontoTEXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita3ScontoTEXT.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita3ScontoTEXT.Location = New System.Drawing.Point(334, 100)
        LabelListinoVendita3ScontoTEXT.Name = "LabelListinoVendita3ScontoTEXT"
        LabelListinoVendita3ScontoTEXT.Size = New System.Drawing.Size(76, 18)
        LabelListinoVendita3ScontoTEXT.TabIndex = 569
        LabelListinoVendita3ScontoTEXT.Text = "Sconti"
        LabelListinoVendita3ScontoTEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScontoVendita3TEXT
        '
        ScontoVendita3TEXT.BackColor = System.Drawing.Color.White
        ScontoVendita3TEXT.Location = New System.Drawing.Point(333, 99)
        ScontoVendita3TEXT.Name = "ScontoVendita3TEXT"
        ScontoVendita3TEXT.Size = New System.Drawing.Size(78, 21)
        ScontoVendita3TEXT.TabIndex = 568
        '
        'LabelListinoVendita2ScontoTEXT
        '
        LabelListinoVendita2ScontoTEXT.BackColor = System.Drawing.Color.White
        LabelListinoVendita2ScontoTEXT.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita2ScontoTEXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita2ScontoTEXT.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita2ScontoTEXT.Location = New System.Drawing.Point(334, 77)
        LabelListinoVendita2ScontoTEXT.Name = "LabelListinoVendita2ScontoTEXT"
        LabelListinoVendita2ScontoTEXT.Size = New System.Drawing.Size(76, 18)
        LabelListinoVendita2ScontoTEXT.TabIndex = 567
        LabelListinoVendita2ScontoTEXT.Text = "Sconti"
        LabelListinoVendita2ScontoTEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScontoVendita2TEXT
        '
        ScontoVendita2TEXT.BackColor = System.Drawing.Color.White
        ScontoVendita2TEXT.Location = New System.Drawing.Point(333, 76)
        ScontoVendita2TEXT.Name = "ScontoVendita2TEXT"
        ScontoVendita2TEXT.Size = New System.Drawing.Size(78, 21)
        ScontoVendita2TEXT.TabIndex = 566
        '
        'LabelListinoVendita1ScontoTEXT
        '
        LabelListinoVendita1ScontoTEXT.BackColor = System.Drawing.Color.White
        LabelListinoVendita1ScontoTEXT.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita1ScontoTEXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita1ScontoTEXT.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita1ScontoTEXT.Location = New System.Drawing.Point(334, 54)
        LabelListinoVendita1ScontoTEXT.Name = "LabelListinoVendita1ScontoTEXT"
        LabelListinoVendita1ScontoTEXT.Size = New System.Drawing.Size(76, 18)
        LabelListinoVendita1ScontoTEXT.TabIndex = 565
        LabelListinoVendita1ScontoTEXT.Text = "Sconti"
        LabelListinoVendita1ScontoTEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScontoVendita1TEXT
        '
        ScontoVendita1TEXT.BackColor = System.Drawing.Color.White
        ScontoVendita1TEXT.Location = New System.Drawing.Point(333, 53)
        ScontoVendita1TEXT.Name = "ScontoVendita1TEXT"
        ScontoVendita1TEXT.Size = New System.Drawing.Size(78, 21)
        ScontoVendita1TEXT.TabIndex = 564
        '
        'LabelListinoAcquistoScontoTEXT
        '
        LabelListinoAcquistoScontoTEXT.BackColor = System.Drawing.Color.White
        LabelListinoAcquistoScontoTEXT.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoAcquistoScontoTEXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoAcquistoScontoTEXT.ForeColor = System.Drawing.Color.Silver
        LabelListinoAcquistoScontoTEXT.Location = New System.Drawing.Point(334, 31)
        LabelListinoAcquistoScontoTEXT.Name = "LabelListinoAcquistoScontoTEXT"
        LabelListinoAcquistoScontoTEXT.Size = New System.Drawing.Size(76, 18)
        LabelListinoAcquistoScontoTEXT.TabIndex = 563
        LabelListinoAcquistoScontoTEXT.Text = "Sconti"
        LabelListinoAcquistoScontoTEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScontoAcquistoTEXT
        '
        ScontoAcquistoTEXT.BackColor = System.Drawing.Color.White
        ScontoAcquistoTEXT.Location = New System.Drawing.Point(333, 30)
        ScontoAcquistoTEXT.Name = "ScontoAcquistoTEXT"
        ScontoAcquistoTEXT.Size = New System.Drawing.Size(78, 21)
        ScontoAcquistoTEXT.TabIndex = 562
        '
        'LabelListinoVendita5Ivato
        '
        LabelListinoVendita5Ivato.BackColor = System.Drawing.Color.White
        LabelListinoVendita5Ivato.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita5Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita5Ivato.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita5Ivato.Location = New System.Drawing.Point(201, 146)
        LabelListinoVendita5Ivato.Name = "LabelListinoVendita5Ivato"
        LabelListinoVendita5Ivato.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita5Ivato.TabIndex = 560
        LabelListinoVendita5Ivato.Text = "Ivato ..."
        LabelListinoVendita5Ivato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita4Ivato
        '
        LabelListinoVendita4Ivato.BackColor = System.Drawing.Color.White
        LabelListinoVendita4Ivato.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita4Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita4Ivato.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita4Ivato.Location = New System.Drawing.Point(201, 123)
        LabelListinoVendita4Ivato.Name = "LabelListinoVendita4Ivato"
        LabelListinoVendita4Ivato.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita4Ivato.TabIndex = 559
        LabelListinoVendita4Ivato.Text = "Ivato ..."
        LabelListinoVendita4Ivato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita3Ivato
        '
        LabelListinoVendita3Ivato.BackColor = System.Drawing.Color.White
        LabelListinoVendita3Ivato.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita3Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita3Ivato.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita3Ivato.Location = New System.Drawing.Point(201, 100)
        LabelListinoVendita3Ivato.Name = "LabelListinoVendita3Ivato"
        LabelListinoVendita3Ivato.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita3Ivato.TabIndex = 558
        LabelListinoVendita3Ivato.Text = "Ivato ..."
        LabelListinoVendita3Ivato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita2Ivato
        '
        LabelListinoVendita2Ivato.BackColor = System.Drawing.Color.White
        LabelListinoVendita2Ivato.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita2Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita2Ivato.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita2Ivato.Location = New System.Drawing.Point(201, 77)
        LabelListinoVendita2Ivato.Name = "LabelListinoVendita2Ivato"
        LabelListinoVendita2Ivato.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita2Ivato.TabIndex = 557
        LabelListinoVendita2Ivato.Text = "Ivato ..."
        LabelListinoVendita2Ivato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita1Ivato
        '
        LabelListinoVendita1Ivato.BackColor = System.Drawing.Color.White
        LabelListinoVendita1Ivato.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita1Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita1Ivato.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita1Ivato.Location = New System.Drawing.Point(201, 54)
        LabelListinoVendita1Ivato.Name = "LabelListinoVendita1Ivato"
        LabelListinoVendita1Ivato.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita1Ivato.TabIndex = 556
        LabelListinoVendita1Ivato.Text = "Ivato ..."
        LabelListinoVendita1Ivato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoAcquistoIvato
        '
        LabelListinoAcquistoIvato.BackColor = System.Drawing.Color.White
        LabelListinoAcquistoIvato.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoAcquistoIvato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoAcquistoIvato.ForeColor = System.Drawing.Color.Silver
        LabelListinoAcquistoIvato.Location = New System.Drawing.Point(201, 31)
        LabelListinoAcquistoIvato.Name = "LabelListinoAcquistoIvato"
        LabelListinoAcquistoIvato.Size = New System.Drawing.Size(88, 18)
        LabelListinoAcquistoIvato.TabIndex = 555
        LabelListinoAcquistoIvato.Text = "Ivato ..."
        LabelListinoAcquistoIvato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita5Imponibile
        '
        LabelListinoVendita5Imponibile.BackColor = System.Drawing.Color.White
        LabelListinoVendita5Imponibile.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita5Imponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita5Imponibile.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita5Imponibile.Location = New System.Drawing.Point(68, 146)
        LabelListinoVendita5Imponibile.Name = "LabelListinoVendita5Imponibile"
        LabelListinoVendita5Imponibile.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita5Imponibile.TabIndex = 554
        LabelListinoVendita5Imponibile.Text = "Imponibile ..."
        LabelListinoVendita5Imponibile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita4Imponibile
        '
        LabelListinoVendita4Imponibile.BackColor = System.Drawing.Color.White
        LabelListinoVendita4Imponibile.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita4Imponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita4Imponibile.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita4Imponibile.Location = New System.Drawing.Point(68, 123)
        LabelListinoVendita4Imponibile.Name = "LabelListinoVendita4Imponibile"
        LabelListinoVendita4Imponibile.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita4Imponibile.TabIndex = 553
        LabelListinoVendita4Imponibile.Text = "Imponibile ..."
        LabelListinoVendita4Imponibile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita3Imponibile
        '
        LabelListinoVendita3Imponibile.BackColor = System.Drawing.Color.White
        LabelListinoVendita3Imponibile.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita3Imponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita3Imponibile.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita3Imponibile.Location = New System.Drawing.Point(68, 100)
        LabelListinoVendita3Imponibile.Name = "LabelListinoVendita3Imponibile"
        LabelListinoVendita3Imponibile.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita3Imponibile.TabIndex = 552
        LabelListinoVendita3Imponibile.Text = "Imponibile ..."
        LabelListinoVendita3Imponibile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita2Imponibile
        '
        LabelListinoVendita2Imponibile.BackColor = System.Drawing.Color.White
        LabelListinoVendita2Imponibile.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita2Imponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita2Imponibile.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita2Imponibile.Location = New System.Drawing.Point(68, 77)
        LabelListinoVendita2Imponibile.Name = "LabelListinoVendita2Imponibile"
        LabelListinoVendita2Imponibile.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita2Imponibile.TabIndex = 551
        LabelListinoVendita2Imponibile.Text = "Imponibile ..."
        LabelListinoVendita2Imponibile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoVendita1Imponibile
        '
        LabelListinoVendita1Imponibile.BackColor = System.Drawing.Color.White
        LabelListinoVendita1Imponibile.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoVendita1Imponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoVendita1Imponibile.ForeColor = System.Drawing.Color.Silver
        LabelListinoVendita1Imponibile.Location = New System.Drawing.Point(68, 54)
        LabelListinoVendita1Imponibile.Name = "LabelListinoVendita1Imponibile"
        LabelListinoVendita1Imponibile.Size = New System.Drawing.Size(88, 18)
        LabelListinoVendita1Imponibile.TabIndex = 550
        LabelListinoVendita1Imponibile.Text = "Imponibile ..."
        LabelListinoVendita1Imponibile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelListinoAcquistoImponibile
        '
        LabelListinoAcquistoImponibile.BackColor = System.Drawing.Color.White
        LabelListinoAcquistoImponibile.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelListinoAcquistoImponibile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelListinoAcquistoImponibile.ForeColor = System.Drawing.Color.Silver
        LabelListinoAcquistoImponibile.Location = New System.Drawing.Point(68, 31)
        LabelListinoAcquistoImponibile.Name = "LabelListinoAcquistoImponibile"
        LabelListinoAcquistoImponibile.Size = New System.Drawing.Size(88, 18)
        LabelListinoAcquistoImponibile.TabIndex = 549
        LabelListinoAcquistoImponibile.Text = "Imponibile ..."
        LabelListinoAcquistoImponibile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReimpostaATuttiGliArticoli
        '
        ReimpostaATuttiGliArticoli.AutoSize = True
        ReimpostaATuttiGliArticoli.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        ReimpostaATuttiGliArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        ReimpostaATuttiGliArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ReimpostaATuttiGliArticoli.ForeColor = System.Drawing.Color.Maroon
        ReimpostaATuttiGliArticoli.Location = New System.Drawing.Point(60, 11)
        ReimpostaATuttiGliArticoli.Name = "ReimpostaATuttiGliArticoli"
        ReimpostaATuttiGliArticoli.Size = New System.Drawing.Size(495, 15)
        ReimpostaATuttiGliArticoli.TabIndex = 67
        ReimpostaATuttiGliArticoli.Text = "« Riscontrati disallineamenti di prezzo ... Clicca qui per riallineare i prezzi a" & _
            "gli articoli! »"
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.Location = New System.Drawing.Point(411, 145)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(15, 16)
        Label29.TabIndex = 63
        Label29.Text = "»"
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.Location = New System.Drawing.Point(411, 122)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(15, 16)
        Label27.TabIndex = 62
        Label27.Text = "»"
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(411, 99)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(15, 16)
        Label23.TabIndex = 61
        Label23.Text = "»"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.Location = New System.Drawing.Point(411, 76)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(15, 16)
        Label21.TabIndex = 60
        Label21.Text = "»"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(411, 53)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(15, 16)
        Label14.TabIndex = 59
        Label14.Text = "»"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(411, 30)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(15, 16)
        Label8.TabIndex = 58
        Label8.Text = "»"
        '
        'PrezzoVendita5
        '
        PrezzoVendita5.BackColor = System.Drawing.Color.White
        PrezzoVendita5.Location = New System.Drawing.Point(67, 145)
        PrezzoVendita5.Name = "PrezzoVendita5"
        PrezzoVendita5.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita5.TabIndex = 15
        PrezzoVendita5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrezzoVendita5IvaInclusa
        '
        PrezzoVendita5IvaInclusa.BackColor = System.Drawing.Color.White
        PrezzoVendita5IvaInclusa.Location = New System.Drawing.Point(200, 145)
        PrezzoVendita5IvaInclusa.Name = "PrezzoVendita5IvaInclusa"
        PrezzoVendita5IvaInclusa.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita5IvaInclusa.TabIndex = 23
        PrezzoVendita5IvaInclusa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrezzoVendita4IvaInclusa
        '
        PrezzoVendita4IvaInclusa.BackColor = System.Drawing.Color.White
        PrezzoVendita4IvaInclusa.Location = New System.Drawing.Point(200, 122)
        PrezzoVendita4IvaInclusa.Name = "PrezzoVendita4IvaInclusa"
        PrezzoVendita4IvaInclusa.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita4IvaInclusa.TabIndex = 22
        PrezzoVendita4IvaInclusa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrezzoVendita3IvaInclusa
        '
        PrezzoVendita3IvaInclusa.BackColor = System.Drawing.Color.White
        PrezzoVendita3IvaInclusa.Location = New System.Drawing.Point(200, 99)
        PrezzoVendita3IvaInclusa.Name = "PrezzoVendita3IvaInclusa"
        PrezzoVendita3IvaInclusa.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita3IvaInclusa.TabIndex = 21
        PrezzoVendita3IvaInclusa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.Location = New System.Drawing.Point(457, 148)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(16, 15)
        Label22.TabIndex = 40
        Label22.Text = "%"
        '
        'PrezzoVendita2IvaInclusa
        '
        PrezzoVendita2IvaInclusa.BackColor = System.Drawing.Color.White
        PrezzoVendita2IvaInclusa.Location = New System.Drawing.Point(200, 76)
        PrezzoVendita2IvaInclusa.Name = "PrezzoVendita2IvaInclusa"
        PrezzoVendita2IvaInclusa.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita2IvaInclusa.TabIndex = 20
        PrezzoVendita2IvaInclusa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ApplicaRicaricoVendita5
        '
        ApplicaRicaricoVendita5.Cursor = System.Windows.Forms.Cursors.Hand
        ApplicaRicaricoVendita5.Enabled = False
        ApplicaRicaricoVendita5.Location = New System.Drawing.Point(472, 145)
        ApplicaRicaricoVendita5.Name = "ApplicaRicaricoVendita5"
        ApplicaRicaricoVendita5.Size = New System.Drawing.Size(82, 22)
        ApplicaRicaricoVendita5.TabIndex = 39
        ApplicaRicaricoVendita5.TabStop = False
        ApplicaRicaricoVendita5.Text = "Ricarica"
        ApplicaRicaricoVendita5.UseVisualStyleBackColor = True
        '
        'RicaricoVendita5
        '
        RicaricoVendita5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        RicaricoVendita5.Location = New System.Drawing.Point(426, 145)
        RicaricoVendita5.Name = "RicaricoVendita5"
        RicaricoVendita5.Size = New System.Drawing.Size(31, 21)
        RicaricoVendita5.TabIndex = 38
        RicaricoVendita5.TabStop = False
        RicaricoVendita5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PrezzoVendita1IvaInclusa
        '
        PrezzoVendita1IvaInclusa.BackColor = System.Drawing.Color.White
        PrezzoVendita1IvaInclusa.Location = New System.Drawing.Point(200, 53)
        PrezzoVendita1IvaInclusa.Name = "PrezzoVendita1IvaInclusa"
        PrezzoVendita1IvaInclusa.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita1IvaInclusa.TabIndex = 19
        PrezzoVendita1IvaInclusa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.Location = New System.Drawing.Point(5, 148)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(60, 15)
        Label24.TabIndex = 36
        Label24.Text = "Vendita 5:"
        '
        'PrezzoAcquistoIvaInclusa
        '
        PrezzoAcquistoIvaInclusa.BackColor = System.Drawing.Color.White
        PrezzoAcquistoIvaInclusa.Location = New System.Drawing.Point(200, 30)
        PrezzoAcquistoIvaInclusa.Name = "PrezzoAcquistoIvaInclusa"
        PrezzoAcquistoIvaInclusa.Size = New System.Drawing.Size(90, 21)
        PrezzoAcquistoIvaInclusa.TabIndex = 18
        PrezzoAcquistoIvaInclusa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label20.Location = New System.Drawing.Point(457, 125)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(16, 15)
        Label20.TabIndex = 34
        Label20.Text = "%"
        '
        'ApplicaRicaricoVendita4
        '
        ApplicaRicaricoVendita4.Cursor = System.Windows.Forms.Cursors.Hand
        ApplicaRicaricoVendita4.Enabled = False
        ApplicaRicaricoVendita4.Location = New System.Drawing.Point(472, 122)
        ApplicaRicaricoVendita4.Name = "ApplicaRicaricoVendita4"
        ApplicaRicaricoVendita4.Size = New System.Drawing.Size(82, 22)
        ApplicaRicaricoVendita4.TabIndex = 33
        ApplicaRicaricoVendita4.TabStop = False
        ApplicaRicaricoVendita4.Text = "Ricarica"
        ApplicaRicaricoVendita4.UseVisualStyleBackColor = True
        '
        'RicaricoVendita4
        '
        RicaricoVendita4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        RicaricoVendita4.Location = New System.Drawing.Point(426, 122)
        RicaricoVendita4.Name = "RicaricoVendita4"
        RicaricoVendita4.Size = New System.Drawing.Size(31, 21)
        RicaricoVendita4.TabIndex = 31
        RicaricoVendita4.TabStop = False
        RicaricoVendita4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.Location = New System.Drawing.Point(457, 102)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(16, 15)
        Label19.TabIndex = 30
        Label19.Text = "%"
        '
        'ApplicaRicaricoVendita3
        '
        ApplicaRicaricoVendita3.Cursor = System.Windows.Forms.Cursors.Hand
        ApplicaRicaricoVendita3.Enabled = False
        ApplicaRicaricoVendita3.Location = New System.Drawing.Point(472, 99)
        ApplicaRicaricoVendita3.Name = "ApplicaRicaricoVendita3"
        ApplicaRicaricoVendita3.Size = New System.Drawing.Size(82, 22)
        ApplicaRicaricoVendita3.TabIndex = 29
        ApplicaRicaricoVendita3.TabStop = False
        ApplicaRicaricoVendita3.Text = "Ricarica"
        ApplicaRicaricoVendita3.UseVisualStyleBackColor = True
        '
        'RicaricoVendita3
        '
        RicaricoVendita3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        RicaricoVendita3.Location = New System.Drawing.Point(426, 99)
        RicaricoVendita3.Name = "RicaricoVendita3"
        RicaricoVendita3.Size = New System.Drawing.Size(31, 21)
        RicaricoVendita3.TabIndex = 27
        RicaricoVendita3.TabStop = False
        RicaricoVendita3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(457, 79)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(16, 15)
        Label17.TabIndex = 26
        Label17.Text = "%"
        '
        'ApplicaRicaricoVendita2
        '
        ApplicaRicaricoVendita2.Cursor = System.Windows.Forms.Cursors.Hand
        ApplicaRicaricoVendita2.Enabled = False
        ApplicaRicaricoVendita2.Location = New System.Drawing.Point(472, 76)
        ApplicaRicaricoVendita2.Name = "ApplicaRicaricoVendita2"
        ApplicaRicaricoVendita2.Size = New System.Drawing.Size(82, 22)
        ApplicaRicaricoVendita2.TabIndex = 25
        ApplicaRicaricoVendita2.TabStop = False
        ApplicaRicaricoVendita2.Text = "Ricarica"
        ApplicaRicaricoVendita2.UseVisualStyleBackColor = True
        '
        'RicaricoVendita2
        '
        RicaricoVendita2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        RicaricoVendita2.Location = New System.Drawing.Point(426, 76)
        RicaricoVendita2.Name = "RicaricoVendita2"
        RicaricoVendita2.Size = New System.Drawing.Size(31, 21)
        RicaricoVendita2.TabIndex = 23
        RicaricoVendita2.TabStop = False
        RicaricoVendita2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.Location = New System.Drawing.Point(457, 56)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(16, 15)
        Label16.TabIndex = 22
        Label16.Text = "%"
        '
        'ApplicaRicaricoVendita1
        '
        ApplicaRicaricoVendita1.Cursor = System.Windows.Forms.Cursors.Hand
        ApplicaRicaricoVendita1.Enabled = False
        ApplicaRicaricoVendita1.Location = New System.Drawing.Point(472, 53)
        ApplicaRicaricoVendita1.Name = "ApplicaRicaricoVendita1"
        ApplicaRicaricoVendita1.Size = New System.Drawing.Size(82, 22)
        ApplicaRicaricoVendita1.TabIndex = 21
        ApplicaRicaricoVendita1.TabStop = False
        ApplicaRicaricoVendita1.Text = "Ricarica"
        ApplicaRicaricoVendita1.UseVisualStyleBackColor = True
        '
        'RicaricoVendita1
        '
        RicaricoVendita1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        RicaricoVendita1.Location = New System.Drawing.Point(426, 53)
        RicaricoVendita1.Name = "RicaricoVendita1"
        RicaricoVendita1.Size = New System.Drawing.Size(31, 21)
        RicaricoVendita1.TabIndex = 19
        RicaricoVendita1.TabStop = False
        RicaricoVendita1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(457, 33)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(16, 15)
        Label15.TabIndex = 18
        Label15.Text = "%"
        '
        'ApplicaRicaricoAcquisto
        '
        ApplicaRicaricoAcquisto.Cursor = System.Windows.Forms.Cursors.Hand
        ApplicaRicaricoAcquisto.Enabled = False
        ApplicaRicaricoAcquisto.Location = New System.Drawing.Point(513, 30)
        ApplicaRicaricoAcquisto.Name = "ApplicaRicaricoAcquisto"
        ApplicaRicaricoAcquisto.Size = New System.Drawing.Size(41, 22)
        ApplicaRicaricoAcquisto.TabIndex = 17
        ApplicaRicaricoAcquisto.TabStop = False
        ApplicaRicaricoAcquisto.Text = "Ric."
        ApplicaRicaricoAcquisto.UseVisualStyleBackColor = True
        '
        'ApplicaScontoAcquisto
        '
        ApplicaScontoAcquisto.Cursor = System.Windows.Forms.Cursors.Hand
        ApplicaScontoAcquisto.Enabled = False
        ApplicaScontoAcquisto.Location = New System.Drawing.Point(472, 30)
        ApplicaScontoAcquisto.Name = "ApplicaScontoAcquisto"
        ApplicaScontoAcquisto.Size = New System.Drawing.Size(41, 22)
        ApplicaScontoAcquisto.TabIndex = 16
        ApplicaScontoAcquisto.TabStop = False
        ApplicaScontoAcquisto.Text = "Sc."
        ApplicaScontoAcquisto.UseVisualStyleBackColor = True
        '
        'ScontoRicaricoAcquisto
        '
        ScontoRicaricoAcquisto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        ScontoRicaricoAcquisto.Location = New System.Drawing.Point(426, 30)
        ScontoRicaricoAcquisto.Name = "ScontoRicaricoAcquisto"
        ScontoRicaricoAcquisto.Size = New System.Drawing.Size(31, 21)
        ScontoRicaricoAcquisto.TabIndex = 15
        ScontoRicaricoAcquisto.TabStop = False
        ScontoRicaricoAcquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(5, 125)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(60, 15)
        Label7.TabIndex = 9
        Label7.Text = "Vendita 4:"
        '
        'PrezzoVendita4
        '
        PrezzoVendita4.BackColor = System.Drawing.Color.White
        PrezzoVendita4.Location = New System.Drawing.Point(67, 122)
        PrezzoVendita4.Name = "PrezzoVendita4"
        PrezzoVendita4.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita4.TabIndex = 12
        PrezzoVendita4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New System.Drawing.Point(5, 102)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(60, 15)
        Label6.TabIndex = 7
        Label6.Text = "Vendita 3:"
        '
        'PrezzoVendita3
        '
        PrezzoVendita3.BackColor = System.Drawing.Color.White
        PrezzoVendita3.Location = New System.Drawing.Point(67, 99)
        PrezzoVendita3.Name = "PrezzoVendita3"
        PrezzoVendita3.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita3.TabIndex = 9
        PrezzoVendita3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.Location = New System.Drawing.Point(5, 79)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(60, 15)
        Label5.TabIndex = 5
        Label5.Text = "Vendita 2:"
        '
        'PrezzoVendita2
        '
        PrezzoVendita2.BackColor = System.Drawing.Color.White
        PrezzoVendita2.Location = New System.Drawing.Point(67, 76)
        PrezzoVendita2.Name = "PrezzoVendita2"
        PrezzoVendita2.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita2.TabIndex = 6
    End Sub

End Class
