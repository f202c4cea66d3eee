<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Backup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Backup))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NomeDatabase = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PercorsoDatabase = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PulisciDestinazione = New System.Windows.Forms.Button()
        Me.PercorsoDestinazioneBackup = New System.Windows.Forms.TextBox()
        Me.SelezioneDestinazioneBackup = New System.Windows.Forms.Button()
        Me.LabelAvanzamento2 = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.EseguiBackup = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GrigliaTabelle = New System.Windows.Forms.DataGridView()
        Me.RecordTotaliDaEsportare = New System.Windows.Forms.TextBox()
        Me.CloudCode = New System.Windows.Forms.TextBox()
        Me.NomeDatabaseInCLoud = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PulisciNomeBackup = New System.Windows.Forms.Button()
        Me.NomeBackup = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GrigliaTabelle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NomeDatabase)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PercorsoDatabase)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(522, 68)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Database in Uso:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Database:"
        '
        'NomeDatabase
        '
        Me.NomeDatabase.AutoSize = True
        Me.NomeDatabase.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeDatabase.ForeColor = System.Drawing.Color.Black
        Me.NomeDatabase.Location = New System.Drawing.Point(96, 19)
        Me.NomeDatabase.Name = "NomeDatabase"
        Me.NomeDatabase.Size = New System.Drawing.Size(115, 18)
        Me.NomeDatabase.TabIndex = 3
        Me.NomeDatabase.Text = "NomeDatabase"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Posizione:"
        '
        'PercorsoDatabase
        '
        Me.PercorsoDatabase.AutoSize = True
        Me.PercorsoDatabase.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercorsoDatabase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PercorsoDatabase.Location = New System.Drawing.Point(96, 43)
        Me.PercorsoDatabase.Name = "PercorsoDatabase"
        Me.PercorsoDatabase.Size = New System.Drawing.Size(131, 17)
        Me.PercorsoDatabase.TabIndex = 1
        Me.PercorsoDatabase.Text = "PercorsoDatabase"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PulisciDestinazione)
        Me.GroupBox2.Controls.Add(Me.PercorsoDestinazioneBackup)
        Me.GroupBox2.Controls.Add(Me.SelezioneDestinazioneBackup)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(522, 50)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Percorso Backup"
        '
        'PulisciDestinazione
        '
        Me.PulisciDestinazione.Enabled = False
        Me.PulisciDestinazione.Image = CType(resources.GetObject("PulisciDestinazione.Image"), System.Drawing.Image)
        Me.PulisciDestinazione.Location = New System.Drawing.Point(480, 16)
        Me.PulisciDestinazione.Name = "PulisciDestinazione"
        Me.PulisciDestinazione.Size = New System.Drawing.Size(34, 27)
        Me.PulisciDestinazione.TabIndex = 2
        Me.PulisciDestinazione.UseVisualStyleBackColor = True
        '
        'PercorsoDestinazioneBackup
        '
        Me.PercorsoDestinazioneBackup.BackColor = System.Drawing.Color.White
        Me.PercorsoDestinazioneBackup.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercorsoDestinazioneBackup.Location = New System.Drawing.Point(7, 17)
        Me.PercorsoDestinazioneBackup.Name = "PercorsoDestinazioneBackup"
        Me.PercorsoDestinazioneBackup.ReadOnly = True
        Me.PercorsoDestinazioneBackup.Size = New System.Drawing.Size(439, 25)
        Me.PercorsoDestinazioneBackup.TabIndex = 1
        '
        'SelezioneDestinazioneBackup
        '
        Me.SelezioneDestinazioneBackup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelezioneDestinazioneBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelezioneDestinazioneBackup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SelezioneDestinazioneBackup.Image = CType(resources.GetObject("SelezioneDestinazioneBackup.Image"), System.Drawing.Image)
        Me.SelezioneDestinazioneBackup.Location = New System.Drawing.Point(447, 16)
        Me.SelezioneDestinazioneBackup.Name = "SelezioneDestinazioneBackup"
        Me.SelezioneDestinazioneBackup.Size = New System.Drawing.Size(34, 27)
        Me.SelezioneDestinazioneBackup.TabIndex = 0
        Me.SelezioneDestinazioneBackup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SelezioneDestinazioneBackup.UseVisualStyleBackColor = True
        '
        'LabelAvanzamento2
        '
        Me.LabelAvanzamento2.BackColor = System.Drawing.Color.Transparent
        Me.LabelAvanzamento2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAvanzamento2.ForeColor = System.Drawing.Color.Gray
        Me.LabelAvanzamento2.Location = New System.Drawing.Point(7, 10)
        Me.LabelAvanzamento2.Name = "LabelAvanzamento2"
        Me.LabelAvanzamento2.Size = New System.Drawing.Size(510, 13)
        Me.LabelAvanzamento2.TabIndex = 202
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(4, 26)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(513, 10)
        Me.ProgressBar2.TabIndex = 201
        '
        'EseguiBackup
        '
        Me.EseguiBackup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EseguiBackup.Enabled = False
        Me.EseguiBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EseguiBackup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EseguiBackup.Image = CType(resources.GetObject("EseguiBackup.Image"), System.Drawing.Image)
        Me.EseguiBackup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EseguiBackup.Location = New System.Drawing.Point(6, 222)
        Me.EseguiBackup.Name = "EseguiBackup"
        Me.EseguiBackup.Size = New System.Drawing.Size(522, 45)
        Me.EseguiBackup.TabIndex = 3
        Me.EseguiBackup.Text = "      Esegui Backup"
        Me.EseguiBackup.UseVisualStyleBackColor = True
        '
        'GrigliaTabelle
        '
        Me.GrigliaTabelle.AllowUserToAddRows = False
        Me.GrigliaTabelle.AllowUserToDeleteRows = False
        Me.GrigliaTabelle.AllowUserToResizeColumns = False
        Me.GrigliaTabelle.AllowUserToResizeRows = False
        Me.GrigliaTabelle.BackgroundColor = System.Drawing.Color.LightGray
        Me.GrigliaTabelle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaTabelle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaTabelle.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaTabelle.Location = New System.Drawing.Point(694, 151)
        Me.GrigliaTabelle.MultiSelect = False
        Me.GrigliaTabelle.Name = "GrigliaTabelle"
        Me.GrigliaTabelle.RowHeadersVisible = False
        Me.GrigliaTabelle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaTabelle.Size = New System.Drawing.Size(275, 178)
        Me.GrigliaTabelle.TabIndex = 3
        Me.GrigliaTabelle.TabStop = False
        '
        'RecordTotaliDaEsportare
        '
        Me.RecordTotaliDaEsportare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordTotaliDaEsportare.Location = New System.Drawing.Point(694, 50)
        Me.RecordTotaliDaEsportare.Name = "RecordTotaliDaEsportare"
        Me.RecordTotaliDaEsportare.Size = New System.Drawing.Size(70, 21)
        Me.RecordTotaliDaEsportare.TabIndex = 186
        Me.RecordTotaliDaEsportare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CloudCode
        '
        Me.CloudCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CloudCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloudCode.Location = New System.Drawing.Point(694, 23)
        Me.CloudCode.MaxLength = 255
        Me.CloudCode.Name = "CloudCode"
        Me.CloudCode.ReadOnly = True
        Me.CloudCode.Size = New System.Drawing.Size(293, 21)
        Me.CloudCode.TabIndex = 188
        Me.CloudCode.TabStop = False
        '
        'NomeDatabaseInCLoud
        '
        Me.NomeDatabaseInCLoud.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NomeDatabaseInCLoud.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeDatabaseInCLoud.Location = New System.Drawing.Point(694, 78)
        Me.NomeDatabaseInCLoud.MaxLength = 255
        Me.NomeDatabaseInCLoud.Name = "NomeDatabaseInCLoud"
        Me.NomeDatabaseInCLoud.ReadOnly = True
        Me.NomeDatabaseInCLoud.Size = New System.Drawing.Size(293, 21)
        Me.NomeDatabaseInCLoud.TabIndex = 189
        Me.NomeDatabaseInCLoud.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PulisciNomeBackup)
        Me.GroupBox3.Controls.Add(Me.NomeBackup)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 126)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(522, 50)
        Me.GroupBox3.TabIndex = 203
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Nome Backup"
        '
        'PulisciNomeBackup
        '
        Me.PulisciNomeBackup.Enabled = False
        Me.PulisciNomeBackup.Image = CType(resources.GetObject("PulisciNomeBackup.Image"), System.Drawing.Image)
        Me.PulisciNomeBackup.Location = New System.Drawing.Point(480, 16)
        Me.PulisciNomeBackup.Name = "PulisciNomeBackup"
        Me.PulisciNomeBackup.Size = New System.Drawing.Size(34, 27)
        Me.PulisciNomeBackup.TabIndex = 2
        Me.PulisciNomeBackup.UseVisualStyleBackColor = True
        '
        'NomeBackup
        '
        Me.NomeBackup.BackColor = System.Drawing.Color.White
        Me.NomeBackup.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeBackup.Location = New System.Drawing.Point(7, 17)
        Me.NomeBackup.Name = "NomeBackup"
        Me.NomeBackup.Size = New System.Drawing.Size(472, 25)
        Me.NomeBackup.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelAvanzamento2)
        Me.GroupBox4.Controls.Add(Me.ProgressBar2)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 177)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(522, 42)
        Me.GroupBox4.TabIndex = 204
        Me.GroupBox4.TabStop = False
        '
        'F_Backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 273)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.NomeDatabaseInCLoud)
        Me.Controls.Add(Me.CloudCode)
        Me.Controls.Add(Me.EseguiBackup)
        Me.Controls.Add(Me.RecordTotaliDaEsportare)
        Me.Controls.Add(Me.GrigliaTabelle)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_Backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup Database"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GrigliaTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NomeDatabase As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PercorsoDatabase As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SelezioneDestinazioneBackup As System.Windows.Forms.Button
    Friend WithEvents PercorsoDestinazioneBackup As System.Windows.Forms.TextBox
    Friend WithEvents PulisciDestinazione As System.Windows.Forms.Button
    Friend WithEvents EseguiBackup As System.Windows.Forms.Button
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents GrigliaTabelle As System.Windows.Forms.DataGridView
    Friend WithEvents LabelAvanzamento2 As System.Windows.Forms.Label
    Friend WithEvents RecordTotaliDaEsportare As System.Windows.Forms.TextBox
    Friend WithEvents CloudCode As System.Windows.Forms.TextBox
    Friend WithEvents NomeDatabaseInCLoud As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PulisciNomeBackup As System.Windows.Forms.Button
    Friend WithEvents NomeBackup As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
