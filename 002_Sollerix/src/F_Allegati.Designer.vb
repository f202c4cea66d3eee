<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Allegati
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Allegati))
        Me.LabelMessaggio = New System.Windows.Forms.Label()
        Me.ImmagineFile = New System.Windows.Forms.PictureBox()
        Me.ImmagineXML = New System.Windows.Forms.PictureBox()
        Me.ImmagineIMG = New System.Windows.Forms.PictureBox()
        Me.ImmagineTXT = New System.Windows.Forms.PictureBox()
        Me.ImmagineExcel = New System.Windows.Forms.PictureBox()
        Me.ImmagineWord = New System.Windows.Forms.PictureBox()
        Me.ImmaginePDF = New System.Windows.Forms.PictureBox()
        Me.ImmagineTrascinaFile = New System.Windows.Forms.PictureBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SelezionaFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImmagineZip = New System.Windows.Forms.PictureBox()
        Me.ImmagineRar = New System.Windows.Forms.PictureBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.FileSelezionatoFTP = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.StatoConnessioneFTP = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBarSpazioOccupato = New System.Windows.Forms.ProgressBar()
        Me.LabelDimensioneMaxFile = New System.Windows.Forms.Label()
        Me.GroupBoxUploadInCorso = New System.Windows.Forms.GroupBox()
        Me.ProgressBarUpload = New System.Windows.Forms.ProgressBar()
        CType(Me.ImmagineFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineXML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineIMG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineTXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineWord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmaginePDF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineTrascinaFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ImmagineZip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineRar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBoxUploadInCorso.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelMessaggio
        '
        Me.LabelMessaggio.AutoSize = True
        Me.LabelMessaggio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMessaggio.ForeColor = System.Drawing.Color.Gray
        Me.LabelMessaggio.Location = New System.Drawing.Point(10, 386)
        Me.LabelMessaggio.Name = "LabelMessaggio"
        Me.LabelMessaggio.Size = New System.Drawing.Size(168, 15)
        Me.LabelMessaggio.TabIndex = 32
        Me.LabelMessaggio.Text = "Upload in corso, attendere ..."
        Me.LabelMessaggio.Visible = False
        '
        'ImmagineFile
        '
        Me.ImmagineFile.ErrorImage = Nothing
        Me.ImmagineFile.Image = CType(resources.GetObject("ImmagineFile.Image"), System.Drawing.Image)
        Me.ImmagineFile.InitialImage = Nothing
        Me.ImmagineFile.Location = New System.Drawing.Point(304, 120)
        Me.ImmagineFile.Name = "ImmagineFile"
        Me.ImmagineFile.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineFile.TabIndex = 31
        Me.ImmagineFile.TabStop = False
        Me.ImmagineFile.Visible = False
        '
        'ImmagineXML
        '
        Me.ImmagineXML.ErrorImage = Nothing
        Me.ImmagineXML.Image = CType(resources.GetObject("ImmagineXML.Image"), System.Drawing.Image)
        Me.ImmagineXML.InitialImage = Nothing
        Me.ImmagineXML.Location = New System.Drawing.Point(268, 120)
        Me.ImmagineXML.Name = "ImmagineXML"
        Me.ImmagineXML.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineXML.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineXML.TabIndex = 30
        Me.ImmagineXML.TabStop = False
        Me.ImmagineXML.Visible = False
        '
        'ImmagineIMG
        '
        Me.ImmagineIMG.ErrorImage = Nothing
        Me.ImmagineIMG.Image = CType(resources.GetObject("ImmagineIMG.Image"), System.Drawing.Image)
        Me.ImmagineIMG.InitialImage = Nothing
        Me.ImmagineIMG.Location = New System.Drawing.Point(88, 120)
        Me.ImmagineIMG.Name = "ImmagineIMG"
        Me.ImmagineIMG.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineIMG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineIMG.TabIndex = 28
        Me.ImmagineIMG.TabStop = False
        Me.ImmagineIMG.Visible = False
        '
        'ImmagineTXT
        '
        Me.ImmagineTXT.ErrorImage = Nothing
        Me.ImmagineTXT.Image = CType(resources.GetObject("ImmagineTXT.Image"), System.Drawing.Image)
        Me.ImmagineTXT.InitialImage = Nothing
        Me.ImmagineTXT.Location = New System.Drawing.Point(124, 120)
        Me.ImmagineTXT.Name = "ImmagineTXT"
        Me.ImmagineTXT.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineTXT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineTXT.TabIndex = 27
        Me.ImmagineTXT.TabStop = False
        Me.ImmagineTXT.Visible = False
        '
        'ImmagineExcel
        '
        Me.ImmagineExcel.ErrorImage = Nothing
        Me.ImmagineExcel.Image = CType(resources.GetObject("ImmagineExcel.Image"), System.Drawing.Image)
        Me.ImmagineExcel.InitialImage = Nothing
        Me.ImmagineExcel.Location = New System.Drawing.Point(160, 120)
        Me.ImmagineExcel.Name = "ImmagineExcel"
        Me.ImmagineExcel.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineExcel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineExcel.TabIndex = 26
        Me.ImmagineExcel.TabStop = False
        Me.ImmagineExcel.Visible = False
        '
        'ImmagineWord
        '
        Me.ImmagineWord.ErrorImage = Nothing
        Me.ImmagineWord.Image = CType(resources.GetObject("ImmagineWord.Image"), System.Drawing.Image)
        Me.ImmagineWord.InitialImage = Nothing
        Me.ImmagineWord.Location = New System.Drawing.Point(196, 120)
        Me.ImmagineWord.Name = "ImmagineWord"
        Me.ImmagineWord.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineWord.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineWord.TabIndex = 25
        Me.ImmagineWord.TabStop = False
        Me.ImmagineWord.Visible = False
        '
        'ImmaginePDF
        '
        Me.ImmaginePDF.ErrorImage = Nothing
        Me.ImmaginePDF.Image = CType(resources.GetObject("ImmaginePDF.Image"), System.Drawing.Image)
        Me.ImmaginePDF.InitialImage = Nothing
        Me.ImmaginePDF.Location = New System.Drawing.Point(232, 120)
        Me.ImmaginePDF.Name = "ImmaginePDF"
        Me.ImmaginePDF.Size = New System.Drawing.Size(30, 30)
        Me.ImmaginePDF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmaginePDF.TabIndex = 24
        Me.ImmaginePDF.TabStop = False
        Me.ImmaginePDF.Visible = False
        '
        'ImmagineTrascinaFile
        '
        Me.ImmagineTrascinaFile.BackColor = System.Drawing.Color.White
        Me.ImmagineTrascinaFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImmagineTrascinaFile.Image = CType(resources.GetObject("ImmagineTrascinaFile.Image"), System.Drawing.Image)
        Me.ImmagineTrascinaFile.Location = New System.Drawing.Point(243, 259)
        Me.ImmagineTrascinaFile.Name = "ImmagineTrascinaFile"
        Me.ImmagineTrascinaFile.Size = New System.Drawing.Size(65, 87)
        Me.ImmagineTrascinaFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ImmagineTrascinaFile.TabIndex = 23
        Me.ImmagineTrascinaFile.TabStop = False
        Me.ImmagineTrascinaFile.Visible = False
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BackgroundImage = CType(resources.GetObject("ListView1.BackgroundImage"), System.Drawing.Image)
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(7, 9)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(405, 358)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 22
        Me.ListView1.TabStop = False
        Me.ListView1.TileSize = New System.Drawing.Size(350, 25)
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Tile
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Chiudi)
        Me.GroupBox1.Controls.Add(Me.SelezionaFile)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 399)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(405, 67)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'Chiudi
        '
        Me.Chiudi.BackColor = System.Drawing.SystemColors.Control
        Me.Chiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chiudi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chiudi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.Chiudi.Image = CType(resources.GetObject("Chiudi.Image"), System.Drawing.Image)
        Me.Chiudi.Location = New System.Drawing.Point(352, 11)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(48, 51)
        Me.Chiudi.TabIndex = 164
        Me.Chiudi.TabStop = False
        Me.Chiudi.UseVisualStyleBackColor = False
        '
        'SelezionaFile
        '
        Me.SelezionaFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelezionaFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelezionaFile.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelezionaFile.Location = New System.Drawing.Point(5, 11)
        Me.SelezionaFile.Name = "SelezionaFile"
        Me.SelezionaFile.Size = New System.Drawing.Size(347, 51)
        Me.SelezionaFile.TabIndex = 0
        Me.SelezionaFile.Text = "Seleziona file ..."
        Me.SelezionaFile.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ImmagineZip
        '
        Me.ImmagineZip.ErrorImage = Nothing
        Me.ImmagineZip.Image = CType(resources.GetObject("ImmagineZip.Image"), System.Drawing.Image)
        Me.ImmagineZip.InitialImage = Nothing
        Me.ImmagineZip.Location = New System.Drawing.Point(88, 31)
        Me.ImmagineZip.Name = "ImmagineZip"
        Me.ImmagineZip.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineZip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineZip.TabIndex = 33
        Me.ImmagineZip.TabStop = False
        Me.ImmagineZip.Visible = False
        '
        'ImmagineRar
        '
        Me.ImmagineRar.ErrorImage = Nothing
        Me.ImmagineRar.Image = CType(resources.GetObject("ImmagineRar.Image"), System.Drawing.Image)
        Me.ImmagineRar.InitialImage = Nothing
        Me.ImmagineRar.Location = New System.Drawing.Point(124, 31)
        Me.ImmagineRar.Name = "ImmagineRar"
        Me.ImmagineRar.Size = New System.Drawing.Size(30, 30)
        Me.ImmagineRar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineRar.TabIndex = 34
        Me.ImmagineRar.TabStop = False
        Me.ImmagineRar.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(669, 47)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(630, 229)
        Me.ListBox1.TabIndex = 35
        Me.ListBox1.Visible = False
        '
        'FileSelezionatoFTP
        '
        Me.FileSelezionatoFTP.Location = New System.Drawing.Point(669, 282)
        Me.FileSelezionatoFTP.Name = "FileSelezionatoFTP"
        Me.FileSelezionatoFTP.Size = New System.Drawing.Size(249, 20)
        Me.FileSelezionatoFTP.TabIndex = 36
        Me.FileSelezionatoFTP.Visible = False
        '
        'StatoConnessioneFTP
        '
        Me.StatoConnessioneFTP.Location = New System.Drawing.Point(1050, 282)
        Me.StatoConnessioneFTP.Name = "StatoConnessioneFTP"
        Me.StatoConnessioneFTP.Size = New System.Drawing.Size(249, 20)
        Me.StatoConnessioneFTP.TabIndex = 38
        Me.StatoConnessioneFTP.Text = "Disconnesso"
        Me.StatoConnessioneFTP.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 472)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(419, 37)
        Me.StatusStrip1.TabIndex = 39
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(133, 15)
        Me.ToolStripStatusLabel1.Text = " Spazio totale occupato:"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(43, 15)
        Me.ToolStripStatusLabel2.Text = "000000"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ProgressBarSpazioOccupato
        '
        Me.ProgressBarSpazioOccupato.Location = New System.Drawing.Point(2, 493)
        Me.ProgressBarSpazioOccupato.Name = "ProgressBarSpazioOccupato"
        Me.ProgressBarSpazioOccupato.Size = New System.Drawing.Size(415, 13)
        Me.ProgressBarSpazioOccupato.TabIndex = 40
        '
        'LabelDimensioneMaxFile
        '
        Me.LabelDimensioneMaxFile.BackColor = System.Drawing.SystemColors.Control
        Me.LabelDimensioneMaxFile.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelDimensioneMaxFile.ForeColor = System.Drawing.Color.Black
        Me.LabelDimensioneMaxFile.Location = New System.Drawing.Point(294, 475)
        Me.LabelDimensioneMaxFile.Name = "LabelDimensioneMaxFile"
        Me.LabelDimensioneMaxFile.Size = New System.Drawing.Size(118, 17)
        Me.LabelDimensioneMaxFile.TabIndex = 41
        Me.LabelDimensioneMaxFile.Text = "Dim max file: 5"
        Me.LabelDimensioneMaxFile.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBoxUploadInCorso
        '
        Me.GroupBoxUploadInCorso.Controls.Add(Me.ProgressBarUpload)
        Me.GroupBoxUploadInCorso.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxUploadInCorso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxUploadInCorso.Location = New System.Drawing.Point(7, 369)
        Me.GroupBoxUploadInCorso.Name = "GroupBoxUploadInCorso"
        Me.GroupBoxUploadInCorso.Size = New System.Drawing.Size(405, 32)
        Me.GroupBoxUploadInCorso.TabIndex = 42
        Me.GroupBoxUploadInCorso.TabStop = False
        Me.GroupBoxUploadInCorso.Text = "Upload in corso ..."
        Me.GroupBoxUploadInCorso.Visible = False
        '
        'ProgressBarUpload
        '
        Me.ProgressBarUpload.Location = New System.Drawing.Point(5, 16)
        Me.ProgressBarUpload.Name = "ProgressBarUpload"
        Me.ProgressBarUpload.Size = New System.Drawing.Size(394, 10)
        Me.ProgressBarUpload.TabIndex = 41
        '
        'F_Allegati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(419, 509)
        Me.Controls.Add(Me.GroupBoxUploadInCorso)
        Me.Controls.Add(Me.LabelDimensioneMaxFile)
        Me.Controls.Add(Me.ProgressBarSpazioOccupato)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.StatoConnessioneFTP)
        Me.Controls.Add(Me.FileSelezionatoFTP)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ImmagineRar)
        Me.Controls.Add(Me.ImmagineZip)
        Me.Controls.Add(Me.LabelMessaggio)
        Me.Controls.Add(Me.ImmagineFile)
        Me.Controls.Add(Me.ImmagineXML)
        Me.Controls.Add(Me.ImmagineIMG)
        Me.Controls.Add(Me.ImmagineTXT)
        Me.Controls.Add(Me.ImmagineExcel)
        Me.Controls.Add(Me.ImmagineWord)
        Me.Controls.Add(Me.ImmaginePDF)
        Me.Controls.Add(Me.ImmagineTrascinaFile)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "F_Allegati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Allegati"
        CType(Me.ImmagineFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineXML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineIMG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineTXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineWord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmaginePDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineTrascinaFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ImmagineZip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineRar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBoxUploadInCorso.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelMessaggio As System.Windows.Forms.Label
    Friend WithEvents ImmagineFile As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineXML As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIMG As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineTXT As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineExcel As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineWord As System.Windows.Forms.PictureBox
    Friend WithEvents ImmaginePDF As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineTrascinaFile As System.Windows.Forms.PictureBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Chiudi As System.Windows.Forms.Button
    Friend WithEvents SelezionaFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImmagineZip As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRar As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents FileSelezionatoFTP As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatoConnessioneFTP As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBarSpazioOccupato As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelDimensioneMaxFile As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUploadInCorso As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBarUpload As System.Windows.Forms.ProgressBar

End Class
