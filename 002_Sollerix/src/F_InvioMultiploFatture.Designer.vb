<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_InvioMultiploFatture
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer


    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_InvioMultiploFatture))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Invia = New System.Windows.Forms.ToolStripMenuItem()
        Me.Esporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DeselezionaTutti = New System.Windows.Forms.Button()
        Me.DocumentiVisualizzati = New System.Windows.Forms.Label()
        Me.SelezionaTutti = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LabelAlDocumento = New System.Windows.Forms.Label()
        Me.LabelDalDocumento = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.ResetDate = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxFatturato = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SoloDaInviare = New System.Windows.Forms.RadioButton()
        Me.Tutti = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelCodiceFiscale = New System.Windows.Forms.Label()
        Me.LabelPartitaIva = New System.Windows.Forms.Label()
        Me.LabelRagioneSociale = New System.Windows.Forms.Label()
        Me.LabelCodice = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CodiceFiscale = New System.Windows.Forms.TextBox()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.PartitaIva = New System.Windows.Forms.TextBox()
        Me.IndiceAnagrafica = New System.Windows.Forms.ComboBox()
        Me.CodiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.ResetRagioneSociale = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelStampaInCorso = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.SolutionDOC_Hub1 = New Sollerix.com.welretec.SolutionDOC_Hub()
        Me.MenuStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFatturato.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1266, 6)
        Me.ProgressBarMenu.TabIndex = 299
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(450, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(748, 43)
        Me.LabelMenuTitolo.TabIndex = 298
        Me.LabelMenuTitolo.Text = "» invio / esportazione multipla fatture XML ..."
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Invia, Me.Esporta})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 297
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
        'Invia
        '
        Me.Invia.AutoSize = False
        Me.Invia.Enabled = False
        Me.Invia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Invia.ForeColor = System.Drawing.Color.Black
        Me.Invia.Image = CType(resources.GetObject("Invia.Image"), System.Drawing.Image)
        Me.Invia.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Invia.Name = "Invia"
        Me.Invia.Size = New System.Drawing.Size(100, 50)
        Me.Invia.Text = "Invia"
        Me.Invia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Invia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Esporta
        '
        Me.Esporta.AutoSize = False
        Me.Esporta.Enabled = False
        Me.Esporta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esporta.ForeColor = System.Drawing.Color.Black
        Me.Esporta.Image = CType(resources.GetObject("Esporta.Image"), System.Drawing.Image)
        Me.Esporta.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Size = New System.Drawing.Size(80, 50)
        Me.Esporta.Text = "Esporta"
        Me.Esporta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Esporta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DeselezionaTutti)
        Me.GroupBox2.Controls.Add(Me.DocumentiVisualizzati)
        Me.GroupBox2.Controls.Add(Me.SelezionaTutti)
        Me.GroupBox2.Controls.Add(Me.Griglia)
        Me.GroupBox2.Location = New System.Drawing.Point(287, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(973, 628)
        Me.GroupBox2.TabIndex = 300
        Me.GroupBox2.TabStop = False
        '
        'DeselezionaTutti
        '
        Me.DeselezionaTutti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeselezionaTutti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DeselezionaTutti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeselezionaTutti.ForeColor = System.Drawing.Color.Black
        Me.DeselezionaTutti.Image = CType(resources.GetObject("DeselezionaTutti.Image"), System.Drawing.Image)
        Me.DeselezionaTutti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeselezionaTutti.Location = New System.Drawing.Point(907, 12)
        Me.DeselezionaTutti.Name = "DeselezionaTutti"
        Me.DeselezionaTutti.Size = New System.Drawing.Size(21, 21)
        Me.DeselezionaTutti.TabIndex = 205
        Me.DeselezionaTutti.TabStop = False
        Me.DeselezionaTutti.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.DeselezionaTutti.UseVisualStyleBackColor = True
        '
        'DocumentiVisualizzati
        '
        Me.DocumentiVisualizzati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentiVisualizzati.ForeColor = System.Drawing.Color.Gray
        Me.DocumentiVisualizzati.Location = New System.Drawing.Point(8, 13)
        Me.DocumentiVisualizzati.Name = "DocumentiVisualizzati"
        Me.DocumentiVisualizzati.Size = New System.Drawing.Size(874, 15)
        Me.DocumentiVisualizzati.TabIndex = 206
        Me.DocumentiVisualizzati.Text = "Dal"
        '
        'SelezionaTutti
        '
        Me.SelezionaTutti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelezionaTutti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelezionaTutti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelezionaTutti.ForeColor = System.Drawing.Color.Black
        Me.SelezionaTutti.Image = CType(resources.GetObject("SelezionaTutti.Image"), System.Drawing.Image)
        Me.SelezionaTutti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SelezionaTutti.Location = New System.Drawing.Point(927, 12)
        Me.SelezionaTutti.Name = "SelezionaTutti"
        Me.SelezionaTutti.Size = New System.Drawing.Size(21, 21)
        Me.SelezionaTutti.TabIndex = 204
        Me.SelezionaTutti.TabStop = False
        Me.SelezionaTutti.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SelezionaTutti.UseVisualStyleBackColor = True
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeColumns = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Griglia.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Griglia.DefaultCellStyle = DataGridViewCellStyle2
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(4, 34)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Griglia.Size = New System.Drawing.Size(964, 589)
        Me.Griglia.TabIndex = 148
        Me.Griglia.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LabelAlDocumento)
        Me.GroupBox5.Controls.Add(Me.LabelDalDocumento)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Al)
        Me.GroupBox5.Controls.Add(Me.Dal)
        Me.GroupBox5.Controls.Add(Me.ResetDate)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox5.Location = New System.Drawing.Point(4, 53)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(277, 54)
        Me.GroupBox5.TabIndex = 302
        Me.GroupBox5.TabStop = False
        '
        'LabelAlDocumento
        '
        Me.LabelAlDocumento.BackColor = System.Drawing.Color.White
        Me.LabelAlDocumento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelAlDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlDocumento.ForeColor = System.Drawing.Color.Silver
        Me.LabelAlDocumento.Location = New System.Drawing.Point(130, 29)
        Me.LabelAlDocumento.Name = "LabelAlDocumento"
        Me.LabelAlDocumento.Size = New System.Drawing.Size(119, 18)
        Me.LabelAlDocumento.TabIndex = 273
        Me.LabelAlDocumento.Text = "Al ..."
        Me.LabelAlDocumento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDalDocumento
        '
        Me.LabelDalDocumento.BackColor = System.Drawing.Color.White
        Me.LabelDalDocumento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDalDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDalDocumento.ForeColor = System.Drawing.Color.Silver
        Me.LabelDalDocumento.Location = New System.Drawing.Point(6, 29)
        Me.LabelDalDocumento.Name = "LabelDalDocumento"
        Me.LabelDalDocumento.Size = New System.Drawing.Size(118, 18)
        Me.LabelDalDocumento.TabIndex = 272
        Me.LabelDalDocumento.Text = "Dal ..."
        Me.LabelDalDocumento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 15)
        Me.Label1.TabIndex = 265
        Me.Label1.Text = "Periodo"
        '
        'Al
        '
        Me.Al.BackColor = System.Drawing.Color.White
        Me.Al.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Al.Location = New System.Drawing.Point(128, 28)
        Me.Al.Name = "Al"
        Me.Al.Size = New System.Drawing.Size(122, 21)
        Me.Al.TabIndex = 3
        Me.Al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Dal
        '
        Me.Dal.BackColor = System.Drawing.Color.White
        Me.Dal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dal.Location = New System.Drawing.Point(4, 28)
        Me.Dal.Name = "Dal"
        Me.Dal.Size = New System.Drawing.Size(123, 21)
        Me.Dal.TabIndex = 2
        Me.Dal.TabStop = False
        Me.Dal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ResetDate
        '
        Me.ResetDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetDate.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetDate.Image = CType(resources.GetObject("ResetDate.Image"), System.Drawing.Image)
        Me.ResetDate.Location = New System.Drawing.Point(250, 27)
        Me.ResetDate.Name = "ResetDate"
        Me.ResetDate.Size = New System.Drawing.Size(24, 23)
        Me.ResetDate.TabIndex = 143
        Me.ResetDate.TabStop = False
        Me.ResetDate.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.PictureBox2)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox6.Location = New System.Drawing.Point(4, 251)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(277, 430)
        Me.GroupBox6.TabIndex = 305
        Me.GroupBox6.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(9, 367)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(264, 57)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 213
        Me.PictureBox2.TabStop = False
        '
        'GroupBoxFatturato
        '
        Me.GroupBoxFatturato.Controls.Add(Me.Label16)
        Me.GroupBoxFatturato.Controls.Add(Me.SoloDaInviare)
        Me.GroupBoxFatturato.Controls.Add(Me.Tutti)
        Me.GroupBoxFatturato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxFatturato.Location = New System.Drawing.Point(4, 104)
        Me.GroupBoxFatturato.Name = "GroupBoxFatturato"
        Me.GroupBoxFatturato.Size = New System.Drawing.Size(277, 33)
        Me.GroupBoxFatturato.TabIndex = 306
        Me.GroupBoxFatturato.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(126, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(10, 15)
        Me.Label16.TabIndex = 138
        Me.Label16.Text = "/"
        '
        'SoloDaInviare
        '
        Me.SoloDaInviare.AutoSize = True
        Me.SoloDaInviare.Checked = True
        Me.SoloDaInviare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SoloDaInviare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloDaInviare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SoloDaInviare.Location = New System.Drawing.Point(5, 10)
        Me.SoloDaInviare.Name = "SoloDaInviare"
        Me.SoloDaInviare.Size = New System.Drawing.Size(108, 19)
        Me.SoloDaInviare.TabIndex = 1
        Me.SoloDaInviare.TabStop = True
        Me.SoloDaInviare.Text = "Solo da Inviare"
        Me.SoloDaInviare.UseVisualStyleBackColor = True
        '
        'Tutti
        '
        Me.Tutti.AutoSize = True
        Me.Tutti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tutti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tutti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tutti.Location = New System.Drawing.Point(162, 10)
        Me.Tutti.Name = "Tutti"
        Me.Tutti.Size = New System.Drawing.Size(49, 19)
        Me.Tutti.TabIndex = 0
        Me.Tutti.Text = "Tutti"
        Me.Tutti.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelCodiceFiscale)
        Me.GroupBox3.Controls.Add(Me.LabelPartitaIva)
        Me.GroupBox3.Controls.Add(Me.LabelRagioneSociale)
        Me.GroupBox3.Controls.Add(Me.LabelCodice)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.CodiceFiscale)
        Me.GroupBox3.Controls.Add(Me.RagioneSociale)
        Me.GroupBox3.Controls.Add(Me.PartitaIva)
        Me.GroupBox3.Controls.Add(Me.IndiceAnagrafica)
        Me.GroupBox3.Controls.Add(Me.CodiceAnagrafica)
        Me.GroupBox3.Controls.Add(Me.ResetRagioneSociale)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 134)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(277, 77)
        Me.GroupBox3.TabIndex = 303
        Me.GroupBox3.TabStop = False
        '
        'LabelCodiceFiscale
        '
        Me.LabelCodiceFiscale.BackColor = System.Drawing.Color.White
        Me.LabelCodiceFiscale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodiceFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodiceFiscale.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodiceFiscale.Location = New System.Drawing.Point(121, 52)
        Me.LabelCodiceFiscale.Name = "LabelCodiceFiscale"
        Me.LabelCodiceFiscale.Size = New System.Drawing.Size(128, 18)
        Me.LabelCodiceFiscale.TabIndex = 270
        Me.LabelCodiceFiscale.Text = "Codice Fiscale ..."
        Me.LabelCodiceFiscale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPartitaIva
        '
        Me.LabelPartitaIva.BackColor = System.Drawing.Color.White
        Me.LabelPartitaIva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPartitaIva.ForeColor = System.Drawing.Color.Silver
        Me.LabelPartitaIva.Location = New System.Drawing.Point(6, 52)
        Me.LabelPartitaIva.Name = "LabelPartitaIva"
        Me.LabelPartitaIva.Size = New System.Drawing.Size(109, 18)
        Me.LabelPartitaIva.TabIndex = 269
        Me.LabelPartitaIva.Text = "P.Iva ..."
        Me.LabelPartitaIva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.BackColor = System.Drawing.Color.White
        Me.LabelRagioneSociale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSociale.ForeColor = System.Drawing.Color.Silver
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(65, 28)
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(188, 21)
        Me.LabelRagioneSociale.TabIndex = 268
        Me.LabelRagioneSociale.Text = "Ragione Sociale ..."
        Me.LabelRagioneSociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodice
        '
        Me.LabelCodice.BackColor = System.Drawing.Color.White
        Me.LabelCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCodice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodice.ForeColor = System.Drawing.Color.Silver
        Me.LabelCodice.Location = New System.Drawing.Point(6, 28)
        Me.LabelCodice.Name = "LabelCodice"
        Me.LabelCodice.Size = New System.Drawing.Size(56, 21)
        Me.LabelCodice.TabIndex = 267
        Me.LabelCodice.Text = "Codice"
        Me.LabelCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(271, 15)
        Me.Label2.TabIndex = 266
        Me.Label2.Text = "Cliente / Fornitore"
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.BackColor = System.Drawing.Color.White
        Me.CodiceFiscale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscale.Location = New System.Drawing.Point(119, 51)
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(131, 21)
        Me.CodiceFiscale.TabIndex = 145
        '
        'RagioneSociale
        '
        Me.RagioneSociale.BackColor = System.Drawing.Color.White
        Me.RagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale.FormattingEnabled = True
        Me.RagioneSociale.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RagioneSociale.ItemHeight = 15
        Me.RagioneSociale.Location = New System.Drawing.Point(64, 27)
        Me.RagioneSociale.MaxDropDownItems = 30
        Me.RagioneSociale.MaxLength = 255
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(209, 23)
        Me.RagioneSociale.TabIndex = 5
        '
        'PartitaIva
        '
        Me.PartitaIva.BackColor = System.Drawing.Color.White
        Me.PartitaIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartitaIva.Location = New System.Drawing.Point(4, 51)
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Size = New System.Drawing.Size(114, 21)
        Me.PartitaIva.TabIndex = 6
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.BackColor = System.Drawing.Color.Red
        Me.IndiceAnagrafica.FormattingEnabled = True
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(118, 78)
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(48, 23)
        Me.IndiceAnagrafica.TabIndex = 140
        Me.IndiceAnagrafica.TabStop = False
        Me.IndiceAnagrafica.Visible = False
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.BackColor = System.Drawing.Color.White
        Me.CodiceAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(4, 27)
        Me.CodiceAnagrafica.Multiline = True
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(59, 23)
        Me.CodiceAnagrafica.TabIndex = 4
        '
        'ResetRagioneSociale
        '
        Me.ResetRagioneSociale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetRagioneSociale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetRagioneSociale.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetRagioneSociale.Image = CType(resources.GetObject("ResetRagioneSociale.Image"), System.Drawing.Image)
        Me.ResetRagioneSociale.Location = New System.Drawing.Point(250, 50)
        Me.ResetRagioneSociale.Name = "ResetRagioneSociale"
        Me.ResetRagioneSociale.Size = New System.Drawing.Size(24, 23)
        Me.ResetRagioneSociale.TabIndex = 144
        Me.ResetRagioneSociale.TabStop = False
        Me.ResetRagioneSociale.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelStampaInCorso)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(4, 209)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(277, 44)
        Me.GroupBox4.TabIndex = 304
        Me.GroupBox4.TabStop = False
        '
        'LabelStampaInCorso
        '
        Me.LabelStampaInCorso.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStampaInCorso.ForeColor = System.Drawing.Color.Green
        Me.LabelStampaInCorso.Location = New System.Drawing.Point(3, 9)
        Me.LabelStampaInCorso.Name = "LabelStampaInCorso"
        Me.LabelStampaInCorso.Size = New System.Drawing.Size(270, 30)
        Me.LabelStampaInCorso.TabIndex = 142
        Me.LabelStampaInCorso.Text = "Invio documento ... 1 di 50"
        Me.LabelStampaInCorso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelStampaInCorso.Visible = False
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
        '
        'SolutionDOC_Hub1
        '
        Me.SolutionDOC_Hub1.Credentials = Nothing
        Me.SolutionDOC_Hub1.Url = "https://testfe.welretec.com/solutiondoc_hub.asmx"
        Me.SolutionDOC_Hub1.UseDefaultCredentials = False
        '
        'F_InvioMultiploFatture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBoxFatturato)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox6)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_InvioMultiploFatture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invio Multiplo Fatture XML"
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFatturato.ResumeLayout(False)
        Me.GroupBoxFatturato.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Invia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DeselezionaTutti As System.Windows.Forms.Button
    Friend WithEvents DocumentiVisualizzati As System.Windows.Forms.Label
    Friend WithEvents SelezionaTutti As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAlDocumento As System.Windows.Forms.Label
    Friend WithEvents LabelDalDocumento As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents ResetDate As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxFatturato As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SoloDaInviare As System.Windows.Forms.RadioButton
    Friend WithEvents Tutti As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents LabelPartitaIva As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents ResetRagioneSociale As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStampaInCorso As System.Windows.Forms.Label
    Friend WithEvents Esporta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents SolutionDOC_Hub1 As Sollerix.com.welretec.SolutionDOC_Hub
End Class
