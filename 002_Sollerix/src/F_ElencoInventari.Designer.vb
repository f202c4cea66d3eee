<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ElencoInventari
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

    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ElencoInventari))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.LabelDal = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.ResetDate = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.InformazioneEsportazione = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DelimitatorePuntoeVirgola = New System.Windows.Forms.RadioButton()
        Me.DelimitatoreTab = New System.Windows.Forms.RadioButton()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelAl)
        Me.GroupBox2.Controls.Add(Me.LabelDal)
        Me.GroupBox2.Controls.Add(Me.Al)
        Me.GroupBox2.Controls.Add(Me.Dal)
        Me.GroupBox2.Controls.Add(Me.ResetDate)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 40)
        Me.GroupBox2.TabIndex = 173
        Me.GroupBox2.TabStop = False
        '
        'LabelAl
        '
        Me.LabelAl.BackColor = System.Drawing.Color.White
        Me.LabelAl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelAl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAl.ForeColor = System.Drawing.Color.Silver
        Me.LabelAl.Location = New System.Drawing.Point(88, 14)
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Size = New System.Drawing.Size(76, 18)
        Me.LabelAl.TabIndex = 275
        Me.LabelAl.Text = "Al ..."
        Me.LabelAl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDal
        '
        Me.LabelDal.BackColor = System.Drawing.Color.White
        Me.LabelDal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelDal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDal.ForeColor = System.Drawing.Color.Silver
        Me.LabelDal.Location = New System.Drawing.Point(6, 14)
        Me.LabelDal.Name = "LabelDal"
        Me.LabelDal.Size = New System.Drawing.Size(77, 18)
        Me.LabelDal.TabIndex = 274
        Me.LabelDal.Text = "Dal ..."
        Me.LabelDal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Al
        '
        Me.Al.BackColor = System.Drawing.Color.White
        Me.Al.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Al.Location = New System.Drawing.Point(86, 13)
        Me.Al.Name = "Al"
        Me.Al.Size = New System.Drawing.Size(79, 21)
        Me.Al.TabIndex = 3
        Me.Al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Dal
        '
        Me.Dal.BackColor = System.Drawing.Color.White
        Me.Dal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dal.Location = New System.Drawing.Point(5, 13)
        Me.Dal.Name = "Dal"
        Me.Dal.Size = New System.Drawing.Size(79, 21)
        Me.Dal.TabIndex = 2
        Me.Dal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ResetDate
        '
        Me.ResetDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetDate.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ResetDate.Image = CType(resources.GetObject("ResetDate.Image"), System.Drawing.Image)
        Me.ResetDate.Location = New System.Drawing.Point(165, 12)
        Me.ResetDate.Name = "ResetDate"
        Me.ResetDate.Size = New System.Drawing.Size(23, 23)
        Me.ResetDate.TabIndex = 143
        Me.ResetDate.TabStop = False
        Me.ResetDate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Indice)
        Me.GroupBox1.Controls.Add(Me.Griglia)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox1.Location = New System.Drawing.Point(4, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1255, 589)
        Me.GroupBox1.TabIndex = 174
        Me.GroupBox1.TabStop = False
        '
        'Indice
        '
        Me.Indice.BackColor = System.Drawing.SystemColors.Info
        Me.Indice.Location = New System.Drawing.Point(71, 138)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(39, 21)
        Me.Indice.TabIndex = 148
        Me.Indice.Visible = False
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
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(4, 12)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(1246, 572)
        Me.Griglia.TabIndex = 147
        Me.Griglia.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.InformazioneEsportazione)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.DelimitatorePuntoeVirgola)
        Me.GroupBox8.Controls.Add(Me.DelimitatoreTab)
        Me.GroupBox8.Controls.Add(Me.Esporta)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(7, 710)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(389, 47)
        Me.GroupBox8.TabIndex = 260
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Visible = False
        '
        'InformazioneEsportazione
        '
        Me.InformazioneEsportazione.BackColor = System.Drawing.SystemColors.Control
        Me.InformazioneEsportazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InformazioneEsportazione.Image = CType(resources.GetObject("InformazioneEsportazione.Image"), System.Drawing.Image)
        Me.InformazioneEsportazione.Location = New System.Drawing.Point(367, 12)
        Me.InformazioneEsportazione.Name = "InformazioneEsportazione"
        Me.InformazioneEsportazione.Size = New System.Drawing.Size(18, 18)
        Me.InformazioneEsportazione.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InformazioneEsportazione.TabIndex = 207
        Me.InformazioneEsportazione.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(2, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 13)
        Me.Label30.TabIndex = 206
        Me.Label30.Text = "Delimitatore:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(123, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(10, 15)
        Me.Label29.TabIndex = 205
        Me.Label29.Text = "/"
        '
        'DelimitatorePuntoeVirgola
        '
        Me.DelimitatorePuntoeVirgola.AutoSize = True
        Me.DelimitatorePuntoeVirgola.BackColor = System.Drawing.SystemColors.Control
        Me.DelimitatorePuntoeVirgola.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DelimitatorePuntoeVirgola.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelimitatorePuntoeVirgola.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DelimitatorePuntoeVirgola.Location = New System.Drawing.Point(138, 13)
        Me.DelimitatorePuntoeVirgola.Name = "DelimitatorePuntoeVirgola"
        Me.DelimitatorePuntoeVirgola.Size = New System.Drawing.Size(98, 18)
        Me.DelimitatorePuntoeVirgola.TabIndex = 169
        Me.DelimitatorePuntoeVirgola.Text = "Punto e Virgola"
        Me.DelimitatorePuntoeVirgola.UseVisualStyleBackColor = False
        '
        'DelimitatoreTab
        '
        Me.DelimitatoreTab.AutoSize = True
        Me.DelimitatoreTab.BackColor = System.Drawing.SystemColors.Control
        Me.DelimitatoreTab.Checked = True
        Me.DelimitatoreTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DelimitatoreTab.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelimitatoreTab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DelimitatoreTab.Location = New System.Drawing.Point(83, 13)
        Me.DelimitatoreTab.Name = "DelimitatoreTab"
        Me.DelimitatoreTab.Size = New System.Drawing.Size(42, 18)
        Me.DelimitatoreTab.TabIndex = 168
        Me.DelimitatoreTab.TabStop = True
        Me.DelimitatoreTab.Text = "Tab"
        Me.DelimitatoreTab.UseVisualStyleBackColor = False
        '
        'Esporta
        '
        Me.Esporta.BackColor = System.Drawing.SystemColors.Control
        Me.Esporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Esporta.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esporta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Esporta.Image = CType(resources.GetObject("Esporta.Image"), System.Drawing.Image)
        Me.Esporta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Esporta.Location = New System.Drawing.Point(240, 9)
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Size = New System.Drawing.Size(126, 24)
        Me.Esporta.TabIndex = 166
        Me.Esporta.TabStop = False
        Me.Esporta.Text = "Esporta in "".txt"""
        Me.Esporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Esporta.UseVisualStyleBackColor = True
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.EsportaToolStripMenuItem, Me.Stampa})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 282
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
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.AutoSize = False
        Me.EsportaToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportaToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.EsportaToolStripMenuItem.Image = CType(resources.GetObject("EsportaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EsportaToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EsportaToolStripMenuItem.Name = "EsportaToolStripMenuItem"
        Me.EsportaToolStripMenuItem.Size = New System.Drawing.Size(80, 50)
        Me.EsportaToolStripMenuItem.Text = "Esporta"
        Me.EsportaToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EsportaToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 296
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(850, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(352, 43)
        Me.LabelMenuTitolo.TabIndex = 297
        Me.LabelMenuTitolo.Text = "» elenco inventari ..."
        '
        'F_ElencoInventari
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 686)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(1280, 725)
        Me.Name = "F_ElencoInventari"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco Inventari"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.InformazioneEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents ResetDate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
End Class
