<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ContatoreFE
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ContatoreFE))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.DocumentiResidui = New System.Windows.Forms.TextBox()
        Me.DocumentiAccumulati = New System.Windows.Forms.TextBox()
        Me.DocumentiUtilizzati = New System.Windows.Forms.TextBox()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Acquista = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelIntervalloDiRiferimento = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImmagineAcquista0 = New System.Windows.Forms.PictureBox()
        Me.ImmagineAcquista1 = New System.Windows.Forms.PictureBox()
        Me.FatturaPassivaPA1 = New Sollerix.com.welretec.testfppa.FatturaPassivaPA()
        Me.SolutionDOC_Hub1 = New Sollerix.com.welretec.SolutionDOC_Hub()
        Me.InfoDocumentiUtilizzati = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ImmagineAcquista0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineAcquista1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoDocumentiUtilizzati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Griglia)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.GroupBox1.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 356)
        Me.GroupBox1.TabIndex = 308
        Me.GroupBox1.TabStop = False
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeColumns = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Griglia.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(4, 11)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(384, 340)
        Me.Griglia.TabIndex = 158
        Me.Griglia.TabStop = False
        '
        'DocumentiResidui
        '
        Me.DocumentiResidui.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DocumentiResidui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DocumentiResidui.Cursor = System.Windows.Forms.Cursors.Default
        Me.DocumentiResidui.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentiResidui.Location = New System.Drawing.Point(260, 27)
        Me.DocumentiResidui.Name = "DocumentiResidui"
        Me.DocumentiResidui.ReadOnly = True
        Me.DocumentiResidui.Size = New System.Drawing.Size(128, 26)
        Me.DocumentiResidui.TabIndex = 311
        Me.DocumentiResidui.TabStop = False
        Me.DocumentiResidui.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DocumentiAccumulati
        '
        Me.DocumentiAccumulati.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DocumentiAccumulati.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DocumentiAccumulati.Cursor = System.Windows.Forms.Cursors.Default
        Me.DocumentiAccumulati.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentiAccumulati.ForeColor = System.Drawing.Color.Green
        Me.DocumentiAccumulati.Location = New System.Drawing.Point(4, 27)
        Me.DocumentiAccumulati.Name = "DocumentiAccumulati"
        Me.DocumentiAccumulati.ReadOnly = True
        Me.DocumentiAccumulati.Size = New System.Drawing.Size(127, 26)
        Me.DocumentiAccumulati.TabIndex = 312
        Me.DocumentiAccumulati.TabStop = False
        Me.DocumentiAccumulati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DocumentiUtilizzati
        '
        Me.DocumentiUtilizzati.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DocumentiUtilizzati.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DocumentiUtilizzati.Cursor = System.Windows.Forms.Cursors.Default
        Me.DocumentiUtilizzati.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentiUtilizzati.ForeColor = System.Drawing.Color.Goldenrod
        Me.DocumentiUtilizzati.Location = New System.Drawing.Point(132, 27)
        Me.DocumentiUtilizzati.Name = "DocumentiUtilizzati"
        Me.DocumentiUtilizzati.ReadOnly = True
        Me.DocumentiUtilizzati.Size = New System.Drawing.Size(127, 26)
        Me.DocumentiUtilizzati.TabIndex = 313
        Me.DocumentiUtilizzati.TabStop = False
        Me.DocumentiUtilizzati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(443, 6)
        Me.ProgressBarMenu.TabIndex = 316
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(135, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(264, 43)
        Me.LabelMenuTitolo.TabIndex = 315
        Me.LabelMenuTitolo.Text = "» contatore FE"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Acquista})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(400, 50)
        Me.MenuStrip2.TabIndex = 314
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Acquista
        '
        Me.Acquista.AutoSize = False
        Me.Acquista.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Acquista.ForeColor = System.Drawing.Color.Black
        Me.Acquista.Image = CType(resources.GetObject("Acquista.Image"), System.Drawing.Image)
        Me.Acquista.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Acquista.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Acquista.Name = "Acquista"
        Me.Acquista.Size = New System.Drawing.Size(125, 50)
        Me.Acquista.Text = "Acquista Documenti"
        Me.Acquista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Acquista.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.InfoDocumentiUtilizzati)
        Me.GroupBox2.Controls.Add(Me.LabelIntervalloDiRiferimento)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.DocumentiAccumulati)
        Me.GroupBox2.Controls.Add(Me.DocumentiResidui)
        Me.GroupBox2.Controls.Add(Me.DocumentiUtilizzati)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 407)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(392, 77)
        Me.GroupBox2.TabIndex = 317
        Me.GroupBox2.TabStop = False
        '
        'LabelIntervalloDiRiferimento
        '
        Me.LabelIntervalloDiRiferimento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelIntervalloDiRiferimento.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelIntervalloDiRiferimento.ForeColor = System.Drawing.Color.Goldenrod
        Me.LabelIntervalloDiRiferimento.Location = New System.Drawing.Point(4, 57)
        Me.LabelIntervalloDiRiferimento.Name = "LabelIntervalloDiRiferimento"
        Me.LabelIntervalloDiRiferimento.Size = New System.Drawing.Size(384, 15)
        Me.LabelIntervalloDiRiferimento.TabIndex = 315
        Me.LabelIntervalloDiRiferimento.Text = "Intervallo di riferimento per calcolo: 01/01/2018 - 10/01/2019"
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
        Me.Label1.Size = New System.Drawing.Size(385, 15)
        Me.Label1.TabIndex = 314
        Me.Label1.Text = "          Accumulati                        Utilizzati                            Residui" & _
    ""
        '
        'ImmagineAcquista0
        '
        Me.ImmagineAcquista0.Image = CType(resources.GetObject("ImmagineAcquista0.Image"), System.Drawing.Image)
        Me.ImmagineAcquista0.Location = New System.Drawing.Point(304, 3)
        Me.ImmagineAcquista0.Name = "ImmagineAcquista0"
        Me.ImmagineAcquista0.Size = New System.Drawing.Size(33, 30)
        Me.ImmagineAcquista0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAcquista0.TabIndex = 319
        Me.ImmagineAcquista0.TabStop = False
        Me.ImmagineAcquista0.Visible = False
        '
        'ImmagineAcquista1
        '
        Me.ImmagineAcquista1.Image = CType(resources.GetObject("ImmagineAcquista1.Image"), System.Drawing.Image)
        Me.ImmagineAcquista1.Location = New System.Drawing.Point(264, 3)
        Me.ImmagineAcquista1.Name = "ImmagineAcquista1"
        Me.ImmagineAcquista1.Size = New System.Drawing.Size(33, 30)
        Me.ImmagineAcquista1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAcquista1.TabIndex = 318
        Me.ImmagineAcquista1.TabStop = False
        Me.ImmagineAcquista1.Visible = False
        '
        'FatturaPassivaPA1
        '
        Me.FatturaPassivaPA1.Credentials = Nothing
        Me.FatturaPassivaPA1.Url = "https://testfppa.welretec.com/CustomerTest/FatturaPassivaPA.svc"
        Me.FatturaPassivaPA1.UseDefaultCredentials = False
        '
        'SolutionDOC_Hub1
        '
        Me.SolutionDOC_Hub1.Credentials = Nothing
        Me.SolutionDOC_Hub1.Url = "https://testfe.welretec.com/solutiondoc_hub.asmx"
        Me.SolutionDOC_Hub1.UseDefaultCredentials = False
        '
        'InfoDocumentiUtilizzati
        '
        Me.InfoDocumentiUtilizzati.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.InfoDocumentiUtilizzati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InfoDocumentiUtilizzati.Image = CType(resources.GetObject("InfoDocumentiUtilizzati.Image"), System.Drawing.Image)
        Me.InfoDocumentiUtilizzati.Location = New System.Drawing.Point(246, 11)
        Me.InfoDocumentiUtilizzati.Name = "InfoDocumentiUtilizzati"
        Me.InfoDocumentiUtilizzati.Size = New System.Drawing.Size(14, 14)
        Me.InfoDocumentiUtilizzati.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoDocumentiUtilizzati.TabIndex = 316
        Me.InfoDocumentiUtilizzati.TabStop = False
        '
        'F_ContatoreFE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 487)
        Me.Controls.Add(Me.ImmagineAcquista0)
        Me.Controls.Add(Me.ImmagineAcquista1)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(416, 526)
        Me.MinimumSize = New System.Drawing.Size(416, 526)
        Me.Name = "F_ContatoreFE"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contatore FE"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ImmagineAcquista0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineAcquista1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoDocumentiUtilizzati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents DocumentiResidui As System.Windows.Forms.TextBox
    Friend WithEvents DocumentiAccumulati As System.Windows.Forms.TextBox
    Friend WithEvents DocumentiUtilizzati As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelIntervalloDiRiferimento As System.Windows.Forms.Label
    Friend WithEvents Acquista As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineAcquista0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAcquista1 As System.Windows.Forms.PictureBox
    Friend WithEvents FatturaPassivaPA1 As Sollerix.com.welretec.testfppa.FatturaPassivaPA
    Friend WithEvents SolutionDOC_Hub1 As Sollerix.com.welretec.SolutionDOC_Hub
    Friend WithEvents InfoDocumentiUtilizzati As System.Windows.Forms.PictureBox
End Class
