<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CompattazioneDatabase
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_CompattazioneDatabase))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxGrigliaDocumenti = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GrigliaRecordCancellati = New System.Windows.Forms.DataGridView()
        Me.TimerProgressBarEsportazione = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Data = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ScadenzeAutomatiche = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ScadenzeManuali = New System.Windows.Forms.CheckBox()
        Me.NonCancellareScadenzeNonSaldate = New System.Windows.Forms.CheckBox()
        Me.Documenti = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrigliaAllegati = New System.Windows.Forms.DataGridView()
        Me.GrigliaMovimentiArticoli = New System.Windows.Forms.DataGridView()
        Me.ProgressBarMenu = New System.Windows.Forms.ProgressBar()
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Chiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.EseguiCompattazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxGrigliaDocumenti.SuspendLayout()
        CType(Me.GrigliaRecordCancellati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaAllegati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaMovimentiArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.Location = New System.Drawing.Point(7, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(259, 6)
        Me.Panel1.TabIndex = 155
        '
        'GroupBoxGrigliaDocumenti
        '
        Me.GroupBoxGrigliaDocumenti.Controls.Add(Me.Label5)
        Me.GroupBoxGrigliaDocumenti.Controls.Add(Me.GrigliaRecordCancellati)
        Me.GroupBoxGrigliaDocumenti.Location = New System.Drawing.Point(283, 54)
        Me.GroupBoxGrigliaDocumenti.Name = "GroupBoxGrigliaDocumenti"
        Me.GroupBoxGrigliaDocumenti.Size = New System.Drawing.Size(600, 242)
        Me.GroupBoxGrigliaDocumenti.TabIndex = 3
        Me.GroupBoxGrigliaDocumenti.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(3, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(594, 16)
        Me.Label5.TabIndex = 304
        Me.Label5.Text = "Tabelle Ottimizzate / Cancellate ..."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrigliaRecordCancellati
        '
        Me.GrigliaRecordCancellati.AllowUserToAddRows = False
        Me.GrigliaRecordCancellati.AllowUserToDeleteRows = False
        Me.GrigliaRecordCancellati.AllowUserToResizeColumns = False
        Me.GrigliaRecordCancellati.AllowUserToResizeRows = False
        Me.GrigliaRecordCancellati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaRecordCancellati.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaRecordCancellati.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaRecordCancellati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaRecordCancellati.ColumnHeadersVisible = False
        Me.GrigliaRecordCancellati.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaRecordCancellati.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaRecordCancellati.Location = New System.Drawing.Point(3, 28)
        Me.GrigliaRecordCancellati.MultiSelect = False
        Me.GrigliaRecordCancellati.Name = "GrigliaRecordCancellati"
        Me.GrigliaRecordCancellati.RowHeadersVisible = False
        Me.GrigliaRecordCancellati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaRecordCancellati.Size = New System.Drawing.Size(594, 210)
        Me.GrigliaRecordCancellati.TabIndex = 302
        Me.GrigliaRecordCancellati.TabStop = False
        '
        'TimerProgressBarEsportazione
        '
        Me.TimerProgressBarEsportazione.Interval = 1000
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Data)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.ScadenzeAutomatiche)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ScadenzeManuali)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.NonCancellareScadenzeNonSaldate)
        Me.GroupBox2.Controls.Add(Me.Documenti)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(273, 242)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.White
        Me.Data.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data.Location = New System.Drawing.Point(179, 28)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(87, 21)
        Me.Data.TabIndex = 215
        Me.Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 179)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(264, 57)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 214
        Me.PictureBox2.TabStop = False
        '
        'ScadenzeAutomatiche
        '
        Me.ScadenzeAutomatiche.AutoSize = True
        Me.ScadenzeAutomatiche.Checked = True
        Me.ScadenzeAutomatiche.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScadenzeAutomatiche.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ScadenzeAutomatiche.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadenzeAutomatiche.Location = New System.Drawing.Point(8, 68)
        Me.ScadenzeAutomatiche.Name = "ScadenzeAutomatiche"
        Me.ScadenzeAutomatiche.Size = New System.Drawing.Size(157, 19)
        Me.ScadenzeAutomatiche.TabIndex = 164
        Me.ScadenzeAutomatiche.Text = "Scadenze Automatiche"
        Me.ScadenzeAutomatiche.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 15)
        Me.Label4.TabIndex = 163
        Me.Label4.Text = "Documenti antecedenti al:"
        '
        'ScadenzeManuali
        '
        Me.ScadenzeManuali.AutoSize = True
        Me.ScadenzeManuali.Checked = True
        Me.ScadenzeManuali.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScadenzeManuali.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ScadenzeManuali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadenzeManuali.Location = New System.Drawing.Point(8, 93)
        Me.ScadenzeManuali.Name = "ScadenzeManuali"
        Me.ScadenzeManuali.Size = New System.Drawing.Size(129, 19)
        Me.ScadenzeManuali.TabIndex = 161
        Me.ScadenzeManuali.Text = "Scadenze Manuali"
        Me.ScadenzeManuali.UseVisualStyleBackColor = True
        '
        'NonCancellareScadenzeNonSaldate
        '
        Me.NonCancellareScadenzeNonSaldate.AutoSize = True
        Me.NonCancellareScadenzeNonSaldate.Checked = True
        Me.NonCancellareScadenzeNonSaldate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NonCancellareScadenzeNonSaldate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NonCancellareScadenzeNonSaldate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonCancellareScadenzeNonSaldate.Location = New System.Drawing.Point(8, 118)
        Me.NonCancellareScadenzeNonSaldate.Name = "NonCancellareScadenzeNonSaldate"
        Me.NonCancellareScadenzeNonSaldate.Size = New System.Drawing.Size(238, 19)
        Me.NonCancellareScadenzeNonSaldate.TabIndex = 154
        Me.NonCancellareScadenzeNonSaldate.Text = "Non cancellare scadenze non saldate"
        Me.NonCancellareScadenzeNonSaldate.UseVisualStyleBackColor = True
        '
        'Documenti
        '
        Me.Documenti.AutoSize = True
        Me.Documenti.Checked = True
        Me.Documenti.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Documenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Documenti.Enabled = False
        Me.Documenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Documenti.Location = New System.Drawing.Point(8, 33)
        Me.Documenti.Name = "Documenti"
        Me.Documenti.Size = New System.Drawing.Size(15, 14)
        Me.Documenti.TabIndex = 153
        Me.Documenti.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(267, 16)
        Me.Label2.TabIndex = 152
        Me.Label2.Text = "Opzioni di Cancellazione"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrigliaAllegati
        '
        Me.GrigliaAllegati.AllowUserToAddRows = False
        Me.GrigliaAllegati.AllowUserToDeleteRows = False
        Me.GrigliaAllegati.AllowUserToResizeColumns = False
        Me.GrigliaAllegati.AllowUserToResizeRows = False
        Me.GrigliaAllegati.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaAllegati.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaAllegati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaAllegati.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaAllegati.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaAllegati.Location = New System.Drawing.Point(12, 434)
        Me.GrigliaAllegati.MultiSelect = False
        Me.GrigliaAllegati.Name = "GrigliaAllegati"
        Me.GrigliaAllegati.RowHeadersVisible = False
        Me.GrigliaAllegati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaAllegati.Size = New System.Drawing.Size(309, 49)
        Me.GrigliaAllegati.TabIndex = 307
        Me.GrigliaAllegati.TabStop = False
        Me.GrigliaAllegati.Visible = False
        '
        'GrigliaMovimentiArticoli
        '
        Me.GrigliaMovimentiArticoli.AllowUserToAddRows = False
        Me.GrigliaMovimentiArticoli.AllowUserToDeleteRows = False
        Me.GrigliaMovimentiArticoli.AllowUserToResizeColumns = False
        Me.GrigliaMovimentiArticoli.AllowUserToResizeRows = False
        Me.GrigliaMovimentiArticoli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaMovimentiArticoli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaMovimentiArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaMovimentiArticoli.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaMovimentiArticoli.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaMovimentiArticoli.Location = New System.Drawing.Point(12, 345)
        Me.GrigliaMovimentiArticoli.MultiSelect = False
        Me.GrigliaMovimentiArticoli.Name = "GrigliaMovimentiArticoli"
        Me.GrigliaMovimentiArticoli.RowHeadersVisible = False
        Me.GrigliaMovimentiArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaMovimentiArticoli.Size = New System.Drawing.Size(309, 83)
        Me.GrigliaMovimentiArticoli.TabIndex = 311
        Me.GrigliaMovimentiArticoli.TabStop = False
        Me.GrigliaMovimentiArticoli.Visible = False
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1176, 6)
        Me.ProgressBarMenu.TabIndex = 314
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(166, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(659, 43)
        Me.LabelMenuTitolo.TabIndex = 313
        Me.LabelMenuTitolo.Text = "» compattazione / cancellazione dati ..."
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi, Me.EseguiCompattazione})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(887, 50)
        Me.MenuStrip2.TabIndex = 312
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
        'EseguiCompattazione
        '
        Me.EseguiCompattazione.AutoSize = False
        Me.EseguiCompattazione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EseguiCompattazione.ForeColor = System.Drawing.Color.Black
        Me.EseguiCompattazione.Image = CType(resources.GetObject("EseguiCompattazione.Image"), System.Drawing.Image)
        Me.EseguiCompattazione.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EseguiCompattazione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EseguiCompattazione.Name = "EseguiCompattazione"
        Me.EseguiCompattazione.Size = New System.Drawing.Size(130, 50)
        Me.EseguiCompattazione.Text = "Cancella ed Ottimizza"
        Me.EseguiCompattazione.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EseguiCompattazione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'F_CompattazioneDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 300)
        Me.Controls.Add(Me.ProgressBarMenu)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GrigliaMovimentiArticoli)
        Me.Controls.Add(Me.GrigliaAllegati)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxGrigliaDocumenti)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(903, 339)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(903, 339)
        Me.Name = "F_CompattazioneDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compattazione / Cancellazione dati"
        Me.GroupBoxGrigliaDocumenti.ResumeLayout(False)
        CType(Me.GrigliaRecordCancellati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaAllegati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaMovimentiArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxGrigliaDocumenti As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NonCancellareScadenzeNonSaldate As System.Windows.Forms.CheckBox
    Friend WithEvents Documenti As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ScadenzeManuali As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GrigliaRecordCancellati As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ScadenzeAutomatiche As System.Windows.Forms.CheckBox
    Friend WithEvents GrigliaAllegati As System.Windows.Forms.DataGridView
    Friend WithEvents GrigliaMovimentiArticoli As System.Windows.Forms.DataGridView
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EseguiCompattazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Data As System.Windows.Forms.TextBox
End Class
