<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DiarioPresenze
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DiarioPresenze))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GrigliaRiepilogoTMP = New System.Windows.Forms.DataGridView()
        Me.ColoreDomenica = New System.Windows.Forms.TextBox()
        Me.ColoreSabato = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CancellaMese = New System.Windows.Forms.Button()
        Me.CreaSalvaMese = New System.Windows.Forms.Button()
        Me.Mese = New System.Windows.Forms.ComboBox()
        Me.Anno = New System.Windows.Forms.ComboBox()
        Me.MeseCorrente = New System.Windows.Forms.Button()
        Me.TimerProgressBar = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelAnno = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrigliaRiepilogo = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipologieMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabellaTipologieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiornaTipologieMeseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DipendentiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiungiDipendenteAMeseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RimuoviDipendenteDaMeseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GrigliaRiepilogoTMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GrigliaRiepilogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.GrigliaRiepilogoTMP)
        Me.GroupBox2.Controls.Add(Me.ColoreDomenica)
        Me.GroupBox2.Controls.Add(Me.ColoreSabato)
        Me.GroupBox2.Controls.Add(Me.Griglia)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 179)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1256, 504)
        Me.GroupBox2.TabIndex = 268
        Me.GroupBox2.TabStop = False
        '
        'GrigliaRiepilogoTMP
        '
        Me.GrigliaRiepilogoTMP.AllowUserToResizeColumns = False
        Me.GrigliaRiepilogoTMP.AllowUserToResizeRows = False
        Me.GrigliaRiepilogoTMP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaRiepilogoTMP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GrigliaRiepilogoTMP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaRiepilogoTMP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaRiepilogoTMP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.GrigliaRiepilogoTMP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaRiepilogoTMP.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GrigliaRiepilogoTMP.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaRiepilogoTMP.Location = New System.Drawing.Point(583, 29)
        Me.GrigliaRiepilogoTMP.MultiSelect = False
        Me.GrigliaRiepilogoTMP.Name = "GrigliaRiepilogoTMP"
        Me.GrigliaRiepilogoTMP.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaRiepilogoTMP.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.GrigliaRiepilogoTMP.RowHeadersVisible = False
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.GrigliaRiepilogoTMP.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.GrigliaRiepilogoTMP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaRiepilogoTMP.Size = New System.Drawing.Size(662, 239)
        Me.GrigliaRiepilogoTMP.TabIndex = 153
        Me.GrigliaRiepilogoTMP.Visible = False
        '
        'ColoreDomenica
        '
        Me.ColoreDomenica.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ColoreDomenica.Location = New System.Drawing.Point(180, 109)
        Me.ColoreDomenica.Name = "ColoreDomenica"
        Me.ColoreDomenica.Size = New System.Drawing.Size(57, 21)
        Me.ColoreDomenica.TabIndex = 151
        Me.ColoreDomenica.Visible = False
        '
        'ColoreSabato
        '
        Me.ColoreSabato.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ColoreSabato.Location = New System.Drawing.Point(180, 82)
        Me.ColoreSabato.Name = "ColoreSabato"
        Me.ColoreSabato.Size = New System.Drawing.Size(57, 21)
        Me.ColoreSabato.TabIndex = 150
        Me.ColoreSabato.Visible = False
        '
        'Griglia
        '
        Me.Griglia.AllowUserToResizeColumns = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Griglia.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(6, 13)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Griglia.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.Griglia.RowHeadersVisible = False
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        Me.Griglia.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(1244, 485)
        Me.Griglia.TabIndex = 149
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CancellaMese)
        Me.GroupBox1.Controls.Add(Me.CreaSalvaMese)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 67)
        Me.GroupBox1.TabIndex = 269
        Me.GroupBox1.TabStop = False
        '
        'CancellaMese
        '
        Me.CancellaMese.BackColor = System.Drawing.SystemColors.Control
        Me.CancellaMese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaMese.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancellaMese.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.CancellaMese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancellaMese.Location = New System.Drawing.Point(165, 11)
        Me.CancellaMese.Name = "CancellaMese"
        Me.CancellaMese.Size = New System.Drawing.Size(128, 51)
        Me.CancellaMese.TabIndex = 10
        Me.CancellaMese.TabStop = False
        Me.CancellaMese.Text = "Cancella mese"
        Me.CancellaMese.UseVisualStyleBackColor = True
        '
        'CreaSalvaMese
        '
        Me.CreaSalvaMese.BackColor = System.Drawing.SystemColors.Control
        Me.CreaSalvaMese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CreaSalvaMese.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreaSalvaMese.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.CreaSalvaMese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CreaSalvaMese.Location = New System.Drawing.Point(5, 11)
        Me.CreaSalvaMese.Name = "CreaSalvaMese"
        Me.CreaSalvaMese.Size = New System.Drawing.Size(161, 51)
        Me.CreaSalvaMese.TabIndex = 9
        Me.CreaSalvaMese.TabStop = False
        Me.CreaSalvaMese.Text = "Salva mese ..."
        Me.CreaSalvaMese.UseVisualStyleBackColor = True
        '
        'Mese
        '
        Me.Mese.BackColor = System.Drawing.Color.White
        Me.Mese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Mese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mese.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mese.FormattingEnabled = True
        Me.Mese.Items.AddRange(New Object() {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.Mese.Location = New System.Drawing.Point(5, 29)
        Me.Mese.Name = "Mese"
        Me.Mese.Size = New System.Drawing.Size(160, 24)
        Me.Mese.TabIndex = 176
        Me.Mese.TabStop = False
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.White
        Me.Anno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Anno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anno.FormattingEnabled = True
        Me.Anno.Location = New System.Drawing.Point(166, 29)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(100, 24)
        Me.Anno.TabIndex = 174
        Me.Anno.TabStop = False
        '
        'MeseCorrente
        '
        Me.MeseCorrente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MeseCorrente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeseCorrente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeseCorrente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MeseCorrente.Location = New System.Drawing.Point(266, 28)
        Me.MeseCorrente.Name = "MeseCorrente"
        Me.MeseCorrente.Size = New System.Drawing.Size(27, 26)
        Me.MeseCorrente.TabIndex = 175
        Me.MeseCorrente.TabStop = False
        Me.MeseCorrente.Text = "M"
        Me.MeseCorrente.UseVisualStyleBackColor = True
        '
        'TimerProgressBar
        '
        Me.TimerProgressBar.Interval = 1000
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.LabelAnno)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.GrigliaRiepilogo)
        Me.GroupBox4.Location = New System.Drawing.Point(308, 55)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(952, 125)
        Me.GroupBox4.TabIndex = 270
        Me.GroupBox4.TabStop = False
        '
        'LabelAnno
        '
        Me.LabelAnno.AutoSize = True
        Me.LabelAnno.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelAnno.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnno.ForeColor = System.Drawing.Color.DimGray
        Me.LabelAnno.Location = New System.Drawing.Point(112, 12)
        Me.LabelAnno.Name = "LabelAnno"
        Me.LabelAnno.Size = New System.Drawing.Size(43, 15)
        Me.LabelAnno.TabIndex = 153
        Me.LabelAnno.Text = "(anno)"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(5, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(941, 16)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "Riepilogo Annuale"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrigliaRiepilogo
        '
        Me.GrigliaRiepilogo.AllowUserToResizeColumns = False
        Me.GrigliaRiepilogo.AllowUserToResizeRows = False
        Me.GrigliaRiepilogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaRiepilogo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GrigliaRiepilogo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaRiepilogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaRiepilogo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.GrigliaRiepilogo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaRiepilogo.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GrigliaRiepilogo.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaRiepilogo.Location = New System.Drawing.Point(5, 29)
        Me.GrigliaRiepilogo.MultiSelect = False
        Me.GrigliaRiepilogo.Name = "GrigliaRiepilogo"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaRiepilogo.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.GrigliaRiepilogo.RowHeadersVisible = False
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.GrigliaRiepilogo.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.GrigliaRiepilogo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaRiepilogo.Size = New System.Drawing.Size(941, 91)
        Me.GrigliaRiepilogo.TabIndex = 152
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Mese)
        Me.GroupBox3.Controls.Add(Me.MeseCorrente)
        Me.GroupBox3.Controls.Add(Me.Anno)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 121)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(298, 59)
        Me.GroupBox3.TabIndex = 271
        Me.GroupBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(5, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(287, 16)
        Me.Label4.TabIndex = 263
        Me.Label4.Text = "Selezione Mese"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Stampa, Me.TipologieMenu, Me.DipendentiMenu})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 279
        Me.MenuStrip2.Text = "MenuStrip2"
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
        'Stampa
        '
        Me.Stampa.AutoSize = False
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
        'TipologieMenu
        '
        Me.TipologieMenu.AutoSize = False
        Me.TipologieMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabellaTipologieToolStripMenuItem, Me.AggiornaTipologieMeseToolStripMenuItem})
        Me.TipologieMenu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipologieMenu.ForeColor = System.Drawing.Color.Black
        Me.TipologieMenu.Image = CType(resources.GetObject("TipologieMenu.Image"), System.Drawing.Image)
        Me.TipologieMenu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TipologieMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TipologieMenu.Name = "TipologieMenu"
        Me.TipologieMenu.Size = New System.Drawing.Size(80, 50)
        Me.TipologieMenu.Text = "Tipologie"
        Me.TipologieMenu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TipologieMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabellaTipologieToolStripMenuItem
        '
        Me.TabellaTipologieToolStripMenuItem.Name = "TabellaTipologieToolStripMenuItem"
        Me.TabellaTipologieToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TabellaTipologieToolStripMenuItem.Text = "Tabella Tipologie"
        '
        'AggiornaTipologieMeseToolStripMenuItem
        '
        Me.AggiornaTipologieMeseToolStripMenuItem.Name = "AggiornaTipologieMeseToolStripMenuItem"
        Me.AggiornaTipologieMeseToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.AggiornaTipologieMeseToolStripMenuItem.Text = "Aggiorna Tipologie Mese"
        '
        'DipendentiMenu
        '
        Me.DipendentiMenu.AutoSize = False
        Me.DipendentiMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiungiDipendenteAMeseToolStripMenuItem, Me.RimuoviDipendenteDaMeseToolStripMenuItem})
        Me.DipendentiMenu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipendentiMenu.ForeColor = System.Drawing.Color.Black
        Me.DipendentiMenu.Image = CType(resources.GetObject("DipendentiMenu.Image"), System.Drawing.Image)
        Me.DipendentiMenu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DipendentiMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DipendentiMenu.Name = "DipendentiMenu"
        Me.DipendentiMenu.Size = New System.Drawing.Size(80, 50)
        Me.DipendentiMenu.Text = "Dipendenti"
        Me.DipendentiMenu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DipendentiMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AggiungiDipendenteAMeseToolStripMenuItem
        '
        Me.AggiungiDipendenteAMeseToolStripMenuItem.Name = "AggiungiDipendenteAMeseToolStripMenuItem"
        Me.AggiungiDipendenteAMeseToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.AggiungiDipendenteAMeseToolStripMenuItem.Text = "Aggiungi dipendente a mese"
        '
        'RimuoviDipendenteDaMeseToolStripMenuItem
        '
        Me.RimuoviDipendenteDaMeseToolStripMenuItem.Name = "RimuoviDipendenteDaMeseToolStripMenuItem"
        Me.RimuoviDipendenteDaMeseToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.RimuoviDipendenteDaMeseToolStripMenuItem.Text = "Rimuovi dipendente da mese"
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1266, 6)
        Me.ProgressBarMenu.TabIndex = 280
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(857, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(345, 43)
        Me.LabelMenuTitolo.TabIndex = 295
        Me.LabelMenuTitolo.Text = "» diario presenze ..."
        '
        'F_DiarioPresenze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_DiarioPresenze"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diario Presenze"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GrigliaRiepilogoTMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.GrigliaRiepilogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CreaSalvaMese As System.Windows.Forms.Button
    Friend WithEvents Mese As System.Windows.Forms.ComboBox
    Friend WithEvents Anno As System.Windows.Forms.ComboBox
    Friend WithEvents MeseCorrente As System.Windows.Forms.Button
    Friend WithEvents TimerProgressBar As System.Windows.Forms.Timer
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CancellaMese As System.Windows.Forms.Button
    Friend WithEvents GrigliaRiepilogo As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAnno As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColoreDomenica As System.Windows.Forms.TextBox
    Friend WithEvents ColoreSabato As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipologieMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DipendentiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents TabellaTipologieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AggiornaTipologieMeseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AggiungiDipendenteAMeseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RimuoviDipendenteDaMeseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrigliaRiepilogoTMP As System.Windows.Forms.DataGridView
End Class
