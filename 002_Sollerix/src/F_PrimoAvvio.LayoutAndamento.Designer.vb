Partial Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PrimoAvvio))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'GrigliaMemo
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaMemo.DefaultCellStyle = DataGridViewCellStyle1
        Me.GrigliaMemo.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaMemo.GridColor = System.Drawing.Color.White
        Me.GrigliaMemo.Location = New System.Drawing.Point(6, 52)
        Me.GrigliaMemo.MultiSelect = False
        Me.GrigliaMemo.Name = "GrigliaMemo"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaMemo.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GrigliaMemo.RowHeadersVisible = False
        Me.GrigliaMemo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaMemo.Size = New System.Drawing.Size(1082, 491)
        Me.GrigliaMemo.TabIndex = 191
        Me.GrigliaMemo.TabStop = False
        '
        'TabPageAutomezzi
        '
        Me.TabPageAutomezzi.Controls.Add(Me.GroupBox7)
        Me.TabPageAutomezzi.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAutomezzi.Name = "TabPageAutomezzi"
        Me.TabPageAutomezzi.Size = New System.Drawing.Size(1119, 577)
        Me.TabPageAutomezzi.TabIndex = 6
        Me.TabPageAutomezzi.Text = "      Automezzi      "
        Me.TabPageAutomezzi.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.BackColor = System.Drawing.Color.White
        Me.GroupBox7.Controls.Add(Me.LabelScadenzaAutomezziAziendali)
        Me.GroupBox7.Controls.Add(Me.GrigliaScadenzeAutomezziAziendali)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1094, 552)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        '
        'LabelScadenzaAutomezziAziendali
        '
        Me.LabelScadenzaAutomezziAziendali.AutoSize = True
        Me.LabelScadenzaAutomezziAziendali.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelScadenzaAutomezziAziendali.Location = New System.Drawing.Point(2, 0)
        Me.LabelScadenzaAutomezziAziendali.Name = "LabelScadenzaAutomezziAziendali"
        Me.LabelScadenzaAutomezziAziendali.Size = New System.Drawing.Size(68, 14)
        Me.LabelScadenzaAutomezziAziendali.TabIndex = 205
        Me.LabelScadenzaAutomezziAziendali.Text = "Scadenze ..."
        '
        'GrigliaScadenzeAutomezziAziendali
        '
        Me.GrigliaScadenzeAutomezziAziendali.AllowUserToAddRows = False
        Me.GrigliaScadenzeAutomezziAziendali.AllowUserToDeleteRows = False
        Me.GrigliaScadenzeAutomezziAziendali.AllowUserToResizeColumns = False
        Me.GrigliaScadenzeAutomezziAziendali.AllowUserToResizeRows = False
        Me.GrigliaScadenzeAutomezziAziendali.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaScadenzeAutomezziAziendali.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaScadenzeAutomezziAziendali.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaScadenzeAutomezziAziendali.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.GrigliaScadenzeAutomezziAziendali.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaScadenzeAutomezziAziendali.DefaultCellStyle = DataGridViewCellStyle19
        Me.GrigliaScadenzeAutomezziAziendali.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaScadenzeAutomezziAziendali.GridColor = System.Drawing.Color.White
        Me.GrigliaScadenzeAutomezziAziendali.Location = New System.Drawing.Point(6, 17)
        Me.GrigliaScadenzeAutomezziAziendali.MultiSelect = False
        Me.GrigliaScadenzeAutomezziAziendali.Name = "GrigliaScadenzeAutomezziAziendali"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaScadenzeAutomezziAziendali.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GrigliaScadenzeAutomezziAziendali.RowHeadersVisible = False
        Me.GrigliaScadenzeAutomezziAziendali.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaScadenzeAutomezziAziendali.Size = New System.Drawing.Size(1082, 529)
        Me.GrigliaScadenzeAutomezziAziendali.TabIndex = 191
        Me.GrigliaScadenzeAutomezziAziendali.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 105)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(343, 14)
        Me.Label34.TabIndex = 190
        Me.Label34.Text = "(debiti scaduti ed in scadenza nei prossimi 7 giorni / crediti scaduti)"
        Me.Label34.Visible = False
        '
        'TabPageAndamento
        '
        Me.TabPageAndamento.Controls.Add(Me.GroupBox14)
        Me.TabPageAndamento.Controls.Add(Me.GroupBox13)
        Me.TabPageAndamento.Controls.Add(Me.GroupBox11)
        Me.TabPageAndamento.Controls.Add(Me.GroupBox10)
        Me.TabPageAndamento.Controls.Add(Me.GroupBox9)
        Me.TabPageAndamento.Controls.Add(Me.GroupBox8)
        Me.TabPageAndamento.Controls.Add(Me.GroupBox12)
        Me.TabPageAndamento.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAndamento.Name = "TabPageAndamento"
        Me.TabPageAndamento.Size = New System.Drawing.Size(1119, 577)
        Me.TabPageAndamento.TabIndex = 8
        Me.TabPageAndamento.Text = "  Andamento  "
        Me.TabPageAndamento.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox14.Controls.Add(Me.ColoreLegendaAnnoInCorso)
        Me.GroupBox14.Controls.Add(Me.GrigliaAnniMesi)
        Me.GroupBox14.Controls.Add(Me.LegendaAnnoPrecedente)
        Me.GroupBox14.Controls.Add(Me.ColoreLegendaAnnoPrecedente)
        Me.GroupBox14.Controls.Add(Me.LegendaAnnoInCorso)
        Me.GroupBox14.Controls.Add(Me.GrigliaPerGrafico)
        Me.GroupBox14.Controls.Add(Me.Grafico)
        Me.GroupBox14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox14.Location = New System.Drawing.Point(13, 291)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(1091, 273)
        Me.GroupBox14.TabIndex = 272
        Me.GroupBox14.TabStop = False
        '
        'ColoreLegendaAnnoInCorso
        '
        Me.ColoreLegendaAnnoInCorso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColoreLegendaAnnoInCorso.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ColoreLegendaAnnoInCorso.Location = New System.Drawing.Point(1044, 15)
        Me.ColoreLegendaAnnoInCorso.Name = "ColoreLegendaAnnoInCorso"
        Me.ColoreLegendaAnnoInCorso.Size = New System.Drawing.Size(40, 10)
        Me.ColoreLegendaAnnoInCorso.TabIndex = 268
        '
        'GrigliaAnniMesi
        '
        Me.GrigliaAnniMesi.AllowUserToAddRows = False
        Me.GrigliaAnniMesi.AllowUserToDeleteRows = False
        Me.GrigliaAnniMesi.AllowUserToResizeColumns = False
        Me.GrigliaAnniMesi.AllowUserToResizeRows = False
        Me.GrigliaAnniMesi.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaAnniMesi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaAnniMesi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaAnniMesi.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaAnniMesi.Location = New System.Drawing.Point(374, 215)
        Me.GrigliaAnniMesi.Name = "GrigliaAnniMesi"
        Me.GrigliaAnniMesi.RowHeadersVisible = False
        Me.GrigliaAnniMesi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaAnniMesi.Size = New System.Drawing.Size(221, 61)
        Me.GrigliaAnniMesi.TabIndex = 267
        Me.GrigliaAnniMesi.TabStop = False
        Me.GrigliaAnniMesi.Visible = False
        '
        'LegendaAnnoPrecedente
        '
        Me.LegendaAnnoPrecedente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LegendaAnnoPrecedente.AutoSize = True
        Me.LegendaAnnoPrecedente.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LegendaAnnoPrecedente.ForeColor = System.Drawing.Color.DarkGray
        Me.LegendaAnnoPrecedente.Location = New System.Drawing.Point(1009, 26)
        Me.LegendaAnnoPrecedente.Name = "LegendaAnnoPrecedente"
        Me.LegendaAnnoPrecedente.Size = New System.Drawing.Size(31, 14)
        Me.LegendaAnnoPrecedente.TabIndex = 271
        Me.LegendaAnnoPrecedente.Text = "2016"
        '
        'ColoreLegendaAnnoPrecedente
        '
        Me.ColoreLegendaAnnoPrecedente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColoreLegendaAnnoPrecedente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ColoreLegendaAnnoPrecedente.Location = New System.Drawing.Point(1044, 28)
        Me.ColoreLegendaAnnoPrecedente.Name = "ColoreLegendaAnnoPrecedente"
        Me.ColoreLegendaAnnoPrecedente.Size = New System.Drawing.Size(40, 10)
        Me.ColoreLegendaAnnoPrecedente.TabIndex = 269
        '
        'LegendaAnnoInCorso
        '
        Me.LegendaAnnoInCorso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LegendaAnnoInCorso.AutoSize = True
        Me.LegendaAnnoInCorso.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LegendaAnnoInCorso.ForeColor = System.Drawing.Color.DarkGray
        Me.LegendaAnnoInCorso.Location = New System.Drawing.Point(1009, 14)
        Me.LegendaAnnoInCorso.Name = "LegendaAnnoInCorso"
        Me.LegendaAnnoInCorso.Size = New System.Drawing.Size(31, 14)
        Me.LegendaAnnoInCorso.TabIndex = 270
        Me.LegendaAnnoInCorso.Text = "2017"
        '
        'GrigliaPerGrafico
        '
        Me.GrigliaPerGrafico.AllowUserToAddRows = False
        Me.GrigliaPerGrafico.AllowUserToDeleteRows = False
        Me.GrigliaPerGrafico.AllowUserToResizeColumns = False
        Me.GrigliaPerGrafico.AllowUserToResizeRows = False
        Me.GrigliaPerGrafico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaPerGrafico.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaPerGrafico.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaPerGrafico.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaPerGrafico.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaPerGrafico.Location = New System.Drawing.Point(598, 206)
        Me.GrigliaPerGrafico.Name = "GrigliaPerGrafico"
        Me.GrigliaPerGrafico.RowHeadersVisible = False
        Me.GrigliaPerGrafico.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaPerGrafico.Size = New System.Drawing.Size(379, 61)
        Me.GrigliaPerGrafico.TabIndex = 152
        Me.GrigliaPerGrafico.TabStop = False
        Me.GrigliaPerGrafico.Visible = False
        '
        'Grafico
        '
        Me.Grafico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grafico.BorderlineColor = System.Drawing.Color.DarkGray
        Me.Grafico.BorderSkin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Grafico.BorderSkin.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.Format = "###,###,##0 €"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.BorderColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.BorderWidth = 5
        ChartArea1.Name = "ChartArea1"
        Me.Grafico.ChartAreas.Add(ChartArea1)
        Me.Grafico.Location = New System.Drawing.Point(5, 47)
        Me.Grafico.Name = "Grafico"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.SplineArea
        Series1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Series1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Label = "#VALX{N2}"
        Series1.Name = "Vendite"
        Series1.YValuesPerPoint = 6
        Me.Grafico.Series.Add(Series1)
        Me.Grafico.Size = New System.Drawing.Size(1081, 221)
        Me.Grafico.TabIndex = 151
        Me.Grafico.Text = "Chart1"
        '
        'GroupBox13
        '
        Me.GroupBox13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox13.Controls.Add(Me.Label37)
        Me.GroupBox13.Controls.Add(Me.ImmagineAndamentoAcquisti)
        Me.GroupBox13.Controls.Add(Me.LabelAndamentoAcquisti)
        Me.GroupBox13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox13.Location = New System.Drawing.Point(754, 149)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(350, 70)
        Me.GroupBox13.TabIndex = 264
        Me.GroupBox13.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label37.ForeColor = System.Drawing.Color.DarkGray
        Me.Label37.Location = New System.Drawing.Point(56, 46)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(226, 15)
        Me.Label37.TabIndex = 265
        Me.Label37.Text = "Confronto acquisti con anno precedente"
        '
        'ImmagineAndamentoAcquisti
        '
        Me.ImmagineAndamentoAcquisti.Image = CType(resources.GetObject("ImmagineAndamentoAcquisti.Image"), System.Drawing.Image)
        Me.ImmagineAndamentoAcquisti.Location = New System.Drawing.Point(9, 21)
        Me.ImmagineAndamentoAcquisti.Name = "ImmagineAndamentoAcquisti"
        Me.ImmagineAndamentoAcquisti.Size = New System.Drawing.Size(40, 40)
        Me.ImmagineAndamentoAcquisti.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAndamentoAcquisti.TabIndex = 264
        Me.ImmagineAndamentoAcquisti.TabStop = False
        '
        'LabelAndamentoAcquisti
        '
        Me.LabelAndamentoAcquisti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAndamentoAcquisti.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAndamentoAcquisti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelAndamentoAcquisti.Location = New System.Drawing.Point(54, 18)
        Me.LabelAndamentoAcquisti.Name = "LabelAndamentoAcquisti"
        Me.LabelAndamentoAcquisti.Size = New System.Drawing.Size(275, 28)
        Me.LabelAndamentoAcquisti.TabIndex = 1
        Me.LabelAndamentoAcquisti.Text = "0,00 %"
        Me.LabelAndamentoAcquisti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.PictureBox8)
        Me.GroupBox11.Controls.Add(Me.LabelDebitiAl)
        Me.GroupBox11.Controls.Add(Me.LabelDebiti)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(13, 220)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(1091, 70)
        Me.GroupBox11.TabIndex = 261
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Debiti"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 261
        Me.PictureBox8.TabStop = False
        '
        'LabelDebitiAl
        '
        Me.LabelDebitiAl.AutoSize = True
        Me.LabelDebitiAl.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LabelDebitiAl.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelDebitiAl.Location = New System.Drawing.Point(56, 46)
        Me.LabelDebitiAl.Name = "LabelDebitiAl"
        Me.LabelDebitiAl.Size = New System.Drawing.Size(64, 15)
        Me.LabelDebitiAl.TabIndex = 260
        Me.LabelDebitiAl.Text = "Debiti al ..."
        '
        'LabelDebiti
        '
        Me.LabelDebiti.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDebiti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelDebiti.Location = New System.Drawing.Point(54, 18)
        Me.LabelDebiti.Name = "LabelDebiti"
        Me.LabelDebiti.Size = New System.Drawing.Size(858, 28)
        Me.LabelDebiti.TabIndex = 1
        Me.LabelDebiti.Text = "0,00 €"
        Me.LabelDebiti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.Label36)
        Me.GroupBox10.Controls.Add(Me.ImmagineAndamentoVendite)
        Me.GroupBox10.Controls.Add(Me.LabelAndamentoFatturato)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox10.Location = New System.Drawing.Point(754, 7)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(350, 70)
        Me.GroupBox10.TabIndex = 259
        Me.GroupBox10.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label36.ForeColor = System.Drawing.Color.DarkGray
        Me.Label36.Location = New System.Drawing.Point(56, 46)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(222, 15)
        Me.Label36.TabIndex = 265
        Me.Label36.Text = "Confronto vendite con anno precedente"
        '
        'ImmagineAndamentoVendite
        '
        Me.ImmagineAndamentoVendite.Image = CType(resources.GetObject("ImmagineAndamentoVendite.Image"), System.Drawing.Image)
        Me.ImmagineAndamentoVendite.Location = New System.Drawing.Point(9, 21)
        Me.ImmagineAndamentoVendite.Name = "ImmagineAndamentoVendite"
        Me.ImmagineAndamentoVendite.Size = New System.Drawing.Size(40, 40)
        Me.ImmagineAndamentoVendite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAndamentoVendite.TabIndex = 264
        Me.ImmagineAndamentoVendite.TabStop = False
        '
        'LabelAndamentoFatturato
        '
        Me.LabelAndamentoFatturato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAndamentoFatturato.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAndamentoFatturato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelAndamentoFatturato.Location = New System.Drawing.Point(54, 18)
        Me.LabelAndamentoFatturato.Name = "LabelAndamentoFatturato"
        Me.LabelAndamentoFatturato.Size = New System.Drawing.Size(275, 28)
        Me.LabelAndamentoFatturato.TabIndex = 1
        Me.LabelAndamentoFatturato.Text = "0,00 %"
        Me.LabelAndamentoFatturato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.Label35)
        Me.GroupBox9.Controls.Add(Me.PictureBox6)
        Me.GroupBox9.Controls.Add(Me.LabelAcquisti)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(13, 149)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(729, 70)
        Me.GroupBox9.TabIndex = 258
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Acquisti"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label35.ForeColor = System.Drawing.Color.DarkGray
        Me.Label35.Location = New System.Drawing.Point(56, 46)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(211, 15)
        Me.Label35.TabIndex = 259
        Me.Label35.Text = "Documenti in ingresso anno corrente"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 2
        Me.PictureBox6.TabStop = False
        '
        'LabelAcquisti
        '
        Me.LabelAcquisti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAcquisti.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAcquisti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelAcquisti.Location = New System.Drawing.Point(54, 18)
        Me.LabelAcquisti.Name = "LabelAcquisti"
        Me.LabelAcquisti.Size = New System.Drawing.Size(649, 28)
        Me.LabelAcquisti.TabIndex = 1
        Me.LabelAcquisti.Text = "0,00 €"
        Me.LabelAcquisti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.PictureBox3)
        Me.GroupBox8.Controls.Add(Me.LabelFatturato)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Green
        Me.GroupBox8.Location = New System.Drawing.Point(13, 7)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(729, 70)
        Me.GroupBox8.TabIndex = 257
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Vendite"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label33.ForeColor = System.Drawing.Color.DarkGray
        Me.Label33.Location = New System.Drawing.Point(56, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(195, 15)
        Me.Label33.TabIndex = 258
        Me.Label33.Text = "Documenti in uscita anno corrente"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'LabelFatturato
        '
        Me.LabelFatturato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelFatturato.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFatturato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelFatturato.Location = New System.Drawing.Point(54, 18)
        Me.LabelFatturato.Name = "LabelFatturato"
        Me.LabelFatturato.Size = New System.Drawing.Size(664, 28)
        Me.LabelFatturato.TabIndex = 0
        Me.LabelFatturato.Text = "0,00 €"
        Me.LabelFatturato.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox12
        '
        Me.GroupBox12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox12.Controls.Add(Me.PictureBox7)
        Me.GroupBox12.Controls.Add(Me.LabelCreditiAl)
        Me.GroupBox12.Controls.Add(Me.LabelCrediti)
        Me.GroupBox12.Controls.Add(Me.ImmagineAndamentoMeno)
        Me.GroupBox12.Controls.Add(Me.ImmagineAndamentoPiu)
        Me.GroupBox12.Controls.Add(Me.ImmagineAndamentoPiuGrigio)
        Me.GroupBox12.Controls.Add(Me.ImmagineAndamentoMenoGrigio)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.Green
        Me.GroupBox12.Location = New System.Drawing.Point(13, 78)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(1091, 70)
        Me.GroupBox12.TabIndex = 260
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Crediti"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(9, 21)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 262
        Me.PictureBox7.TabStop = False
        '
        'LabelCreditiAl
        '
        Me.LabelCreditiAl.AutoSize = True
        Me.LabelCreditiAl.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LabelCreditiAl.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelCreditiAl.Location = New System.Drawing.Point(56, 46)
        Me.LabelCreditiAl.Name = "LabelCreditiAl"
        Me.LabelCreditiAl.Size = New System.Drawing.Size(68, 15)
        Me.LabelCreditiAl.TabIndex = 261
        Me.LabelCreditiAl.Text = "Crediti al ..."
        '
        'LabelCrediti
        '
        Me.LabelCrediti.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCrediti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelCrediti.Location = New System.Drawing.Point(54, 18)
        Me.LabelCrediti.Name = "LabelCrediti"
        Me.LabelCrediti.Size = New System.Drawing.Size(858, 28)
        Me.LabelCrediti.TabIndex = 0
        Me.LabelCrediti.Text = "0,00 €"
        Me.LabelCrediti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImmagineAndamentoMeno
        '
        Me.ImmagineAndamentoMeno.Image = CType(resources.GetObject("ImmagineAndamentoMeno.Image"), System.Drawing.Image)
        Me.ImmagineAndamentoMeno.Location = New System.Drawing.Point(598, 18)
        Me.ImmagineAndamentoMeno.Name = "ImmagineAndamentoMeno"
        Me.ImmagineAndamentoMeno.Size = New System.Drawing.Size(40, 40)
        Me.ImmagineAndamentoMeno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAndamentoMeno.TabIndex = 263
        Me.ImmagineAndamentoMeno.TabStop = False
        Me.ImmagineAndamentoMeno.Visible = False
        '
        'ImmagineAndamentoPiu
        '
        Me.ImmagineAndamentoPiu.Image = CType(resources.GetObject("ImmagineAndamentoPiu.Image"), System.Drawing.Image)
        Me.ImmagineAndamentoPiu.Location = New System.Drawing.Point(655, 20)
        Me.ImmagineAndamentoPiu.Name = "ImmagineAndamentoPiu"
        Me.ImmagineAndamentoPiu.Size = New System.Drawing.Size(40, 40)
        Me.ImmagineAndamentoPiu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAndamentoPiu.TabIndex = 262
        Me.ImmagineAndamentoPiu.TabStop = False
        Me.ImmagineAndamentoPiu.Visible = False
        '
        'ImmagineAndamentoPiuGrigio
        '
        Me.ImmagineAndamentoPiuGrigio.Image = CType(resources.GetObject("ImmagineAndamentoPiuGrigio.Image"), System.Drawing.Image)
        Me.ImmagineAndamentoPiuGrigio.Location = New System.Drawing.Point(779, 22)
        Me.ImmagineAndamentoPiuGrigio.Name = "ImmagineAndamentoPiuGrigio"
        Me.ImmagineAndamentoPiuGrigio.Size = New System.Drawing.Size(40, 40)
        Me.ImmagineAndamentoPiuGrigio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAndamentoPiuGrigio.TabIndex = 265
        Me.ImmagineAndamentoPiuGrigio.TabStop = False
        Me.ImmagineAndamentoPiuGrigio.Visible = False
        '
        'ImmagineAndamentoMenoGrigio
        '
        Me.ImmagineAndamentoMenoGrigio.Image = CType(resources.GetObject("ImmagineAndamentoMenoGrigio.Image"), System.Drawing.Image)
        Me.ImmagineAndamentoMenoGrigio.Location = New System.Drawing.Point(722, 20)
        Me.ImmagineAndamentoMenoGrigio.Name = "ImmagineAndamentoMenoGrigio"
        Me.ImmagineAndamentoMenoGrigio.Size = New System.Drawing.Size(40, 40)
        Me.ImmagineAndamentoMenoGrigio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAndamentoMenoGrigio.TabIndex = 266
        Me.ImmagineAndamentoMenoGrigio.TabStop = False
        Me.ImmagineAndamentoMenoGrigio.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        If Me.ImageList1.Images.Count > 0 Then Me.ImageList1.Images.SetKeyName(0, "Attenzione.png")
        If Me.ImageList1.Images.Count > 1 Then Me.ImageList1.Images.SetKeyName(1, "home.png")
        '
        'GroupBoxAvvisi
        '
        Me.GroupBoxAvvisi.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GroupBoxAvvisi.Controls.Add(Me.Panel5)
        Me.GroupBoxAvvisi.Controls.Add(Me.Label17)
        Me.GroupBoxAvvisi.Controls.Add(Me.GrigliaAvvisi)
        Me.GroupBoxAvvisi.Controls.Add(Me.PictureBox1)
        Me.GroupBoxAvvisi.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAvvisi.Location = New System.Drawing.Point(295, 92)
        Me.GroupBoxAvvisi.Name = "GroupBoxAvvisi"
        Me.GroupBoxAvvisi.Size = New System.Drawing.Size(245, 130)
        Me.GroupBoxAvvisi.TabIndex = 262
        Me.GroupBoxAvvisi.TabStop = False
        Me.GroupBoxAvvisi.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Location = New System.Drawing.Point(6, 31)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(234, 2)
        Me.Panel5.TabIndex = 265
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.DarkGray
        Me.Label17.Location = New System.Drawing.Point(2, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 15)
        Me.Label17.TabIndex = 264
        Me.Label17.Text = "Avvisi"
        '
        'GrigliaAvvisi
        '
        Me.GrigliaAvvisi.AllowUserToAddRows = False
        Me.GrigliaAvvisi.AllowUserToDeleteRows = False
        Me.GrigliaAvvisi.AllowUserToResizeColumns = False
        Me.GrigliaAvvisi.AllowUserToResizeRows = False
        Me.GrigliaAvvisi.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.GrigliaAvvisi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrigliaAvvisi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaAvvisi.ColumnHeadersVisible = False
        Me.GrigliaAvvisi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MessaggioAvviso, Me.Avviso})
        Me.GrigliaAvvisi.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaAvvisi.DefaultCellStyle = DataGridViewCellStyle3
        Me.GrigliaAvvisi.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaAvvisi.GridColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GrigliaAvvisi.Location = New System.Drawing.Point(4, 37)
        Me.GrigliaAvvisi.MultiSelect = False
        Me.GrigliaAvvisi.Name = "GrigliaAvvisi"
        Me.GrigliaAvvisi.RowHeadersVisible = False
        Me.GrigliaAvvisi.RowTemplate.Height = 20
        Me.GrigliaAvvisi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaAvvisi.Size = New System.Drawing.Size(237, 88)
        Me.GrigliaAvvisi.TabIndex = 263
        Me.GrigliaAvvisi.TabStop = False
        '
        'MessaggioAvviso
        '
        Me.MessaggioAvviso.FillWeight = 234.0!
        Me.MessaggioAvviso.HeaderText = "MessaggioAvviso"
        Me.MessaggioAvviso.Name = "MessaggioAvviso"
        Me.MessaggioAvviso.ReadOnly = True
        Me.MessaggioAvviso.Width = 234
        '
        'Avviso
        '
        Me.Avviso.HeaderText = "Avviso"
        Me.Avviso.Name = "Avviso"
        Me.Avviso.ReadOnly = True
        Me.Avviso.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(223, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 262
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Step1CreazioneAutomaticaDati)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(1400, 110)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(212, 316)
        Me.GroupBox4.TabIndex = 266
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Crea dati ..."
        Me.GroupBox4.Visible = False
        '
        'Step1CreazioneAutomaticaDati
        '
        Me.Step1CreazioneAutomaticaDati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Step1CreazioneAutomaticaDati.Location = New System.Drawing.Point(6, 19)
        Me.Step1CreazioneAutomaticaDati.Name = "Step1CreazioneAutomaticaDati"
        Me.Step1CreazioneAutomaticaDati.Size = New System.Drawing.Size(200, 36)
        Me.Step1CreazioneAutomaticaDati.TabIndex = 245
        Me.Step1CreazioneAutomaticaDati.Text = "Crea Inventario - Commesse"
        Me.Step1CreazioneAutomaticaDati.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.AggiungiDocumenti)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.DataFineInserimentoDocumenti)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.DataInizioInserimentoDocumenti)
        Me.GroupBox5.Controls.Add(Me.Step2CreazioneAutomaticaDati)
        Me.GroupBox5.Controls.Add(Me.NumeroDocumentiDaCreareAutomaticamente)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 52)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 149)
        Me.GroupBox5.TabIndex = 249
        Me.GroupBox5.TabStop = False
        '
        'AggiungiDocumenti
        '
        Me.AggiungiDocumenti.AutoSize = True
        Me.AggiungiDocumenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AggiungiDocumenti.Location = New System.Drawing.Point(99, 71)
        Me.AggiungiDocumenti.Name = "AggiungiDocumenti"
        Me.AggiungiDocumenti.Size = New System.Drawing.Size(97, 19)
        Me.AggiungiDocumenti.TabIndex = 253
        Me.AggiungiDocumenti.Text = "Aggiungi doc"
        Me.AggiungiDocumenti.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(97, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 15)
        Me.Label31.TabIndex = 252
        Me.Label31.Text = "Data fine:"
        '
        'DataFineInserimentoDocumenti
        '
        Me.DataFineInserimentoDocumenti.BackColor = System.Drawing.Color.White
        Me.DataFineInserimentoDocumenti.Location = New System.Drawing.Point(98, 29)
        Me.DataFineInserimentoDocumenti.Name = "DataFineInserimentoDocumenti"
        Me.DataFineInserimentoDocumenti.Size = New System.Drawing.Size(86, 21)
        Me.DataFineInserimentoDocumenti.TabIndex = 251
        Me.DataFineInserimentoDocumenti.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(171, 15)
        Me.Label30.TabIndex = 250
        Me.Label30.Text = "Numero documenti da creare:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(67, 15)
        Me.Label29.TabIndex = 249
        Me.Label29.Text = "Data inizio:"
        '
        'DataInizioInserimentoDocumenti
        '
        Me.DataInizioInserimentoDocumenti.BackColor = System.Drawing.Color.White
        Me.DataInizioInserimentoDocumenti.Location = New System.Drawing.Point(6, 29)
        Me.DataInizioInserimentoDocumenti.Name = "DataInizioInserimentoDocumenti"
        Me.DataInizioInserimentoDocumenti.Size = New System.Drawing.Size(86, 21)
        Me.DataInizioInserimentoDocumenti.TabIndex = 247
        Me.DataInizioInserimentoDocumenti.Text = "01/01/2018"
        Me.DataInizioInserimentoDocumenti.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumeroDocumentiDaCreareAutomaticamente
        '
        Me.NumeroDocumentiDaCreareAutomaticamente.BackColor = System.Drawing.Color.White
        Me.NumeroDocumentiDaCreareAutomaticamente.Location = New System.Drawing.Point(6, 69)
        Me.NumeroDocumentiDaCreareAutomaticamente.Name = "NumeroDocumentiDaCreareAutomaticamente"
        Me.NumeroDocumentiDaCreareAutomaticamente.Size = New System.Drawing.Size(86, 21)
        Me.NumeroDocumentiDaCreareAutomaticamente.TabIndex = 248
        Me.NumeroDocumentiDaCreareAutomaticamente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.NumeroDiScadenzeDaLasciareAperte)
        Me.GroupBox6.Controls.Add(Me.Step3CreazioneAutomaticaDati)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 200)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 111)
        Me.GroupBox6.TabIndex = 250
        Me.GroupBox6.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(131, 15)
        Me.Label32.TabIndex = 249
        Me.Label32.Text = "N° di scadenze aperte:"
        '
        'NumeroDiScadenzeDaLasciareAperte
        '
        Me.NumeroDiScadenzeDaLasciareAperte.BackColor = System.Drawing.Color.White
        Me.NumeroDiScadenzeDaLasciareAperte.Location = New System.Drawing.Point(6, 29)
        Me.NumeroDiScadenzeDaLasciareAperte.Name = "NumeroDiScadenzeDaLasciareAperte"
        Me.NumeroDiScadenzeDaLasciareAperte.Size = New System.Drawing.Size(86, 21)
        Me.NumeroDiScadenzeDaLasciareAperte.TabIndex = 247
        Me.NumeroDiScadenzeDaLasciareAperte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Step3CreazioneAutomaticaDati
        '
        Me.Step3CreazioneAutomaticaDati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Step3CreazioneAutomaticaDati.Location = New System.Drawing.Point(6, 56)
        Me.Step3CreazioneAutomaticaDati.Name = "Step3CreazioneAutomaticaDati"
        Me.Step3CreazioneAutomaticaDati.Size = New System.Drawing.Size(188, 47)
        Me.Step3CreazioneAutomaticaDati.TabIndex = 246
        Me.Step3CreazioneAutomaticaDati.Text = "Salda Scadenze"
        Me.Step3CreazioneAutomaticaDati.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(1390, 432)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(231, 54)
        Me.Button1.TabIndex = 267
        Me.Button1.Text = "calendario appuntamenti"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Home, Me.VenditeAcquisti, Me.ClientiFornitori, Me.ToolStripMenuItem10, Me.VenditaAlBanco, Me.ESollerix, Me.Opzioni, Me.Aiuto, Me.DatabaseSQLServer, Me.ArchivioInCloud, Me.AttivaLicenza, Me.Finanza, Me.CalendarioAppuntamenti, Me.DiarioPresenze, Me.GestioneAutomezziAziendali, Me.GestioneInterventi, Me.Strumenti, Me.LicenzaVersioniRivenditori})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1387, 66)
        Me.MenuStrip1.TabIndex = 269
        Me.MenuStrip1.Text = "Menu"
        '
        'Home
        '
        Me.Home.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogOperazioni, Me.ToolStripMenuItem3, Me.Disconnetti, Me.TerminaSessioneConBackup, Me.ToolStripMenuItem7, Me.TerminaSessioneToolStripMenuItem})
        Me.Home.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Home.ForeColor = System.Drawing.Color.Black
        Me.Home.Image = CType(resources.GetObject("Home.Image"), System.Drawing.Image)
        Me.Home.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Home.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Home.Name = "Home"
        Me.Home.Size = New System.Drawing.Size(55, 62)
        Me.Home.Text = "Home"
        Me.Home.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Home.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LogOperazioni
        '
        Me.LogOperazioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogOperazioni.Name = "LogOperazioni"
        Me.LogOperazioni.Size = New System.Drawing.Size(235, 22)
        Me.LogOperazioni.Text = "Log operazioni"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(232, 6)
        '
        'Disconnetti
        '
        Me.Disconnetti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disconnetti.Image = CType(resources.GetObject("Disconnetti.Image"), System.Drawing.Image)
        Me.Disconnetti.Name = "Disconnetti"
    End Sub

End Class
