<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Memo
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Memo))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.NumeroAllegatiMemo = New System.Windows.Forms.TextBox()
        Me.Eseguita = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Data = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.IndiceMemo = New System.Windows.Forms.TextBox()
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.Allegati = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.ImmagineAllegati0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegati1 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAllegati = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineCancella1 = New System.Windows.Forms.PictureBox()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.GroupBox3.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.MenuStrip2.SuspendLayout
        CType(Me.ImmagineAllegati0,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ImmagineAllegati1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ImmagineAllegati,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ImmagineCancella0,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ImmagineCancella1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NumeroAllegatiMemo)
        Me.GroupBox3.Controls.Add(Me.Eseguita)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox3.Location = New System.Drawing.Point(164, 54)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(434, 38)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = false
        '
        'NumeroAllegatiMemo
        '
        Me.NumeroAllegatiMemo.BackColor = System.Drawing.Color.White
        Me.NumeroAllegatiMemo.Location = New System.Drawing.Point(196, 12)
        Me.NumeroAllegatiMemo.Name = "NumeroAllegatiMemo"
        Me.NumeroAllegatiMemo.Size = New System.Drawing.Size(30, 21)
        Me.NumeroAllegatiMemo.TabIndex = 13
        Me.NumeroAllegatiMemo.Visible = false
        '
        'Eseguita
        '
        Me.Eseguita.AutoSize = true
        Me.Eseguita.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Eseguita.ForeColor = System.Drawing.Color.Black
        Me.Eseguita.Location = New System.Drawing.Point(7, 14)
        Me.Eseguita.Name = "Eseguita"
        Me.Eseguita.Size = New System.Drawing.Size(75, 19)
        Me.Eseguita.TabIndex = 0
        Me.Eseguita.TabStop = false
        Me.Eseguita.Text = "Eseguita"
        Me.Eseguita.UseVisualStyleBackColor = true
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Data)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox2.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(156, 38)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = false
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(13, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 15)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Data:"
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.SystemColors.Info
        Me.Data.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Data.Location = New System.Drawing.Point(51, 12)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(100, 21)
        Me.Data.TabIndex = 0
        Me.Data.TabStop = false
        Me.Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.IndiceMemo)
        Me.GroupBox4.Controls.Add(Me.Descrizione)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox4.Location = New System.Drawing.Point(4, 89)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(594, 359)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = false
        '
        'IndiceMemo
        '
        Me.IndiceMemo.BackColor = System.Drawing.Color.Red
        Me.IndiceMemo.Location = New System.Drawing.Point(215, 108)
        Me.IndiceMemo.Name = "IndiceMemo"
        Me.IndiceMemo.Size = New System.Drawing.Size(30, 21)
        Me.IndiceMemo.TabIndex = 12
        Me.IndiceMemo.Visible = false
        '
        'Descrizione
        '
        Me.Descrizione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top  _
            Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Descrizione.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Descrizione.Location = New System.Drawing.Point(4, 12)
        Me.Descrizione.Multiline = true
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Descrizione.Size = New System.Drawing.Size(585, 343)
        Me.Descrizione.TabIndex = 0
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = false
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252,Byte),Integer), CType(CType(252,Byte),Integer), CType(CType(252,Byte),Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.Allegati, Me.SalvaMemo, Me.CancellaMemo})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(603, 50)
        Me.MenuStrip2.TabIndex = 283
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Chiudi
        '
        Me.Chiudi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Chiudi.AutoSize = false
        Me.Chiudi.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Chiudi.ForeColor = System.Drawing.Color.Black
        Me.Chiudi.Image = CType(resources.GetObject("Chiudi.Image"),System.Drawing.Image)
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
        Me.Allegati.AutoSize = false
        Me.Allegati.Enabled = false
        Me.Allegati.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Allegati.ForeColor = System.Drawing.Color.Black
        Me.Allegati.Image = CType(resources.GetObject("Allegati.Image"),System.Drawing.Image)
        Me.Allegati.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Allegati.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Allegati.Name = "Allegati"
        Me.Allegati.Size = New System.Drawing.Size(80, 50)
        Me.Allegati.Text = "Allegati ..."
        Me.Allegati.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Allegati.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SalvaMemo
        '
        Me.SalvaMemo.AutoSize = false
        Me.SalvaMemo.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SalvaMemo.ForeColor = System.Drawing.Color.Black
        Me.SalvaMemo.Image = CType(resources.GetObject("SalvaMemo.Image"),System.Drawing.Image)
        Me.SalvaMemo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SalvaMemo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SalvaMemo.Name = "SalvaMemo"
        Me.SalvaMemo.Size = New System.Drawing.Size(80, 50)
        Me.SalvaMemo.Text = "Crea"
        Me.SalvaMemo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SalvaMemo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CancellaMemo
        '
        Me.CancellaMemo.AutoSize = false
        Me.CancellaMemo.Enabled = false
        Me.CancellaMemo.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CancellaMemo.ForeColor = System.Drawing.Color.Black
        Me.CancellaMemo.Image = CType(resources.GetObject("CancellaMemo.Image"),System.Drawing.Image)
        Me.CancellaMemo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancellaMemo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CancellaMemo.Name = "CancellaMemo"
        Me.CancellaMemo.Size = New System.Drawing.Size(80, 50)
        Me.CancellaMemo.Text = "Cancella"
        Me.CancellaMemo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancellaMemo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = true
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252,Byte),Integer), CType(CType(252,Byte),Integer), CType(CType(252,Byte),Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(240,Byte),Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(348, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(192, 43)
        Me.LabelMenuTitolo.TabIndex = 300
        Me.LabelMenuTitolo.Text = "» memo ..."
        '
        'ImmagineAllegati0
        '
        Me.ImmagineAllegati0.Image = CType(resources.GetObject("ImmagineAllegati0.Image"),System.Drawing.Image)
        Me.ImmagineAllegati0.Location = New System.Drawing.Point(357, 13)
        Me.ImmagineAllegati0.Name = "ImmagineAllegati0"
        Me.ImmagineAllegati0.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati0.TabIndex = 303
        Me.ImmagineAllegati0.TabStop = false
        Me.ImmagineAllegati0.Visible = false
        '
        'ImmagineAllegati1
        '
        Me.ImmagineAllegati1.Image = CType(resources.GetObject("ImmagineAllegati1.Image"),System.Drawing.Image)
        Me.ImmagineAllegati1.Location = New System.Drawing.Point(314, 13)
        Me.ImmagineAllegati1.Name = "ImmagineAllegati1"
        Me.ImmagineAllegati1.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati1.TabIndex = 302
        Me.ImmagineAllegati1.TabStop = false
        Me.ImmagineAllegati1.Visible = false
        '
        'ImmagineAllegati
        '
        Me.ImmagineAllegati.Image = CType(resources.GetObject("ImmagineAllegati.Image"),System.Drawing.Image)
        Me.ImmagineAllegati.Location = New System.Drawing.Point(272, 13)
        Me.ImmagineAllegati.Name = "ImmagineAllegati"
        Me.ImmagineAllegati.Size = New System.Drawing.Size(37, 30)
        Me.ImmagineAllegati.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAllegati.TabIndex = 301
        Me.ImmagineAllegati.TabStop = false
        Me.ImmagineAllegati.Visible = false
        '
        'ImmagineCancella0
        '
        Me.ImmagineCancella0.Image = CType(resources.GetObject("ImmagineCancella0.Image"),System.Drawing.Image)
        Me.ImmagineCancella0.Location = New System.Drawing.Point(440, 13)
        Me.ImmagineCancella0.Name = "ImmagineCancella0"
        Me.ImmagineCancella0.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella0.TabIndex = 305
        Me.ImmagineCancella0.TabStop = false
        Me.ImmagineCancella0.Visible = false
        '
        'ImmagineCancella1
        '
        Me.ImmagineCancella1.Image = CType(resources.GetObject("ImmagineCancella1.Image"),System.Drawing.Image)
        Me.ImmagineCancella1.Location = New System.Drawing.Point(400, 13)
        Me.ImmagineCancella1.Name = "ImmagineCancella1"
        Me.ImmagineCancella1.Size = New System.Drawing.Size(34, 32)
        Me.ImmagineCancella1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCancella1.TabIndex = 304
        Me.ImmagineCancella1.TabStop = false
        Me.ImmagineCancella1.Visible = false
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(605, 6)
        Me.ProgressBarMenu.TabIndex = 306
        '
        'F_Memo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 452)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.ImmagineCancella0)
        Me.Controls.Add(Me.ImmagineCancella1)
        Me.Controls.Add(Me.ImmagineAllegati0)
        Me.Controls.Add(Me.ImmagineAllegati1)
        Me.Controls.Add(Me.ImmagineAllegati)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.Name = "F_Memo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memo"
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.MenuStrip2.ResumeLayout(false)
        Me.MenuStrip2.PerformLayout
        CType(Me.ImmagineAllegati0,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ImmagineAllegati1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ImmagineAllegati,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ImmagineCancella0,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ImmagineCancella1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Descrizione As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Eseguita As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Data As TextBox
    Friend WithEvents IndiceMemo As TextBox
    Friend WithEvents NumeroAllegatiMemo As TextBox
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents Chiudi As ToolStripMenuItem
    Friend WithEvents LabelMenuTitolo As Label
    Friend WithEvents Allegati As ToolStripMenuItem
    Friend WithEvents ImmagineAllegati0 As PictureBox
    Friend WithEvents ImmagineAllegati1 As PictureBox
    Friend WithEvents ImmagineAllegati As PictureBox
    Friend WithEvents SalvaMemo As ToolStripMenuItem
    Friend WithEvents CancellaMemo As ToolStripMenuItem
    Friend WithEvents ImmagineCancella0 As PictureBox
    Friend WithEvents ImmagineCancella1 As PictureBox
    Friend WithEvents ProgressBarMenu As ProgressBar
End Class
