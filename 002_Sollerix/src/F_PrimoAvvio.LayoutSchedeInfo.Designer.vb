Partial Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PrimoAvvio))
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        tbrColore.Size = New System.Drawing.Size(23, 22)
        tbrColore.Text = "Colore"
        ToolStripButton2.Name = "ToolStripButton2"
        ToolStripButton2.Size = New System.Drawing.Size(6, 25)
        tbrBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        tbrBold.Image = CType(resources.GetObject("tbrBold.Image"), System.Drawing.Image)
        tbrBold.ImageTransparentColor = System.Drawing.Color.Magenta
        tbrBold.Name = "tbrBold"
        tbrBold.Size = New System.Drawing.Size(23, 22)
        tbrBold.Text = "Grassetto"
        tbrItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        tbrItalic.Image = CType(resources.GetObject("tbrItalic.Image"), System.Drawing.Image)
        tbrItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        tbrItalic.Name = "tbrItalic"
        tbrItalic.Size = New System.Drawing.Size(23, 22)
        tbrItalic.Text = "Corsivo"
        tbrUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        tbrUnderline.Image = CType(resources.GetObject("tbrUnderline.Image"), System.Drawing.Image)
        tbrUnderline.ImageTransparentColor = System.Drawing.Color.Magenta
        tbrUnderline.Name = "tbrUnderline"
        tbrUnderline.Size = New System.Drawing.Size(23, 22)
        tbrUnderline.Text = "Sottolineato"
        tbrOpzioniSelezionate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbrOpzioniSelezionate.Name = "tbrOpzioniSelezionate"
        tbrOpzioniSelezionate.Size = New System.Drawing.Size(122, 22)
        tbrOpzioniSelezionate.Text = "tbrOpzioniSelezionate"
        tbrOpzioniSelezionate.Visible = False
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        ToolStripLabel1.Name = "ToolStripLabel1"
        ToolStripLabel1.Size = New System.Drawing.Size(34, 22)
        ToolStripLabel1.Text = "Font:"
        tbrFont.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        tbrFont.Image = CType(resources.GetObject("tbrFont.Image"), System.Drawing.Image)
        tbrFont.ImageTransparentColor = System.Drawing.Color.Magenta
        tbrFont.Name = "tbrFont"
        tbrFont.Size = New System.Drawing.Size(35, 22)
        tbrFont.Text = "Font"
        tbrFont.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        Lavagna.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Lavagna.BorderStyle = System.Windows.Forms.BorderStyle.None
        Lavagna.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lavagna.Location = New System.Drawing.Point(3, 27)
        Lavagna.Name = "Lavagna"
        Lavagna.Size = New System.Drawing.Size(1052, 292)
        Lavagna.TabIndex = 0
        Lavagna.Text = ""
        PictureBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        PictureBox10.Location = New System.Drawing.Point(976, 57)
        PictureBox10.Name = "PictureBox10"
        PictureBox10.Size = New System.Drawing.Size(79, 100)
        PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        PictureBox10.TabIndex = 283
        PictureBox10.TabStop = False
        Label2Start.AutoSize = True
        Label2Start.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2Start.Location = New System.Drawing.Point(24, 63)
        Label2Start.Name = "Label2Start"
        Label2Start.Size = New System.Drawing.Size(175, 16)
        Label2Start.TabIndex = 259
        Label2Start.Text = "Consulta le seguenti sezioni:"
        Label1Start.AutoSize = True
        Label1Start.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1Start.Location = New System.Drawing.Point(24, 43)
        Label1Start.Name = "Label1Start"
        Label1Start.Size = New System.Drawing.Size(303, 16)
        Label1Start.TabIndex = 258
        Label1Start.Text = "Vuoi imparare ad utilizzare al meglio Sollerix?"
        LabelBenvenuto.AutoSize = True
        LabelBenvenuto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelBenvenuto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(186, Byte), Integer))
        LabelBenvenuto.Location = New System.Drawing.Point(23, 19)
        LabelBenvenuto.Name = "LabelBenvenuto"
        LabelBenvenuto.Size = New System.Drawing.Size(93, 19)
        LabelBenvenuto.TabIndex = 0
        LabelBenvenuto.Text = "Benvenuto"
        TabPageInfoSoftware.Controls.Add(GroupBoxLogoAziendale)
        TabPageInfoSoftware.Location = New System.Drawing.Point(4, 24)
        TabPageInfoSoftware.Name = "TabPageInfoSoftware"
        TabPageInfoSoftware.Padding = New System.Windows.Forms.Padding(3)
        TabPageInfoSoftware.Size = New System.Drawing.Size(1119, 577)
        TabPageInfoSoftware.TabIndex = 0
        TabPageInfoSoftware.Text = "           Logo           "
        TabPageInfoSoftware.UseVisualStyleBackColor = True
        TabPageDocumenti.Controls.Add(GroupBoxInfoDocumenti)
        TabPageDocumenti.Location = New System.Drawing.Point(4, 24)
        TabPageDocumenti.Name = "TabPageDocumenti"
        TabPageDocumenti.Size = New System.Drawing.Size(1119, 577)
        TabPageDocumenti.TabIndex = 2
        TabPageDocumenti.Text = "       Documenti       "
        TabPageDocumenti.UseVisualStyleBackColor = True
        GroupBoxInfoDocumenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GroupBoxInfoDocumenti.BackColor = System.Drawing.Color.White
        GroupBoxInfoDocumenti.Controls.Add(LinkLabelCreaNuovoDocumento)
        GroupBoxInfoDocumenti.Controls.Add(Label14)
        GroupBoxInfoDocumenti.Controls.Add(GrigliaUltimiDocumenti)
        GroupBoxInfoDocumenti.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxInfoDocumenti.Location = New System.Drawing.Point(10, 10)
        GroupBoxInfoDocumenti.Name = "GroupBoxInfoDocumenti"
        GroupBoxInfoDocumenti.Size = New System.Drawing.Size(1094, 552)
        GroupBoxInfoDocumenti.TabIndex = 197
        GroupBoxInfoDocumenti.TabStop = False
        LinkLabelCreaNuovoDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LinkLabelCreaNuovoDocumento.AutoSize = True
        LinkLabelCreaNuovoDocumento.Cursor = System.Windows.Forms.Cursors.Hand
        LinkLabelCreaNuovoDocumento.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabelCreaNuovoDocumento.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        LinkLabelCreaNuovoDocumento.LinkColor = System.Drawing.Color.MediumBlue
        LinkLabelCreaNuovoDocumento.Location = New System.Drawing.Point(1000, -2)
        LinkLabelCreaNuovoDocumento.Name = "LinkLabelCreaNuovoDocumento"
        LinkLabelCreaNuovoDocumento.Size = New System.Drawing.Size(75, 14)
        LinkLabelCreaNuovoDocumento.TabIndex = 207
        LinkLabelCreaNuovoDocumento.TabStop = True
        LinkLabelCreaNuovoDocumento.Text = "Crea nuovo ..."
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(3, 0)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(125, 14)
        Label14.TabIndex = 204
        Label14.Text = "Ultimi documenti creati ..."
        GrigliaUltimiDocumenti.AllowUserToAddRows = False
        GrigliaUltimiDocumenti.AllowUserToDeleteRows = False
        GrigliaUltimiDocumenti.AllowUserToResizeColumns = False
        GrigliaUltimiDocumenti.AllowUserToResizeRows = False
        GrigliaUltimiDocumenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GrigliaUltimiDocumenti.BackgroundColor = System.Drawing.Color.White
        GrigliaUltimiDocumenti.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        GrigliaUltimiDocumenti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        GrigliaUltimiDocumenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        GrigliaUltimiDocumenti.DefaultCellStyle = DataGridViewCellStyle23
        GrigliaUltimiDocumenti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        GrigliaUltimiDocumenti.GridColor = System.Drawing.Color.White
        GrigliaUltimiDocumenti.Location = New System.Drawing.Point(6, 17)
        GrigliaUltimiDocumenti.MultiSelect = False
        GrigliaUltimiDocumenti.Name = "GrigliaUltimiDocumenti"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        GrigliaUltimiDocumenti.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        GrigliaUltimiDocumenti.RowHeadersVisible = False
        GrigliaUltimiDocumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        GrigliaUltimiDocumenti.Size = New System.Drawing.Size(1082, 529)
        GrigliaUltimiDocumenti.TabIndex = 191
        GrigliaUltimiDocumenti.TabStop = False
        TabPageScadenze.Controls.Add(GroupBoxInfoScadenze)
        TabPageScadenze.Location = New System.Drawing.Point(4, 24)
        TabPageScadenze.Name = "TabPageScadenze"
        TabPageScadenze.Size = New System.Drawing.Size(1119, 577)
        TabPageScadenze.TabIndex = 3
        TabPageScadenze.Text = "       Scadenze       "
        TabPageScadenze.UseVisualStyleBackColor = True
        GroupBoxInfoScadenze.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GroupBoxInfoScadenze.BackColor = System.Drawing.Color.White
        GroupBoxInfoScadenze.Controls.Add(Label7)
        GroupBoxInfoScadenze.Controls.Add(GrigliaScadenze)
        GroupBoxInfoScadenze.Controls.Add(Label1)
        GroupBoxInfoScadenze.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxInfoScadenze.Location = New System.Drawing.Point(10, 10)
        GroupBoxInfoScadenze.Name = "GroupBoxInfoScadenze"
        GroupBoxInfoScadenze.Size = New System.Drawing.Size(1094, 552)
        GroupBoxInfoScadenze.TabIndex = 2
        GroupBoxInfoScadenze.TabStop = False
        Label7.AutoSize = True
        Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(2, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(240, 14)
        Label7.TabIndex = 205
        Label7.Text = "Pagamenti scaduti o in prossimità di scadenza ..."
        GrigliaScadenze.AllowUserToAddRows = False
        GrigliaScadenze.AllowUserToDeleteRows = False
        GrigliaScadenze.AllowUserToResizeColumns = False
        GrigliaScadenze.AllowUserToResizeRows = False
        GrigliaScadenze.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GrigliaScadenze.BackgroundColor = System.Drawing.Color.White
        GrigliaScadenze.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        GrigliaScadenze.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        GrigliaScadenze.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        GrigliaScadenze.DefaultCellStyle = DataGridViewCellStyle26
        GrigliaScadenze.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        GrigliaScadenze.GridColor = System.Drawing.Color.White
        GrigliaScadenze.Location = New System.Drawing.Point(6, 17)
        GrigliaScadenze.MultiSelect = False
        GrigliaScadenze.Name = "GrigliaScadenze"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        GrigliaScadenze.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        GrigliaScadenze.RowHeadersVisible = False
        GrigliaScadenze.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        GrigliaScadenze.Size = New System.Drawing.Size(1082, 529)
        GrigliaScadenze.TabIndex = 191
        GrigliaScadenze.TabStop = False
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.White
        Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(6, 105)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(343, 14)
        Label1.TabIndex = 190
        Label1.Text = "(debiti scaduti ed in scadenza nei prossimi 7 giorni / crediti scaduti)"
        Label1.Visible = False
        TabPageSottoscorta.Controls.Add(GroupBoxInfoSottoScorta)
        TabPageSottoscorta.Location = New System.Drawing.Point(4, 24)
        TabPageSottoscorta.Name = "TabPageSottoscorta"
        TabPageSottoscorta.Size = New System.Drawing.Size(1119, 577)
        TabPageSottoscorta.TabIndex = 4
        TabPageSottoscorta.Text = "      Sottoscorta      "
        TabPageSottoscorta.UseVisualStyleBackColor = True
        GroupBoxInfoSottoScorta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GroupBoxInfoSottoScorta.BackColor = System.Drawing.Color.White
        GroupBoxInfoSottoScorta.Controls.Add(GroupBox1)
        GroupBoxInfoSottoScorta.Controls.Add(Label4)
        GroupBoxInfoSottoScorta.Controls.Add(GrigliaSottoScorta)
        GroupBoxInfoSottoScorta.Controls.Add(GroupBox16)
        GroupBoxInfoSottoScorta.Controls.Add(GroupBoxCampiRinominabili)
        GroupBoxInfoSottoScorta.Controls.Add(GroupBox17)
        GroupBoxInfoSottoScorta.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxInfoSottoScorta.Location = New System.Drawing.Point(10, 10)
        GroupBoxInfoSottoScorta.Name = "GroupBoxInfoSottoScorta"
        GroupBoxInfoSottoScorta.Size = New System.Drawing.Size(1094, 552)
        GroupBoxInfoSottoScorta.TabIndex = 196
        GroupBoxInfoSottoScorta.TabStop = False
        GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GroupBox1.Controls.Add(DeselTutti)
        GroupBox1.Controls.Add(SelTutti)
        GroupBox1.Controls.Add(CreaOrdine)
        GroupBox1.Location = New System.Drawing.Point(6, 12)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(1082, 33)
        GroupBox1.TabIndex = 206
        GroupBox1.TabStop = False
        DeselTutti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DeselTutti.AutoSize = True
        DeselTutti.Cursor = System.Windows.Forms.Cursors.Hand
        DeselTutti.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DeselTutti.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        DeselTutti.LinkColor = System.Drawing.Color.MediumBlue
        DeselTutti.Location = New System.Drawing.Point(975, 12)
        DeselTutti.Name = "DeselTutti"
        DeselTutti.Size = New System.Drawing.Size(66, 14)
        DeselTutti.TabIndex = 207
        DeselTutti.TabStop = True
        DeselTutti.Text = "Deseleziona"
        SelTutti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        SelTutti.AutoSize = True
        SelTutti.Cursor = System.Windows.Forms.Cursors.Hand
        SelTutti.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SelTutti.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        SelTutti.LinkColor = System.Drawing.Color.MediumBlue
        SelTutti.Location = New System.Drawing.Point(895, 12)
        SelTutti.Name = "SelTutti"
        SelTutti.Size = New System.Drawing.Size(54, 14)
        SelTutti.TabIndex = 206
        SelTutti.TabStop = True
        SelTutti.Text = "Seleziona"
        CreaOrdine.AutoSize = True
        CreaOrdine.Cursor = System.Windows.Forms.Cursors.Hand
        CreaOrdine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CreaOrdine.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        CreaOrdine.LinkColor = System.Drawing.Color.MediumBlue
        CreaOrdine.Location = New System.Drawing.Point(6, 12)
        CreaOrdine.Name = "CreaOrdine"
        CreaOrdine.Size = New System.Drawing.Size(193, 14)
        CreaOrdine.TabIndex = 205
        CreaOrdine.TabStop = True
        CreaOrdine.Text = "Crea ordine con articoli selezionati ... »"
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(3, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(116, 14)
        Label4.TabIndex = 204
        Label4.Text = "Articoli da riordinare ..."
        GrigliaSottoScorta.AllowUserToAddRows = False
        GrigliaSottoScorta.AllowUserToDeleteRows = False
        GrigliaSottoScorta.AllowUserToResizeColumns = False
        GrigliaSottoScorta.AllowUserToResizeRows = False
        GrigliaSottoScorta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GrigliaSottoScorta.BackgroundColor = System.Drawing.Color.White
        GrigliaSottoScorta.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        GrigliaSottoScorta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        GrigliaSottoScorta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        GrigliaSottoScorta.DefaultCellStyle = DataGridViewCellStyle29
        GrigliaSottoScorta.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        GrigliaSottoScorta.GridColor = System.Drawing.Color.White
        GrigliaSottoScorta.Location = New System.Drawing.Point(172, 52)
        GrigliaSottoScorta.MultiSelect = False
        GrigliaSottoScorta.Name = "GrigliaSottoScorta"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        GrigliaSottoScorta.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        GrigliaSottoScorta.RowHeadersVisible = False
        GrigliaSottoScorta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        GrigliaSottoScorta.Size = New System.Drawing.Size(916, 491)
        GrigliaSottoScorta.TabIndex = 191
        GrigliaSottoScorta.TabStop = False
        GroupBox16.Controls.Add(LabelDescrizione)
        GroupBox16.Controls.Add(LabelCodice)
        GroupBox16.Controls.Add(CercaIniziali)
        GroupBox16.Controls.Add(Descrizione)
        GroupBox16.Controls.Add(Codice)
        GroupBox16.Controls.Add(CercaEsatta)
        GroupBox16.Controls.Add(CercaInQualunqueParte)
        GroupBox16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox16.Location = New System.Drawing.Point(6, 44)
        GroupBox16.Name = "GroupBox16"
        GroupBox16.Size = New System.Drawing.Size(160, 118)
        GroupBox16.TabIndex = 207
        GroupBox16.TabStop = False
        LabelDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabelDescrizione.BackColor = System.Drawing.Color.White
        LabelDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelDescrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelDescrizione.ForeColor = System.Drawing.Color.Silver
        LabelDescrizione.Location = New System.Drawing.Point(7, 36)
        LabelDescrizione.Name = "LabelDescrizione"
        LabelDescrizione.Size = New System.Drawing.Size(145, 18)
        LabelDescrizione.TabIndex = 42
        LabelDescrizione.Text = "Descrizione ..."
        LabelDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LabelCodice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabelCodice.BackColor = System.Drawing.Color.White
        LabelCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelCodice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCodice.ForeColor = System.Drawing.Color.Silver
        LabelCodice.Location = New System.Drawing.Point(7, 14)
        LabelCodice.Name = "LabelCodice"
        LabelCodice.Size = New System.Drawing.Size(145, 18)
        LabelCodice.TabIndex = 41
        LabelCodice.Text = "Codice ..."
        LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        CercaIniziali.AutoSize = True
        CercaIniziali.Checked = True
        CercaIniziali.Cursor = System.Windows.Forms.Cursors.Hand
        CercaIniziali.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CercaIniziali.ForeColor = System.Drawing.Color.Black
        CercaIniziali.Location = New System.Drawing.Point(6, 59)
        CercaIniziali.Name = "CercaIniziali"
        CercaIniziali.Size = New System.Drawing.Size(80, 18)
        CercaIniziali.TabIndex = 4
        CercaIniziali.TabStop = True
        CercaIniziali.Text = "... da iniziali"
        CercaIniziali.UseVisualStyleBackColor = True
        Descrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Descrizione.BackColor = System.Drawing.Color.White
        Descrizione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Descrizione.Location = New System.Drawing.Point(6, 35)
        Descrizione.Name = "Descrizione"
        Descrizione.Size = New System.Drawing.Size(148, 21)
        Descrizione.TabIndex = 1
        Codice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Codice.BackColor = System.Drawing.Color.White
        Codice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Codice.Location = New System.Drawing.Point(6, 13)
        Codice.Name = "Codice"
        Codice.Size = New System.Drawing.Size(148, 21)
        Codice.TabIndex = 0
        CercaEsatta.AutoSize = True
        CercaEsatta.Cursor = System.Windows.Forms.Cursors.Hand
        CercaEsatta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CercaEsatta.ForeColor = System.Drawing.Color.Black
        CercaEsatta.Location = New System.Drawing.Point(6, 77)
        CercaEsatta.Name = "CercaEsatta"
        CercaEsatta.Size = New System.Drawing.Size(146, 18)
        CercaEsatta.TabIndex = 8
        CercaEsatta.Text = "... corrispondenza esatta"
        CercaEsatta.UseVisualStyleBackColor = True
        CercaInQualunqueParte.AutoSize = True
        CercaInQualunqueParte.Cursor = System.Windows.Forms.Cursors.Hand
        CercaInQualunqueParte.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CercaInQualunqueParte.ForeColor = System.Drawing.Color.Black
        CercaInQualunqueParte.Location = New System.Drawing.Point(6, 95)
        CercaInQualunqueParte.Name = "CercaInQualunqueParte"
        CercaInQualunqueParte.Size = New System.Drawing.Size(126, 18)
        CercaInQualunqueParte.TabIndex = 5
        CercaInQualunqueParte.Text = "... in qualunque parte"
        CercaInQualunqueParte.UseVisualStyleBackColor = True
        GroupBoxCampiRinominabili.Controls.Add(LabelCampo4)
        GroupBoxCampiRinominabili.Controls.Add(Campo4)
        GroupBoxCampiRinominabili.Controls.Add(LabelCampo3)
        GroupBoxCampiRinominabili.Controls.Add(LabelCampo2)
        GroupBoxCampiRinominabili.Controls.Add(LabelCampo1)
        GroupBoxCampiRinominabili.Controls.Add(Campo3)
        GroupBoxCampiRinominabili.Controls.Add(Campo2)
        GroupBoxCampiRinominabili.Controls.Add(Campo1)
        GroupBoxCampiRinominabili.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxCampiRinominabili.Location = New System.Drawing.Point(6, 160)
        GroupBoxCampiRinominabili.Name = "GroupBoxCampiRinominabili"
        GroupBoxCampiRinominabili.Size = New System.Drawing.Size(160, 114)
        GroupBoxCampiRinominabili.TabIndex = 208
        GroupBoxCampiRinominabili.TabStop = False
        LabelCampo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabelCampo4.BackColor = System.Drawing.Color.White
        LabelCampo4.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelCampo4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo4.ForeColor = System.Drawing.Color.Silver
        LabelCampo4.Location = New System.Drawing.Point(7, 86)
        LabelCampo4.Name = "LabelCampo4"
        LabelCampo4.Size = New System.Drawing.Size(128, 18)
        LabelCampo4.TabIndex = 42
        LabelCampo4.Text = "Campo 4 ..."
        LabelCampo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Campo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Campo4.BackColor = System.Drawing.Color.White
        Campo4.FormattingEnabled = True
        Campo4.IntegralHeight = False
        Campo4.Location = New System.Drawing.Point(5, 85)
        Campo4.Name = "Campo4"
        Campo4.Size = New System.Drawing.Size(150, 23)
        Campo4.TabIndex = 3
        LabelCampo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabelCampo3.BackColor = System.Drawing.Color.White
        LabelCampo3.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelCampo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo3.ForeColor = System.Drawing.Color.Silver
        LabelCampo3.Location = New System.Drawing.Point(7, 63)
        LabelCampo3.Name = "LabelCampo3"
        LabelCampo3.Size = New System.Drawing.Size(128, 18)
        LabelCampo3.TabIndex = 40
        LabelCampo3.Text = "Campo 3 ..."
        LabelCampo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LabelCampo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabelCampo2.BackColor = System.Drawing.Color.White
        LabelCampo2.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelCampo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo2.ForeColor = System.Drawing.Color.Silver
        LabelCampo2.Location = New System.Drawing.Point(7, 39)
        LabelCampo2.Name = "LabelCampo2"
        LabelCampo2.Size = New System.Drawing.Size(128, 18)
        LabelCampo2.TabIndex = 39
        LabelCampo2.Text = "Campo 2 ..."
        LabelCampo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LabelCampo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LabelCampo1.BackColor = System.Drawing.Color.White
        LabelCampo1.Cursor = System.Windows.Forms.Cursors.IBeam
        LabelCampo1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelCampo1.ForeColor = System.Drawing.Color.Silver
        LabelCampo1.Location = New System.Drawing.Point(7, 15)
        LabelCampo1.Name = "LabelCampo1"
        LabelCampo1.Size = New System.Drawing.Size(128, 18)
        LabelCampo1.TabIndex = 38
        LabelCampo1.Text = "Campo 1 ..."
        LabelCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Campo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Campo3.BackColor = System.Drawing.Color.White
        Campo3.FormattingEnabled = True
        Campo3.IntegralHeight = False
        Campo3.Location = New System.Drawing.Point(5, 61)
        Campo3.Name = "Campo3"
        Campo3.Size = New System.Drawing.Size(150, 23)
        Campo3.TabIndex = 2
        Campo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Campo2.BackColor = System.Drawing.Color.White
        Campo2.FormattingEnabled = True
        Campo2.IntegralHeight = False
        Campo2.Location = New System.Drawing.Point(5, 37)
        Campo2.Name = "Campo2"
        Campo2.Size = New System.Drawing.Size(150, 23)
        Campo2.TabIndex = 1
        Campo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Campo1.BackColor = System.Drawing.Color.White
        Campo1.FormattingEnabled = True
        Campo1.IntegralHeight = False
        Campo1.Location = New System.Drawing.Point(5, 13)
        Campo1.Name = "Campo1"
        Campo1.Size = New System.Drawing.Size(150, 23)
        Campo1.TabIndex = 0
        GroupBox17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        GroupBox17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox17.Location = New System.Drawing.Point(6, 271)
        GroupBox17.Name = "GroupBox17"
        GroupBox17.Size = New System.Drawing.Size(160, 274)
        GroupBox17.TabIndex = 209
        GroupBox17.TabStop = False
        TabPageMemo.Controls.Add(GroupBox2)
        TabPageMemo.Location = New System.Drawing.Point(4, 24)
        TabPageMemo.Name = "TabPageMemo"
        TabPageMemo.Size = New System.Drawing.Size(1119, 577)
        TabPageMemo.TabIndex = 5
        TabPageMemo.Text = "      Memo      "
        TabPageMemo.UseVisualStyleBackColor = True
        GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GroupBox2.BackColor = System.Drawing.Color.White
        GroupBox2.Controls.Add(ImmagineAllegatoBianca2)
        GroupBox2.Controls.Add(ImmagineAllegatoBianca)
        GroupBox2.Controls.Add(ImmagineAllegato)
        GroupBox2.Controls.Add(GroupBox3)
        GroupBox2.Controls.Add(Label25)
        GroupBox2.Controls.Add(GrigliaMemo)
        GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox2.Location = New System.Drawing.Point(10, 10)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(1094, 552)
        GroupBox2.TabIndex = 197
        GroupBox2.TabStop = False
        ImmagineAllegatoBianca2.BackColor = System.Drawing.Color.White
        ImmagineAllegatoBianca2.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineAllegatoBianca2.Image = CType(resources.GetObject("ImmagineAllegatoBianca2.Image"), System.Drawing.Image)
        ImmagineAllegatoBianca2.Location = New System.Drawing.Point(841, 152)
        ImmagineAllegatoBianca2.Name = "ImmagineAllegatoBianca2"
        ImmagineAllegatoBianca2.Size = New System.Drawing.Size(15, 15)
        ImmagineAllegatoBianca2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineAllegatoBianca2.TabIndex = 261
        ImmagineAllegatoBianca2.TabStop = False
        ImmagineAllegatoBianca2.Visible = False
        ImmagineAllegatoBianca.BackColor = System.Drawing.Color.White
        ImmagineAllegatoBianca.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineAllegatoBianca.Image = CType(resources.GetObject("ImmagineAllegatoBianca.Image"), System.Drawing.Image)
        ImmagineAllegatoBianca.Location = New System.Drawing.Point(841, 131)
        ImmagineAllegatoBianca.Name = "ImmagineAllegatoBianca"
        ImmagineAllegatoBianca.Size = New System.Drawing.Size(15, 15)
        ImmagineAllegatoBianca.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineAllegatoBianca.TabIndex = 260
        ImmagineAllegatoBianca.TabStop = False
        ImmagineAllegatoBianca.Visible = False
        ImmagineAllegato.BackColor = System.Drawing.Color.White
        ImmagineAllegato.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineAllegato.Image = CType(resources.GetObject("ImmagineAllegato.Image"), System.Drawing.Image)
        ImmagineAllegato.Location = New System.Drawing.Point(841, 106)
        ImmagineAllegato.Name = "ImmagineAllegato"
        ImmagineAllegato.Size = New System.Drawing.Size(15, 15)
        ImmagineAllegato.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineAllegato.TabIndex = 259
        ImmagineAllegato.TabStop = False
        ImmagineAllegato.Visible = False
        GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GroupBox3.Controls.Add(Label27)
        GroupBox3.Controls.Add(Label26)
        GroupBox3.Controls.Add(SoloMemoEseguite)
        GroupBox3.Controls.Add(SoloMemoDaEseguire)
        GroupBox3.Controls.Add(TutteMemo)
        GroupBox3.Controls.Add(CreaMemo)
        GroupBox3.Location = New System.Drawing.Point(6, 12)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(1082, 33)
        GroupBox3.TabIndex = 206
        GroupBox3.TabStop = False
        Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.Location = New System.Drawing.Point(1006, 13)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(10, 14)
        Label27.TabIndex = 210
        Label27.Text = "/"
        Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label26.AutoSize = True
        Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.Location = New System.Drawing.Point(883, 12)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(10, 14)
        Label26.TabIndex = 209
        Label26.Text = "/"
        SoloMemoEseguite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        SoloMemoEseguite.AutoSize = True
        SoloMemoEseguite.Cursor = System.Windows.Forms.Cursors.Hand
        SoloMemoEseguite.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SoloMemoEseguite.Location = New System.Drawing.Point(790, 10)
        SoloMemoEseguite.Name = "SoloMemoEseguite"
        SoloMemoEseguite.Size = New System.Drawing.Size(90, 18)
        SoloMemoEseguite.TabIndex = 208
        SoloMemoEseguite.Text = "Solo eseguite"
        SoloMemoEseguite.UseVisualStyleBackColor = True
        SoloMemoDaEseguire.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        SoloMemoDaEseguire.AutoSize = True
        SoloMemoDaEseguire.Cursor = System.Windows.Forms.Cursors.Hand
        SoloMemoDaEseguire.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SoloMemoDaEseguire.Location = New System.Drawing.Point(899, 10)
        SoloMemoDaEseguire.Name = "SoloMemoDaEseguire"
        SoloMemoDaEseguire.Size = New System.Drawing.Size(106, 18)
        SoloMemoDaEseguire.TabIndex = 207
        SoloMemoDaEseguire.Text = "Solo da eseguire"
        SoloMemoDaEseguire.UseVisualStyleBackColor = True
        TutteMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TutteMemo.AutoSize = True
        TutteMemo.Checked = True
        TutteMemo.Cursor = System.Windows.Forms.Cursors.Hand
        TutteMemo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TutteMemo.Location = New System.Drawing.Point(1022, 11)
        TutteMemo.Name = "TutteMemo"
        TutteMemo.Size = New System.Drawing.Size(49, 18)
        TutteMemo.TabIndex = 206
        TutteMemo.TabStop = True
        TutteMemo.Text = "Tutte"
        TutteMemo.UseVisualStyleBackColor = True
        CreaMemo.AutoSize = True
        CreaMemo.Cursor = System.Windows.Forms.Cursors.Hand
        CreaMemo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CreaMemo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        CreaMemo.LinkColor = System.Drawing.Color.MediumBlue
        CreaMemo.Location = New System.Drawing.Point(6, 12)
        CreaMemo.Name = "CreaMemo"
        CreaMemo.Size = New System.Drawing.Size(115, 14)
        CreaMemo.TabIndex = 205
        CreaMemo.TabStop = True
        CreaMemo.Text = "Crea nuova memo ... »"
        Label25.AutoSize = True
        Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.Location = New System.Drawing.Point(3, 0)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(47, 14)
        Label25.TabIndex = 204
        Label25.Text = "Memo ..."
        GrigliaMemo.AllowUserToAddRows = False
        GrigliaMemo.AllowUserToDeleteRows = False
        GrigliaMemo.AllowUserToResizeColumns = False
        GrigliaMemo.AllowUserToResizeRows = False
        GrigliaMemo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GrigliaMemo.BackgroundColor = System.Drawing.Color.White
        GrigliaMemo.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        GrigliaMemo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        GrigliaMemo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

End Class
