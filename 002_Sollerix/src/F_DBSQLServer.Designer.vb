<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DBSQLServer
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows
    'Può essere modificata in Progettazione Windows.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DBSQLServer))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelAggiornamentoDBLocale = New System.Windows.Forms.Label()
        Me.LabelAvanzamento1 = New System.Windows.Forms.Label()
        Me.GroupBoxDataBaseLocali = New System.Windows.Forms.GroupBox()
        Me.DatabaseAccessSelezionato = New System.Windows.Forms.ComboBox()
        Me.CartellaArchivi = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SelezionaPercorso = New System.Windows.Forms.Button()
        Me.EsportainSQLServer = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ImportaInLocale = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PulisciDestinazione = New System.Windows.Forms.Button()
        Me.PercorsoDestinazioneBackup = New System.Windows.Forms.TextBox()
        Me.SelezioneDestinazioneBackup = New System.Windows.Forms.Button()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.LabelAvanzamento2 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PulisciNomeBackup = New System.Windows.Forms.Button()
        Me.NomeBackup = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GrigliaTabelle = New System.Windows.Forms.DataGridView()
        Me.RecordTotaliDaEsportare = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxDataBaseLocali.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GrigliaTabelle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelAggiornamentoDBLocale)
        Me.GroupBox2.Controls.Add(Me.LabelAvanzamento1)
        Me.GroupBox2.Controls.Add(Me.GroupBoxDataBaseLocali)
        Me.GroupBox2.Controls.Add(Me.EsportainSQLServer)
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 204)
        Me.GroupBox2.TabIndex = 198
        Me.GroupBox2.TabStop = False
        '
        'LabelAggiornamentoDBLocale
        '
        Me.LabelAggiornamentoDBLocale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAggiornamentoDBLocale.BackColor = System.Drawing.Color.Transparent
        Me.LabelAggiornamentoDBLocale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAggiornamentoDBLocale.ForeColor = System.Drawing.Color.Maroon
        Me.LabelAggiornamentoDBLocale.Location = New System.Drawing.Point(6, 181)
        Me.LabelAggiornamentoDBLocale.Name = "LabelAggiornamentoDBLocale"
        Me.LabelAggiornamentoDBLocale.Size = New System.Drawing.Size(364, 14)
        Me.LabelAggiornamentoDBLocale.TabIndex = 197
        Me.LabelAggiornamentoDBLocale.Text = "Aggiornamento database locale selezionato in corso..."
        Me.LabelAggiornamentoDBLocale.Visible = False
        '
        'LabelAvanzamento1
        '
        Me.LabelAvanzamento1.BackColor = System.Drawing.Color.Transparent
        Me.LabelAvanzamento1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAvanzamento1.ForeColor = System.Drawing.Color.Gray
        Me.LabelAvanzamento1.Location = New System.Drawing.Point(6, 181)
        Me.LabelAvanzamento1.Name = "LabelAvanzamento1"
        Me.LabelAvanzamento1.Size = New System.Drawing.Size(334, 14)
        Me.LabelAvanzamento1.TabIndex = 196
        '
        'GroupBoxDataBaseLocali
        '
        Me.GroupBoxDataBaseLocali.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDataBaseLocali.Controls.Add(Me.DatabaseAccessSelezionato)
        Me.GroupBoxDataBaseLocali.Controls.Add(Me.CartellaArchivi)
        Me.GroupBoxDataBaseLocali.Controls.Add(Me.Label6)
        Me.GroupBoxDataBaseLocali.Controls.Add(Me.SelezionaPercorso)
        Me.GroupBoxDataBaseLocali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDataBaseLocali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxDataBaseLocali.Location = New System.Drawing.Point(6, 7)
        Me.GroupBoxDataBaseLocali.Name = "GroupBoxDataBaseLocali"
        Me.GroupBoxDataBaseLocali.Size = New System.Drawing.Size(364, 84)
        Me.GroupBoxDataBaseLocali.TabIndex = 179
        Me.GroupBoxDataBaseLocali.TabStop = False
        '
        'DatabaseAccessSelezionato
        '
        Me.DatabaseAccessSelezionato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DatabaseAccessSelezionato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DatabaseAccessSelezionato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DatabaseAccessSelezionato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseAccessSelezionato.FormattingEnabled = True
        Me.DatabaseAccessSelezionato.ItemHeight = 15
        Me.DatabaseAccessSelezionato.Location = New System.Drawing.Point(6, 54)
        Me.DatabaseAccessSelezionato.MaxDropDownItems = 10
        Me.DatabaseAccessSelezionato.Name = "DatabaseAccessSelezionato"
        Me.DatabaseAccessSelezionato.Size = New System.Drawing.Size(353, 23)
        Me.DatabaseAccessSelezionato.TabIndex = 199
        Me.DatabaseAccessSelezionato.TabStop = False
        '
        'CartellaArchivi
        '
        Me.CartellaArchivi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CartellaArchivi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CartellaArchivi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CartellaArchivi.Location = New System.Drawing.Point(5, 13)
        Me.CartellaArchivi.MaxLength = 255
        Me.CartellaArchivi.Name = "CartellaArchivi"
        Me.CartellaArchivi.ReadOnly = True
        Me.CartellaArchivi.Size = New System.Drawing.Size(324, 21)
        Me.CartellaArchivi.TabIndex = 180
        Me.CartellaArchivi.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(6, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(353, 14)
        Me.Label6.TabIndex = 198
        Me.Label6.Text = "DATABASE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SelezionaPercorso
        '
        Me.SelezionaPercorso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelezionaPercorso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelezionaPercorso.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelezionaPercorso.Image = CType(resources.GetObject("SelezionaPercorso.Image"), System.Drawing.Image)
        Me.SelezionaPercorso.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SelezionaPercorso.Location = New System.Drawing.Point(329, 12)
        Me.SelezionaPercorso.Name = "SelezionaPercorso"
        Me.SelezionaPercorso.Size = New System.Drawing.Size(30, 23)
        Me.SelezionaPercorso.TabIndex = 190
        Me.SelezionaPercorso.TabStop = False
        Me.SelezionaPercorso.UseVisualStyleBackColor = True
        '
        'EsportainSQLServer
        '
        Me.EsportainSQLServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EsportainSQLServer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EsportainSQLServer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportainSQLServer.Image = CType(resources.GetObject("EsportainSQLServer.Image"), System.Drawing.Image)
        Me.EsportainSQLServer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EsportainSQLServer.Location = New System.Drawing.Point(5, 122)
        Me.EsportainSQLServer.Name = "EsportainSQLServer"
        Me.EsportainSQLServer.Size = New System.Drawing.Size(366, 34)
        Me.EsportainSQLServer.TabIndex = 182
        Me.EsportainSQLServer.TabStop = False
        Me.EsportainSQLServer.Text = "Importa database locale nel database SQL Server"
        Me.EsportainSQLServer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EsportainSQLServer.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 158)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(364, 20)
        Me.ProgressBar1.TabIndex = 184
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ImportaInLocale)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.ProgressBar2)
        Me.GroupBox1.Controls.Add(Me.LabelAvanzamento2)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Location = New System.Drawing.Point(388, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(346, 204)
        Me.GroupBox1.TabIndex = 197
        Me.GroupBox1.TabStop = False
        '
        'ImportaInLocale
        '
        Me.ImportaInLocale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportaInLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportaInLocale.Image = CType(resources.GetObject("ImportaInLocale.Image"), System.Drawing.Image)
        Me.ImportaInLocale.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ImportaInLocale.Location = New System.Drawing.Point(5, 122)
        Me.ImportaInLocale.Name = "ImportaInLocale"
        Me.ImportaInLocale.Size = New System.Drawing.Size(336, 34)
        Me.ImportaInLocale.TabIndex = 177
        Me.ImportaInLocale.TabStop = False
        Me.ImportaInLocale.Text = "Esporta database SQL Server in locale"
        Me.ImportaInLocale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportaInLocale.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.PulisciDestinazione)
        Me.GroupBox6.Controls.Add(Me.PercorsoDestinazioneBackup)
        Me.GroupBox6.Controls.Add(Me.SelezioneDestinazioneBackup)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(334, 57)
        Me.GroupBox6.TabIndex = 257
        Me.GroupBox6.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(5, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(323, 14)
        Me.Label3.TabIndex = 260
        Me.Label3.Text = "PERCORSO DATABASE"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PulisciDestinazione
        '
        Me.PulisciDestinazione.Enabled = False
        Me.PulisciDestinazione.Image = CType(resources.GetObject("PulisciDestinazione.Image"), System.Drawing.Image)
        Me.PulisciDestinazione.Location = New System.Drawing.Point(298, 29)
        Me.PulisciDestinazione.Name = "PulisciDestinazione"
        Me.PulisciDestinazione.Size = New System.Drawing.Size(30, 23)
        Me.PulisciDestinazione.TabIndex = 2
        Me.PulisciDestinazione.UseVisualStyleBackColor = True
        '
        'PercorsoDestinazioneBackup
        '
        Me.PercorsoDestinazioneBackup.BackColor = System.Drawing.Color.White
        Me.PercorsoDestinazioneBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercorsoDestinazioneBackup.Location = New System.Drawing.Point(5, 30)
        Me.PercorsoDestinazioneBackup.Name = "PercorsoDestinazioneBackup"
        Me.PercorsoDestinazioneBackup.ReadOnly = True
        Me.PercorsoDestinazioneBackup.Size = New System.Drawing.Size(260, 21)
        Me.PercorsoDestinazioneBackup.TabIndex = 1
        '
        'SelezioneDestinazioneBackup
        '
        Me.SelezioneDestinazioneBackup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelezioneDestinazioneBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelezioneDestinazioneBackup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SelezioneDestinazioneBackup.Image = CType(resources.GetObject("SelezioneDestinazioneBackup.Image"), System.Drawing.Image)
        Me.SelezioneDestinazioneBackup.Location = New System.Drawing.Point(265, 29)
        Me.SelezioneDestinazioneBackup.Name = "SelezioneDestinazioneBackup"
        Me.SelezioneDestinazioneBackup.Size = New System.Drawing.Size(34, 23)
        Me.SelezioneDestinazioneBackup.TabIndex = 0
        Me.SelezioneDestinazioneBackup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SelezioneDestinazioneBackup.UseVisualStyleBackColor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(6, 158)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(334, 20)
        Me.ProgressBar2.TabIndex = 200
        '
        'LabelAvanzamento2
        '
        Me.LabelAvanzamento2.BackColor = System.Drawing.Color.Transparent
        Me.LabelAvanzamento2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAvanzamento2.ForeColor = System.Drawing.Color.Gray
        Me.LabelAvanzamento2.Location = New System.Drawing.Point(6, 181)
        Me.LabelAvanzamento2.Name = "LabelAvanzamento2"
        Me.LabelAvanzamento2.Size = New System.Drawing.Size(334, 14)
        Me.LabelAvanzamento2.TabIndex = 201
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.PulisciNomeBackup)
        Me.GroupBox5.Controls.Add(Me.NomeBackup)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 61)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(334, 57)
        Me.GroupBox5.TabIndex = 258
        Me.GroupBox5.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(5, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 14)
        Me.Label2.TabIndex = 200
        Me.Label2.Text = "NOME DATABASE DA CREARE"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PulisciNomeBackup
        '
        Me.PulisciNomeBackup.Enabled = False
        Me.PulisciNomeBackup.Image = CType(resources.GetObject("PulisciNomeBackup.Image"), System.Drawing.Image)
        Me.PulisciNomeBackup.Location = New System.Drawing.Point(298, 29)
        Me.PulisciNomeBackup.Name = "PulisciNomeBackup"
        Me.PulisciNomeBackup.Size = New System.Drawing.Size(30, 23)
        Me.PulisciNomeBackup.TabIndex = 2
        Me.PulisciNomeBackup.UseVisualStyleBackColor = True
        '
        'NomeBackup
        '
        Me.NomeBackup.BackColor = System.Drawing.Color.White
        Me.NomeBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeBackup.Location = New System.Drawing.Point(5, 30)
        Me.NomeBackup.Name = "NomeBackup"
        Me.NomeBackup.Size = New System.Drawing.Size(293, 21)
        Me.NomeBackup.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(900, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 14)
        Me.Label1.TabIndex = 199
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GrigliaTabelle)
        Me.GroupBox3.Location = New System.Drawing.Point(903, 76)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(292, 199)
        Me.GroupBox3.TabIndex = 258
        Me.GroupBox3.TabStop = False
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
        Me.GrigliaTabelle.Location = New System.Drawing.Point(9, 14)
        Me.GrigliaTabelle.MultiSelect = False
        Me.GrigliaTabelle.Name = "GrigliaTabelle"
        Me.GrigliaTabelle.RowHeadersVisible = False
        Me.GrigliaTabelle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaTabelle.Size = New System.Drawing.Size(275, 178)
        Me.GrigliaTabelle.TabIndex = 2
        Me.GrigliaTabelle.TabStop = False
        '
        'RecordTotaliDaEsportare
        '
        Me.RecordTotaliDaEsportare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordTotaliDaEsportare.Location = New System.Drawing.Point(903, 42)
        Me.RecordTotaliDaEsportare.Name = "RecordTotaliDaEsportare"
        Me.RecordTotaliDaEsportare.Size = New System.Drawing.Size(70, 21)
        Me.RecordTotaliDaEsportare.TabIndex = 259
        Me.RecordTotaliDaEsportare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'F_DBSQLServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 210)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RecordTotaliDaEsportare)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_DBSQLServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DataBase SQL Server"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxDataBaseLocali.ResumeLayout(False)
        Me.GroupBoxDataBaseLocali.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GrigliaTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAggiornamentoDBLocale As System.Windows.Forms.Label
    Friend WithEvents LabelAvanzamento1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDataBaseLocali As System.Windows.Forms.GroupBox
    Friend WithEvents CartellaArchivi As System.Windows.Forms.TextBox
    Friend WithEvents SelezionaPercorso As System.Windows.Forms.Button
    Friend WithEvents EsportainSQLServer As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ImportaInLocale As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PulisciDestinazione As System.Windows.Forms.Button
    Friend WithEvents PercorsoDestinazioneBackup As System.Windows.Forms.TextBox
    Friend WithEvents SelezioneDestinazioneBackup As System.Windows.Forms.Button
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelAvanzamento2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PulisciNomeBackup As System.Windows.Forms.Button
    Friend WithEvents NomeBackup As System.Windows.Forms.TextBox
    Friend WithEvents DatabaseAccessSelezionato As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GrigliaTabelle As System.Windows.Forms.DataGridView
    Friend WithEvents RecordTotaliDaEsportare As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
