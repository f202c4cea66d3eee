Partial Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SelezioneDatabase))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CommandAccedi = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TipoDatabase = New System.Windows.Forms.ComboBox()
        Me.ImmagineDatabase = New System.Windows.Forms.PictureBox()
        Me.Esci = New System.Windows.Forms.Button()
        Me.ImmagineSQLLocale = New System.Windows.Forms.PictureBox()
        Me.ImmagineLocale = New System.Windows.Forms.PictureBox()
        Me.ImmagineCloud = New System.Windows.Forms.PictureBox()
        Me.GroupBoxParametriConnessioneAccess = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DatabaseAccessSelezionato = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CartellaArchivi = New System.Windows.Forms.Label()
        Me.PercorsoBackupArchivi = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.WebBrowserIP = New System.Windows.Forms.WebBrowser()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBoxParametriConnessioneCloud = New System.Windows.Forms.GroupBox()
        Me.StatoDataBaseInCloud = New System.Windows.Forms.Label()
        Me.Connetti = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBoxArchivioInCloud = New System.Windows.Forms.GroupBox()
        Me.LabelPasswordCloud = New System.Windows.Forms.Label()
        Me.LabelCloudCode = New System.Windows.Forms.Label()
        Me.PasswordAccessoCloud = New System.Windows.Forms.TextBox()
        Me.CloudCode = New System.Windows.Forms.ComboBox()
        Me.OttieniCloudCode = New System.Windows.Forms.Label()
        Me.SbloccaPasswordCloud = New System.Windows.Forms.Label()
        Me.GroupBoxParametriConnessioneSQLLocale = New System.Windows.Forms.GroupBox()
        Me.LabelSbloccaCampiSQLServerLocale = New System.Windows.Forms.Label()
        Me.StatoDataBaseSQLLocale = New System.Windows.Forms.Label()
        Me.ConnettiSQLLocale = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBoxDatiConnessioneSQLServerLocale = New System.Windows.Forms.GroupBox()
        Me.LabelPortaSQLLocale = New System.Windows.Forms.Label()
        Me.LabelNomeDatabaseSQLLocale = New System.Windows.Forms.Label()
        Me.LabelPasswordSQLLocale = New System.Windows.Forms.Label()
        Me.LabelUtenteSQLLocale = New System.Windows.Forms.Label()
        Me.LabelIndirizzoSQLLocale = New System.Windows.Forms.Label()
        Me.IndirizzoSQLLocale = New System.Windows.Forms.TextBox()
        Me.UtenteSQLLocale = New System.Windows.Forms.TextBox()
        Me.PortaSQLLocale = New System.Windows.Forms.TextBox()
        Me.PasswordSQLLocale = New System.Windows.Forms.TextBox()
        Me.NomeDatabaseSQLLocale = New System.Windows.Forms.TextBox()
        Me.ElencoFileFtt = New System.Windows.Forms.ListBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Cartelle = New System.Windows.Forms.ListView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ManutenzioneArchiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaNuovoArchivioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioSelezionatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinominaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancellaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OttimizzaERiparaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EseguiBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaArchivioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercorsoArchiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercorsoCartellaArchiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReimpostaPredefinitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.InserisciManualmentePercorsoDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercorsoBackupArchiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReimpostaPredefinitoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.InserisciManualmentePercorsoBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriCartellaDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupAutomaticoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BloccaSezioneManutenzioneArchiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecuperoPasswordCloudToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OttimizzazioneDatabaseCloudSQL = New System.Windows.Forms.ToolStripMenuItem()
        Me.OttimizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinnovaOraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBoxBackupInCorso = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelInfoAccesso = New System.Windows.Forms.Label()
        Me.PanelAggiornamentoInCorso = New System.Windows.Forms.Panel()
        Me.PercentualeAvanzamento = New System.Windows.Forms.Label()
        Me.ProgressBarAggiornamento = New System.Windows.Forms.ProgressBar()
        Me.LabelAggiornamentoInCorso = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerChiudiFormTestConnessioneSQL = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TimerTestConnessioneSQLLocale = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMenuTitolo = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ImmagineDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineSQLLocale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineLocale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineCloud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxParametriConnessioneAccess.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxParametriConnessioneCloud.SuspendLayout()
        Me.GroupBoxArchivioInCloud.SuspendLayout()
        Me.GroupBoxParametriConnessioneSQLLocale.SuspendLayout()
        Me.GroupBoxDatiConnessioneSQLServerLocale.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBoxBackupInCorso.SuspendLayout()
        Me.PanelAggiornamentoInCorso.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.CommandAccedi)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(275, 153)
        Me.GroupBox3.TabIndex = 193
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 16)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "Tipo ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CommandAccedi
        '
        Me.CommandAccedi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandAccedi.Enabled = False
        Me.CommandAccedi.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandAccedi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CommandAccedi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CommandAccedi.Location = New System.Drawing.Point(5, 98)
        Me.CommandAccedi.Name = "CommandAccedi"
        Me.CommandAccedi.Size = New System.Drawing.Size(265, 50)
        Me.CommandAccedi.TabIndex = 194
        Me.CommandAccedi.Text = "Accedi"
        Me.CommandAccedi.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TipoDatabase)
        Me.GroupBox1.Controls.Add(Me.ImmagineDatabase)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 42)
        Me.GroupBox1.TabIndex = 175
        Me.GroupBox1.TabStop = False
        '
        'TipoDatabase
        '
        Me.TipoDatabase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TipoDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoDatabase.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDatabase.FormattingEnabled = True
        Me.TipoDatabase.ItemHeight = 16
        Me.TipoDatabase.Items.AddRange(New Object() {"MS Access", "MS SQL Server", "inCloud"})
        Me.TipoDatabase.Location = New System.Drawing.Point(38, 12)
        Me.TipoDatabase.MaxDropDownItems = 10
        Me.TipoDatabase.Name = "TipoDatabase"
        Me.TipoDatabase.Size = New System.Drawing.Size(219, 24)
        Me.TipoDatabase.TabIndex = 174
        Me.TipoDatabase.TabStop = False
        '
        'ImmagineDatabase
        '
        Me.ImmagineDatabase.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImmagineDatabase.Image = CType(resources.GetObject("ImmagineDatabase.Image"), System.Drawing.Image)
        Me.ImmagineDatabase.Location = New System.Drawing.Point(2, 10)
        Me.ImmagineDatabase.Name = "ImmagineDatabase"
        Me.ImmagineDatabase.Size = New System.Drawing.Size(34, 28)
        Me.ImmagineDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ImmagineDatabase.TabIndex = 196
        Me.ImmagineDatabase.TabStop = False
        '
        'Esci
        '
        Me.Esci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Esci.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esci.Image = CType(resources.GetObject("Esci.Image"), System.Drawing.Image)
        Me.Esci.Location = New System.Drawing.Point(799, 313)
        Me.Esci.Name = "Esci"
        Me.Esci.Size = New System.Drawing.Size(39, 50)
        Me.Esci.TabIndex = 195
        Me.Esci.TabStop = False
        Me.Esci.UseVisualStyleBackColor = True
        Me.Esci.Visible = False
        '
        'ImmagineSQLLocale
        '
        Me.ImmagineSQLLocale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineSQLLocale.Image = CType(resources.GetObject("ImmagineSQLLocale.Image"), System.Drawing.Image)
        Me.ImmagineSQLLocale.Location = New System.Drawing.Point(41, 355)
        Me.ImmagineSQLLocale.Name = "ImmagineSQLLocale"
        Me.ImmagineSQLLocale.Size = New System.Drawing.Size(25, 27)
        Me.ImmagineSQLLocale.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineSQLLocale.TabIndex = 171
        Me.ImmagineSQLLocale.TabStop = False
        '
        'ImmagineLocale
        '
        Me.ImmagineLocale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineLocale.Image = CType(resources.GetObject("ImmagineLocale.Image"), System.Drawing.Image)
        Me.ImmagineLocale.Location = New System.Drawing.Point(10, 356)
        Me.ImmagineLocale.Name = "ImmagineLocale"
        Me.ImmagineLocale.Size = New System.Drawing.Size(26, 26)
        Me.ImmagineLocale.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineLocale.TabIndex = 169
        Me.ImmagineLocale.TabStop = False
        '
        'ImmagineCloud
        '
        Me.ImmagineCloud.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineCloud.Image = CType(resources.GetObject("ImmagineCloud.Image"), System.Drawing.Image)
        Me.ImmagineCloud.Location = New System.Drawing.Point(69, 355)
        Me.ImmagineCloud.Name = "ImmagineCloud"
        Me.ImmagineCloud.Size = New System.Drawing.Size(29, 29)
        Me.ImmagineCloud.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCloud.TabIndex = 154
        Me.ImmagineCloud.TabStop = False
        '
        'GroupBoxParametriConnessioneAccess
        '
        Me.GroupBoxParametriConnessioneAccess.BackColor = System.Drawing.Color.White
        Me.GroupBoxParametriConnessioneAccess.Controls.Add(Me.Label2)
        Me.GroupBoxParametriConnessioneAccess.Controls.Add(Me.GroupBox4)
        Me.GroupBoxParametriConnessioneAccess.Controls.Add(Me.GroupBox7)
        Me.GroupBoxParametriConnessioneAccess.Location = New System.Drawing.Point(286, 19)
        Me.GroupBoxParametriConnessioneAccess.Name = "GroupBoxParametriConnessioneAccess"
        Me.GroupBoxParametriConnessioneAccess.Size = New System.Drawing.Size(397, 153)
        Me.GroupBoxParametriConnessioneAccess.TabIndex = 196
        Me.GroupBoxParametriConnessioneAccess.TabStop = False
        Me.GroupBoxParametriConnessioneAccess.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(389, 16)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "Database / Azienda"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DatabaseAccessSelezionato)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(387, 42)
        Me.GroupBox4.TabIndex = 176
        Me.GroupBox4.TabStop = False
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
        Me.DatabaseAccessSelezionato.Location = New System.Drawing.Point(7, 12)
        Me.DatabaseAccessSelezionato.MaxDropDownItems = 10
        Me.DatabaseAccessSelezionato.Name = "DatabaseAccessSelezionato"
        Me.DatabaseAccessSelezionato.Size = New System.Drawing.Size(374, 23)
        Me.DatabaseAccessSelezionato.TabIndex = 173
        Me.DatabaseAccessSelezionato.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.CartellaArchivi)
        Me.GroupBox7.Controls.Add(Me.PercorsoBackupArchivi)
        Me.GroupBox7.Location = New System.Drawing.Point(5, 63)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(387, 84)
        Me.GroupBox7.TabIndex = 177
        Me.GroupBox7.TabStop = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkGray
        Me.Label7.Location = New System.Drawing.Point(4, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(379, 16)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "Backup"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkGray
        Me.Label6.Location = New System.Drawing.Point(4, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(379, 16)
        Me.Label6.TabIndex = 176
        Me.Label6.Text = "Database"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CartellaArchivi
        '
        Me.CartellaArchivi.BackColor = System.Drawing.Color.White
        Me.CartellaArchivi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CartellaArchivi.ForeColor = System.Drawing.Color.DarkGray
        Me.CartellaArchivi.Location = New System.Drawing.Point(2, 27)
        Me.CartellaArchivi.Name = "CartellaArchivi"
        Me.CartellaArchivi.Size = New System.Drawing.Size(380, 18)
        Me.CartellaArchivi.TabIndex = 170
        Me.CartellaArchivi.Text = "..."
        Me.CartellaArchivi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PercorsoBackupArchivi
        '
        Me.PercorsoBackupArchivi.BackColor = System.Drawing.Color.White
        Me.PercorsoBackupArchivi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercorsoBackupArchivi.ForeColor = System.Drawing.Color.DarkGray
        Me.PercorsoBackupArchivi.Location = New System.Drawing.Point(2, 64)
        Me.PercorsoBackupArchivi.Name = "PercorsoBackupArchivi"
        Me.PercorsoBackupArchivi.Size = New System.Drawing.Size(380, 18)
        Me.PercorsoBackupArchivi.TabIndex = 171
        Me.PercorsoBackupArchivi.Text = "..."
        Me.PercorsoBackupArchivi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.DarkGray
        Me.GroupBox5.Location = New System.Drawing.Point(260, 330)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(385, 80)
        Me.GroupBox5.TabIndex = 265
        Me.GroupBox5.TabStop = False
        '
        'WebBrowserIP
        '
        Me.WebBrowserIP.Location = New System.Drawing.Point(6, 29)
        Me.WebBrowserIP.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserIP.Name = "WebBrowserIP"
        Me.WebBrowserIP.Size = New System.Drawing.Size(225, 56)
        Me.WebBrowserIP.TabIndex = 199
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.WebBrowser1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.WebBrowserIP)
        Me.GroupBox2.Location = New System.Drawing.Point(780, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(238, 154)
        Me.GroupBox2.TabIndex = 200
        Me.GroupBox2.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(6, 91)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(225, 56)
        Me.WebBrowser1.TabIndex = 200
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(4, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 16)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "WEB Brower"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxParametriConnessioneCloud
        '
        Me.GroupBoxParametriConnessioneCloud.BackColor = System.Drawing.Color.White
        Me.GroupBoxParametriConnessioneCloud.Controls.Add(Me.StatoDataBaseInCloud)
        Me.GroupBoxParametriConnessioneCloud.Controls.Add(Me.Connetti)
        Me.GroupBoxParametriConnessioneCloud.Controls.Add(Me.Label4)
        Me.GroupBoxParametriConnessioneCloud.Controls.Add(Me.GroupBoxArchivioInCloud)
        Me.GroupBoxParametriConnessioneCloud.Location = New System.Drawing.Point(420, 462)
        Me.GroupBoxParametriConnessioneCloud.Name = "GroupBoxParametriConnessioneCloud"
        Me.GroupBoxParametriConnessioneCloud.Size = New System.Drawing.Size(397, 153)
        Me.GroupBoxParametriConnessioneCloud.TabIndex = 201
        Me.GroupBoxParametriConnessioneCloud.TabStop = False
        Me.GroupBoxParametriConnessioneCloud.Visible = False
        '
        'StatoDataBaseInCloud
        '
        Me.StatoDataBaseInCloud.BackColor = System.Drawing.Color.White
        Me.StatoDataBaseInCloud.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoDataBaseInCloud.ForeColor = System.Drawing.Color.DimGray
        Me.StatoDataBaseInCloud.Location = New System.Drawing.Point(9, 88)
        Me.StatoDataBaseInCloud.Name = "StatoDataBaseInCloud"
        Me.StatoDataBaseInCloud.Size = New System.Drawing.Size(377, 30)
        Me.StatoDataBaseInCloud.TabIndex = 165
        Me.StatoDataBaseInCloud.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Connetti
        '
        Me.Connetti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Connetti.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Connetti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Connetti.Image = CType(resources.GetObject("Connetti.Image"), System.Drawing.Image)
        Me.Connetti.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Connetti.Location = New System.Drawing.Point(5, 121)
        Me.Connetti.Name = "Connetti"
        Me.Connetti.Size = New System.Drawing.Size(387, 27)
        Me.Connetti.TabIndex = 166
        Me.Connetti.Text = "Effettua connessione ..."
        Me.Connetti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Connetti.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(4, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(389, 16)
        Me.Label4.TabIndex = 172
        Me.Label4.Text = "Parametri di Connessione"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxArchivioInCloud
        '
        Me.GroupBoxArchivioInCloud.Controls.Add(Me.LabelPasswordCloud)
        Me.GroupBoxArchivioInCloud.Controls.Add(Me.LabelCloudCode)
        Me.GroupBoxArchivioInCloud.Controls.Add(Me.PasswordAccessoCloud)
        Me.GroupBoxArchivioInCloud.Controls.Add(Me.CloudCode)
        Me.GroupBoxArchivioInCloud.Controls.Add(Me.OttieniCloudCode)
        Me.GroupBoxArchivioInCloud.Controls.Add(Me.SbloccaPasswordCloud)
        Me.GroupBoxArchivioInCloud.Location = New System.Drawing.Point(6, 25)
        Me.GroupBoxArchivioInCloud.Name = "GroupBoxArchivioInCloud"
        Me.GroupBoxArchivioInCloud.Size = New System.Drawing.Size(385, 61)
        Me.GroupBoxArchivioInCloud.TabIndex = 173
        Me.GroupBoxArchivioInCloud.TabStop = False
        '
        'LabelPasswordCloud
        '
        Me.LabelPasswordCloud.BackColor = System.Drawing.Color.White
        Me.LabelPasswordCloud.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPasswordCloud.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPasswordCloud.ForeColor = System.Drawing.Color.Silver
        Me.LabelPasswordCloud.Location = New System.Drawing.Point(6, 36)
        Me.LabelPasswordCloud.Name = "LabelPasswordCloud"
        Me.LabelPasswordCloud.Size = New System.Drawing.Size(306, 18)
        Me.LabelPasswordCloud.TabIndex = 175
        Me.LabelPasswordCloud.Text = "Password ..."
        Me.LabelPasswordCloud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCloudCode
        '
        Me.LabelCloudCode.BackColor = System.Drawing.Color.White
        Me.LabelCloudCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCloudCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCloudCode.ForeColor = System.Drawing.Color.Silver
        Me.LabelCloudCode.Location = New System.Drawing.Point(6, 13)
        Me.LabelCloudCode.Name = "LabelCloudCode"
        Me.LabelCloudCode.Size = New System.Drawing.Size(291, 18)
        Me.LabelCloudCode.TabIndex = 174
        Me.LabelCloudCode.Text = "Cloud Code ..."
        Me.LabelCloudCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordAccessoCloud
        '
        Me.PasswordAccessoCloud.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordAccessoCloud.Location = New System.Drawing.Point(5, 35)
        Me.PasswordAccessoCloud.Name = "PasswordAccessoCloud"
        Me.PasswordAccessoCloud.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordAccessoCloud.Size = New System.Drawing.Size(311, 21)
        Me.PasswordAccessoCloud.TabIndex = 155
        Me.PasswordAccessoCloud.TabStop = False
        '
        'CloudCode
        '
        Me.CloudCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloudCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloudCode.FormattingEnabled = True
        Me.CloudCode.Location = New System.Drawing.Point(5, 11)
        Me.CloudCode.Name = "CloudCode"
        Me.CloudCode.Size = New System.Drawing.Size(311, 23)
        Me.CloudCode.TabIndex = 198
        Me.CloudCode.TabStop = False
        '
        'OttieniCloudCode
        '
        Me.OttieniCloudCode.AutoSize = True
        Me.OttieniCloudCode.BackColor = System.Drawing.Color.Transparent
        Me.OttieniCloudCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OttieniCloudCode.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OttieniCloudCode.ForeColor = System.Drawing.Color.RoyalBlue
        Me.OttieniCloudCode.Location = New System.Drawing.Point(316, 14)
        Me.OttieniCloudCode.Name = "OttieniCloudCode"
        Me.OttieniCloudCode.Size = New System.Drawing.Size(52, 15)
        Me.OttieniCloudCode.TabIndex = 167
        Me.OttieniCloudCode.Text = "» Ottieni"
        '
        'SbloccaPasswordCloud
        '
        Me.SbloccaPasswordCloud.AutoSize = True
        Me.SbloccaPasswordCloud.BackColor = System.Drawing.Color.Transparent
        Me.SbloccaPasswordCloud.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SbloccaPasswordCloud.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SbloccaPasswordCloud.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SbloccaPasswordCloud.Location = New System.Drawing.Point(317, 37)
        Me.SbloccaPasswordCloud.Name = "SbloccaPasswordCloud"
        Me.SbloccaPasswordCloud.Size = New System.Drawing.Size(62, 15)
        Me.SbloccaPasswordCloud.TabIndex = 168
        Me.SbloccaPasswordCloud.Text = "» Modifica"
        Me.SbloccaPasswordCloud.Visible = False
        '
        'GroupBoxParametriConnessioneSQLLocale
        '
        Me.GroupBoxParametriConnessioneSQLLocale.BackColor = System.Drawing.Color.White
        Me.GroupBoxParametriConnessioneSQLLocale.Controls.Add(Me.LabelSbloccaCampiSQLServerLocale)
        Me.GroupBoxParametriConnessioneSQLLocale.Controls.Add(Me.StatoDataBaseSQLLocale)
        Me.GroupBoxParametriConnessioneSQLLocale.Controls.Add(Me.ConnettiSQLLocale)
        Me.GroupBoxParametriConnessioneSQLLocale.Controls.Add(Me.Label5)
        Me.GroupBoxParametriConnessioneSQLLocale.Controls.Add(Me.GroupBoxDatiConnessioneSQLServerLocale)
        Me.GroupBoxParametriConnessioneSQLLocale.Location = New System.Drawing.Point(17, 462)
        Me.GroupBoxParametriConnessioneSQLLocale.Name = "GroupBoxParametriConnessioneSQLLocale"
        Me.GroupBoxParametriConnessioneSQLLocale.Size = New System.Drawing.Size(397, 153)
        Me.GroupBoxParametriConnessioneSQLLocale.TabIndex = 202
        Me.GroupBoxParametriConnessioneSQLLocale.TabStop = False
        Me.GroupBoxParametriConnessioneSQLLocale.Visible = False
        '
        'LabelSbloccaCampiSQLServerLocale
        '
        Me.LabelSbloccaCampiSQLServerLocale.AutoSize = True
        Me.LabelSbloccaCampiSQLServerLocale.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelSbloccaCampiSQLServerLocale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSbloccaCampiSQLServerLocale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSbloccaCampiSQLServerLocale.ForeColor = System.Drawing.Color.Gray
        Me.LabelSbloccaCampiSQLServerLocale.Location = New System.Drawing.Point(303, 11)
        Me.LabelSbloccaCampiSQLServerLocale.Name = "LabelSbloccaCampiSQLServerLocale"
        Me.LabelSbloccaCampiSQLServerLocale.Size = New System.Drawing.Size(89, 14)
        Me.LabelSbloccaCampiSQLServerLocale.TabIndex = 181
        Me.LabelSbloccaCampiSQLServerLocale.Text = "Sblocca campi ..."
        Me.LabelSbloccaCampiSQLServerLocale.Visible = False
        '
        'StatoDataBaseSQLLocale
        '
        Me.StatoDataBaseSQLLocale.BackColor = System.Drawing.Color.White
        Me.StatoDataBaseSQLLocale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoDataBaseSQLLocale.ForeColor = System.Drawing.Color.DimGray
        Me.StatoDataBaseSQLLocale.Location = New System.Drawing.Point(9, 88)
        Me.StatoDataBaseSQLLocale.Name = "StatoDataBaseSQLLocale"
        Me.StatoDataBaseSQLLocale.Size = New System.Drawing.Size(377, 30)
        Me.StatoDataBaseSQLLocale.TabIndex = 165
        Me.StatoDataBaseSQLLocale.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ConnettiSQLLocale
        '
        Me.ConnettiSQLLocale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConnettiSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnettiSQLLocale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ConnettiSQLLocale.Image = CType(resources.GetObject("ConnettiSQLLocale.Image"), System.Drawing.Image)
        Me.ConnettiSQLLocale.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ConnettiSQLLocale.Location = New System.Drawing.Point(5, 121)
        Me.ConnettiSQLLocale.Name = "ConnettiSQLLocale"
        Me.ConnettiSQLLocale.Size = New System.Drawing.Size(387, 27)
        Me.ConnettiSQLLocale.TabIndex = 178
        Me.ConnettiSQLLocale.Text = "Effettua connessione ..."
        Me.ConnettiSQLLocale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConnettiSQLLocale.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(4, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(389, 16)
        Me.Label5.TabIndex = 172
        Me.Label5.Text = "Parametri di Connessione"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxDatiConnessioneSQLServerLocale
        '
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.LabelPortaSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.LabelNomeDatabaseSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.LabelPasswordSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.LabelUtenteSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.LabelIndirizzoSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.IndirizzoSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.UtenteSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.PortaSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.PasswordSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Controls.Add(Me.NomeDatabaseSQLLocale)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Location = New System.Drawing.Point(6, 25)
        Me.GroupBoxDatiConnessioneSQLServerLocale.Name = "GroupBoxDatiConnessioneSQLServerLocale"
        Me.GroupBoxDatiConnessioneSQLServerLocale.Size = New System.Drawing.Size(385, 61)
        Me.GroupBoxDatiConnessioneSQLServerLocale.TabIndex = 180
        Me.GroupBoxDatiConnessioneSQLServerLocale.TabStop = False
        '
        'LabelPortaSQLLocale
        '
        Me.LabelPortaSQLLocale.BackColor = System.Drawing.Color.White
        Me.LabelPortaSQLLocale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPortaSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPortaSQLLocale.ForeColor = System.Drawing.Color.Silver
        Me.LabelPortaSQLLocale.Location = New System.Drawing.Point(205, 12)
        Me.LabelPortaSQLLocale.Name = "LabelPortaSQLLocale"
        Me.LabelPortaSQLLocale.Size = New System.Drawing.Size(36, 18)
        Me.LabelPortaSQLLocale.TabIndex = 182
        Me.LabelPortaSQLLocale.Text = "Porta"
        Me.LabelPortaSQLLocale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelNomeDatabaseSQLLocale
        '
        Me.LabelNomeDatabaseSQLLocale.BackColor = System.Drawing.Color.White
        Me.LabelNomeDatabaseSQLLocale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelNomeDatabaseSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNomeDatabaseSQLLocale.ForeColor = System.Drawing.Color.Silver
        Me.LabelNomeDatabaseSQLLocale.Location = New System.Drawing.Point(245, 12)
        Me.LabelNomeDatabaseSQLLocale.Name = "LabelNomeDatabaseSQLLocale"
        Me.LabelNomeDatabaseSQLLocale.Size = New System.Drawing.Size(134, 18)
        Me.LabelNomeDatabaseSQLLocale.TabIndex = 181
        Me.LabelNomeDatabaseSQLLocale.Text = "Nome database ..."
        Me.LabelNomeDatabaseSQLLocale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPasswordSQLLocale
        '
        Me.LabelPasswordSQLLocale.BackColor = System.Drawing.Color.White
        Me.LabelPasswordSQLLocale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelPasswordSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPasswordSQLLocale.ForeColor = System.Drawing.Color.Silver
        Me.LabelPasswordSQLLocale.Location = New System.Drawing.Point(244, 34)
        Me.LabelPasswordSQLLocale.Name = "LabelPasswordSQLLocale"
        Me.LabelPasswordSQLLocale.Size = New System.Drawing.Size(135, 18)
        Me.LabelPasswordSQLLocale.TabIndex = 180
        Me.LabelPasswordSQLLocale.Text = "Password ..."
        Me.LabelPasswordSQLLocale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUtenteSQLLocale
        '
        Me.LabelUtenteSQLLocale.BackColor = System.Drawing.Color.White
        Me.LabelUtenteSQLLocale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelUtenteSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUtenteSQLLocale.ForeColor = System.Drawing.Color.Silver
        Me.LabelUtenteSQLLocale.Location = New System.Drawing.Point(6, 34)
        Me.LabelUtenteSQLLocale.Name = "LabelUtenteSQLLocale"
        Me.LabelUtenteSQLLocale.Size = New System.Drawing.Size(231, 18)
        Me.LabelUtenteSQLLocale.TabIndex = 179
        Me.LabelUtenteSQLLocale.Text = "Utente ..."
        Me.LabelUtenteSQLLocale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIndirizzoSQLLocale
        '
        Me.LabelIndirizzoSQLLocale.BackColor = System.Drawing.Color.White
        Me.LabelIndirizzoSQLLocale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelIndirizzoSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIndirizzoSQLLocale.ForeColor = System.Drawing.Color.Silver
        Me.LabelIndirizzoSQLLocale.Location = New System.Drawing.Point(6, 12)
        Me.LabelIndirizzoSQLLocale.Name = "LabelIndirizzoSQLLocale"
        Me.LabelIndirizzoSQLLocale.Size = New System.Drawing.Size(192, 18)
        Me.LabelIndirizzoSQLLocale.TabIndex = 178
        Me.LabelIndirizzoSQLLocale.Text = "Indirizzo ..."
        Me.LabelIndirizzoSQLLocale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IndirizzoSQLLocale
        '
        Me.IndirizzoSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoSQLLocale.Location = New System.Drawing.Point(5, 11)
        Me.IndirizzoSQLLocale.Name = "IndirizzoSQLLocale"
        Me.IndirizzoSQLLocale.Size = New System.Drawing.Size(198, 21)
        Me.IndirizzoSQLLocale.TabIndex = 0
        Me.IndirizzoSQLLocale.Text = "192.168.52.99\MSSQLSERVER"
        '
        'UtenteSQLLocale
        '
        Me.UtenteSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UtenteSQLLocale.Location = New System.Drawing.Point(5, 33)
        Me.UtenteSQLLocale.Name = "UtenteSQLLocale"
        Me.UtenteSQLLocale.Size = New System.Drawing.Size(237, 21)
        Me.UtenteSQLLocale.TabIndex = 3
        Me.UtenteSQLLocale.Text = "sa"
        '
        'PortaSQLLocale
        '
        Me.PortaSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortaSQLLocale.Location = New System.Drawing.Point(204, 11)
        Me.PortaSQLLocale.Name = "PortaSQLLocale"
        Me.PortaSQLLocale.Size = New System.Drawing.Size(38, 21)
        Me.PortaSQLLocale.TabIndex = 1
        Me.PortaSQLLocale.Text = "1433"
        '
        'PasswordSQLLocale
        '
        Me.PasswordSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordSQLLocale.Location = New System.Drawing.Point(243, 33)
        Me.PasswordSQLLocale.Name = "PasswordSQLLocale"
        Me.PasswordSQLLocale.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordSQLLocale.Size = New System.Drawing.Size(137, 21)
        Me.PasswordSQLLocale.TabIndex = 3
        Me.PasswordSQLLocale.Text = "PASSWORD_PLACEHOLDER"
        '
        'NomeDatabaseSQLLocale
        '
        Me.NomeDatabaseSQLLocale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeDatabaseSQLLocale.Location = New System.Drawing.Point(243, 11)
        Me.NomeDatabaseSQLLocale.Name = "NomeDatabaseSQLLocale"
        Me.NomeDatabaseSQLLocale.Size = New System.Drawing.Size(137, 21)
        Me.NomeDatabaseSQLLocale.TabIndex = 2
        Me.NomeDatabaseSQLLocale.Text = "Azienda1"
        '
        'ElencoFileFtt
        '
        Me.ElencoFileFtt.FormattingEnabled = True
        Me.ElencoFileFtt.Location = New System.Drawing.Point(780, 179)
        Me.ElencoFileFtt.Name = "ElencoFileFtt"
        Me.ElencoFileFtt.Size = New System.Drawing.Size(238, 56)
        Me.ElencoFileFtt.TabIndex = 260
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Cartelle)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(1024, 21)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(136, 215)
        Me.GroupBox6.TabIndex = 261
        Me.GroupBox6.TabStop = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(4, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 173
        Me.Label8.Text = "Backup"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cartelle
        '
        Me.Cartelle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cartelle.Location = New System.Drawing.Point(4, 29)
        Me.Cartelle.Name = "Cartelle"
        Me.Cartelle.Size = New System.Drawing.Size(128, 182)
        Me.Cartelle.TabIndex = 26
        Me.Cartelle.UseCompatibleStateImageBehavior = False
        Me.Cartelle.View = System.Windows.Forms.View.List
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManutenzioneArchiviToolStripMenuItem, Me.RecuperoPasswordCloudToolStripMenuItem, Me.OttimizzazioneDatabaseCloudSQL, Me.RinnovaOraToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(688, 24)
        Me.MenuStrip1.TabIndex = 262
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ManutenzioneArchiviToolStripMenuItem
        '
        Me.ManutenzioneArchiviToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreaNuovoArchivioToolStripMenuItem, Me.ArchivioSelezionatoToolStripMenuItem, Me.ImportaArchivioToolStripMenuItem, Me.PercorsoArchiviToolStripMenuItem, Me.ApriCartellaDatabaseToolStripMenuItem, Me.BackupAutomaticoToolStripMenuItem, Me.ToolStripMenuItem1, Me.BloccaSezioneManutenzioneArchiviToolStripMenuItem})
        Me.ManutenzioneArchiviToolStripMenuItem.Image = CType(resources.GetObject("ManutenzioneArchiviToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ManutenzioneArchiviToolStripMenuItem.Name = "ManutenzioneArchiviToolStripMenuItem"
        Me.ManutenzioneArchiviToolStripMenuItem.Size = New System.Drawing.Size(162, 20)
        Me.ManutenzioneArchiviToolStripMenuItem.Text = "Manutenzione Database"
        '
        'CreaNuovoArchivioToolStripMenuItem
        '
        Me.CreaNuovoArchivioToolStripMenuItem.Name = "CreaNuovoArchivioToolStripMenuItem"
        Me.CreaNuovoArchivioToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.CreaNuovoArchivioToolStripMenuItem.Text = "Crea nuovo database"
        '
        'ArchivioSelezionatoToolStripMenuItem
        '
        Me.ArchivioSelezionatoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RinominaToolStripMenuItem, Me.CancellaToolStripMenuItem, Me.OttimizzaERiparaToolStripMenuItem, Me.EsportaToolStripMenuItem, Me.EseguiBackupToolStripMenuItem})
        Me.ArchivioSelezionatoToolStripMenuItem.Name = "ArchivioSelezionatoToolStripMenuItem"
        Me.ArchivioSelezionatoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.ArchivioSelezionatoToolStripMenuItem.Text = "Database selezionato"
        '
        'RinominaToolStripMenuItem
        '
        Me.RinominaToolStripMenuItem.Name = "RinominaToolStripMenuItem"
        Me.RinominaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.RinominaToolStripMenuItem.Text = "Rinomina"
        '
        'CancellaToolStripMenuItem
        '
        Me.CancellaToolStripMenuItem.Name = "CancellaToolStripMenuItem"
        Me.CancellaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CancellaToolStripMenuItem.Text = "Cancella"
        '
        'OttimizzaERiparaToolStripMenuItem
        '
        Me.OttimizzaERiparaToolStripMenuItem.Name = "OttimizzaERiparaToolStripMenuItem"
        Me.OttimizzaERiparaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.OttimizzaERiparaToolStripMenuItem.Text = "Ottimizza e Ripara"
        '
        'EsportaToolStripMenuItem
        '
        Me.EsportaToolStripMenuItem.Name = "EsportaToolStripMenuItem"
        Me.EsportaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.EsportaToolStripMenuItem.Text = "Esporta"
        '
        'EseguiBackupToolStripMenuItem
        '
        Me.EseguiBackupToolStripMenuItem.Name = "EseguiBackupToolStripMenuItem"
        Me.EseguiBackupToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.EseguiBackupToolStripMenuItem.Text = "Esegui Backup"
        '
        'ImportaArchivioToolStripMenuItem
        '
        Me.ImportaArchivioToolStripMenuItem.Name = "ImportaArchivioToolStripMenuItem"
        Me.ImportaArchivioToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.ImportaArchivioToolStripMenuItem.Text = "Importa database esistente"
        '
        'PercorsoArchiviToolStripMenuItem
        '
        Me.PercorsoArchiviToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PercorsoCartellaArchiviToolStripMenuItem, Me.PercorsoBackupArchiviToolStripMenuItem})
        Me.PercorsoArchiviToolStripMenuItem.Name = "PercorsoArchiviToolStripMenuItem"
        Me.PercorsoArchiviToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.PercorsoArchiviToolStripMenuItem.Text = "Percorsi"
        '
        'PercorsoCartellaArchiviToolStripMenuItem
        '
        Me.PercorsoCartellaArchiviToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiaToolStripMenuItem, Me.ReimpostaPredefinitoToolStripMenuItem, Me.ToolStripMenuItem2, Me.InserisciManualmentePercorsoDatabase})
        Me.PercorsoCartellaArchiviToolStripMenuItem.Name = "PercorsoCartellaArchiviToolStripMenuItem"
        Me.PercorsoCartellaArchiviToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.PercorsoCartellaArchiviToolStripMenuItem.Text = "Percorso Cartella Database"
        '
        'CambiaToolStripMenuItem
        '
        Me.CambiaToolStripMenuItem.Name = "CambiaToolStripMenuItem"
        Me.CambiaToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.CambiaToolStripMenuItem.Text = "Cambia"
        '
        'ReimpostaPredefinitoToolStripMenuItem
        '
        Me.ReimpostaPredefinitoToolStripMenuItem.Name = "ReimpostaPredefinitoToolStripMenuItem"
        Me.ReimpostaPredefinitoToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ReimpostaPredefinitoToolStripMenuItem.Text = "Reimposta Predefinito"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(190, 6)
        '
        'InserisciManualmentePercorsoDatabase
        '
        Me.InserisciManualmentePercorsoDatabase.Name = "InserisciManualmentePercorsoDatabase"
        Me.InserisciManualmentePercorsoDatabase.Size = New System.Drawing.Size(193, 22)
        Me.InserisciManualmentePercorsoDatabase.Text = "Inserisci Manualmente"
        '
        'PercorsoBackupArchiviToolStripMenuItem
        '
        Me.PercorsoBackupArchiviToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiaToolStripMenuItem1, Me.ReimpostaPredefinitoToolStripMenuItem1, Me.ToolStripMenuItem3, Me.InserisciManualmentePercorsoBackup})
        Me.PercorsoBackupArchiviToolStripMenuItem.Name = "PercorsoBackupArchiviToolStripMenuItem"
        Me.PercorsoBackupArchiviToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.PercorsoBackupArchiviToolStripMenuItem.Text = "Percorso Backup Database"
        '
        'CambiaToolStripMenuItem1
        '
        Me.CambiaToolStripMenuItem1.Name = "CambiaToolStripMenuItem1"
        Me.CambiaToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.CambiaToolStripMenuItem1.Text = "Cambia"
        '
        'ReimpostaPredefinitoToolStripMenuItem1
        '
        Me.ReimpostaPredefinitoToolStripMenuItem1.Name = "ReimpostaPredefinitoToolStripMenuItem1"
        Me.ReimpostaPredefinitoToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.ReimpostaPredefinitoToolStripMenuItem1.Text = "Reimposta Predefinito"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(190, 6)
        '
        'InserisciManualmentePercorsoBackup
        '
        Me.InserisciManualmentePercorsoBackup.Name = "InserisciManualmentePercorsoBackup"
        Me.InserisciManualmentePercorsoBackup.Size = New System.Drawing.Size(193, 22)
        Me.InserisciManualmentePercorsoBackup.Text = "Inserisci Manualmente"
        '
        'ApriCartellaDatabaseToolStripMenuItem
        '
        Me.ApriCartellaDatabaseToolStripMenuItem.Name = "ApriCartellaDatabaseToolStripMenuItem"
        Me.ApriCartellaDatabaseToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.ApriCartellaDatabaseToolStripMenuItem.Text = "Apri cartella dei database"
        '
        'BackupAutomaticoToolStripMenuItem
        '
        Me.BackupAutomaticoToolStripMenuItem.Name = "BackupAutomaticoToolStripMenuItem"
        Me.BackupAutomaticoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.BackupAutomaticoToolStripMenuItem.Text = "Backup automatico (giornaliero)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(288, 6)
        '
        'BloccaSezioneManutenzioneArchiviToolStripMenuItem
        '
        Me.BloccaSezioneManutenzioneArchiviToolStripMenuItem.Image = CType(resources.GetObject("BloccaSezioneManutenzioneArchiviToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BloccaSezioneManutenzioneArchiviToolStripMenuItem.Name = "BloccaSezioneManutenzioneArchiviToolStripMenuItem"
        Me.BloccaSezioneManutenzioneArchiviToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.BloccaSezioneManutenzioneArchiviToolStripMenuItem.Text = "Blocca sezione ""Manutenzione Database"""
        '
        'RecuperoPasswordCloudToolStripMenuItem
        '
        Me.RecuperoPasswordCloudToolStripMenuItem.Image = CType(resources.GetObject("RecuperoPasswordCloudToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RecuperoPasswordCloudToolStripMenuItem.Name = "RecuperoPasswordCloudToolStripMenuItem"
        Me.RecuperoPasswordCloudToolStripMenuItem.Size = New System.Drawing.Size(204, 20)
        Me.RecuperoPasswordCloudToolStripMenuItem.Text = "Recupero Password Cloud Code"
        Me.RecuperoPasswordCloudToolStripMenuItem.Visible = False
        '
        'OttimizzazioneDatabaseCloudSQL
        '
        Me.OttimizzazioneDatabaseCloudSQL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OttimizzaToolStripMenuItem})
        Me.OttimizzazioneDatabaseCloudSQL.Image = CType(resources.GetObject("OttimizzazioneDatabaseCloudSQL.Image"), System.Drawing.Image)
        Me.OttimizzazioneDatabaseCloudSQL.Name = "OttimizzazioneDatabaseCloudSQL"
        Me.OttimizzazioneDatabaseCloudSQL.Size = New System.Drawing.Size(163, 20)
        Me.OttimizzazioneDatabaseCloudSQL.Text = "Ottimizzazione database"
        Me.OttimizzazioneDatabaseCloudSQL.Visible = False
        '
        'OttimizzaToolStripMenuItem
        '
        Me.OttimizzaToolStripMenuItem.Name = "OttimizzaToolStripMenuItem"
        Me.OttimizzaToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.OttimizzaToolStripMenuItem.Text = "Ottimizza al prossimo accesso"
        '
        'RinnovaOraToolStripMenuItem
        '
        Me.RinnovaOraToolStripMenuItem.Image = CType(resources.GetObject("RinnovaOraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RinnovaOraToolStripMenuItem.Name = "RinnovaOraToolStripMenuItem"
        Me.RinnovaOraToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.RinnovaOraToolStripMenuItem.Text = "Rinnova"
        Me.RinnovaOraToolStripMenuItem.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBoxBackupInCorso
        '
        Me.GroupBoxBackupInCorso.BackColor = System.Drawing.Color.White
        Me.GroupBoxBackupInCorso.Controls.Add(Me.Panel1)
        Me.GroupBoxBackupInCorso.Controls.Add(Me.LabelInfoAccesso)
        Me.GroupBoxBackupInCorso.Location = New System.Drawing.Point(5, 171)
        Me.GroupBoxBackupInCorso.Name = "GroupBoxBackupInCorso"
        Me.GroupBoxBackupInCorso.Size = New System.Drawing.Size(678, 47)
        Me.GroupBoxBackupInCorso.TabIndex = 263
        Me.GroupBoxBackupInCorso.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Location = New System.Drawing.Point(4, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(670, 6)
        Me.Panel1.TabIndex = 157
        '
        'LabelInfoAccesso
        '
        Me.LabelInfoAccesso.AutoSize = True
        Me.LabelInfoAccesso.BackColor = System.Drawing.Color.White
        Me.LabelInfoAccesso.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoAccesso.ForeColor = System.Drawing.Color.Silver
        Me.LabelInfoAccesso.Location = New System.Drawing.Point(4, 13)
        Me.LabelInfoAccesso.Name = "LabelInfoAccesso"
        Me.LabelInfoAccesso.Size = New System.Drawing.Size(289, 16)
        Me.LabelInfoAccesso.TabIndex = 155
        Me.LabelInfoAccesso.Text = "Per accedere al database cliccare su ""Accedi""..."
        Me.LabelInfoAccesso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelAggiornamentoInCorso
        '
        Me.PanelAggiornamentoInCorso.BackColor = System.Drawing.Color.White
        Me.PanelAggiornamentoInCorso.Controls.Add(Me.PercentualeAvanzamento)
        Me.PanelAggiornamentoInCorso.Controls.Add(Me.ProgressBarAggiornamento)
        Me.PanelAggiornamentoInCorso.Controls.Add(Me.LabelAggiornamentoInCorso)
        Me.PanelAggiornamentoInCorso.Location = New System.Drawing.Point(5, 268)
        Me.PanelAggiornamentoInCorso.Name = "PanelAggiornamentoInCorso"
        Me.PanelAggiornamentoInCorso.Size = New System.Drawing.Size(678, 41)
        Me.PanelAggiornamentoInCorso.TabIndex = 264
        '
        'PercentualeAvanzamento
        '
        Me.PercentualeAvanzamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PercentualeAvanzamento.AutoSize = True
        Me.PercentualeAvanzamento.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentualeAvanzamento.Location = New System.Drawing.Point(646, 21)
        Me.PercentualeAvanzamento.Name = "PercentualeAvanzamento"
        Me.PercentualeAvanzamento.Size = New System.Drawing.Size(26, 14)
        Me.PercentualeAvanzamento.TabIndex = 161
        Me.PercentualeAvanzamento.Text = "0 %"
        '
        'ProgressBarAggiornamento
        '
        Me.ProgressBarAggiornamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarAggiornamento.Location = New System.Drawing.Point(4, 24)
        Me.ProgressBarAggiornamento.Name = "ProgressBarAggiornamento"
        Me.ProgressBarAggiornamento.Size = New System.Drawing.Size(636, 10)
        Me.ProgressBarAggiornamento.TabIndex = 156
        '
        'LabelAggiornamentoInCorso
        '
        Me.LabelAggiornamentoInCorso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAggiornamentoInCorso.BackColor = System.Drawing.Color.White
        Me.LabelAggiornamentoInCorso.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAggiornamentoInCorso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelAggiornamentoInCorso.Location = New System.Drawing.Point(3, 4)
        Me.LabelAggiornamentoInCorso.Name = "LabelAggiornamentoInCorso"
        Me.LabelAggiornamentoInCorso.Size = New System.Drawing.Size(671, 16)
        Me.LabelAggiornamentoInCorso.TabIndex = 154
        Me.LabelAggiornamentoInCorso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'TimerChiudiFormTestConnessioneSQL
        '
        Me.TimerChiudiFormTestConnessioneSQL.Interval = 15000
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'TimerTestConnessioneSQLLocale
        '
        Me.TimerTestConnessioneSQLLocale.Interval = 500
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(452, 1)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(237, 24)
        Me.LabelMenuTitolo.TabIndex = 302
        Me.LabelMenuTitolo.Text = "» selezione database ..."
        '
        'F_SelezioneDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(688, 223)
        Me.Controls.Add(Me.LabelMenuTitolo)
        Me.Controls.Add(Me.PanelAggiornamentoInCorso)
        Me.Controls.Add(Me.Esci)
        Me.Controls.Add(Me.ImmagineSQLLocale)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ImmagineLocale)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ElencoFileFtt)
        Me.Controls.Add(Me.ImmagineCloud)
        Me.Controls.Add(Me.GroupBoxParametriConnessioneSQLLocale)
        Me.Controls.Add(Me.GroupBoxParametriConnessioneCloud)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxParametriConnessioneAccess)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxBackupInCorso)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_SelezioneDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione Database"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ImmagineDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineSQLLocale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineLocale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineCloud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxParametriConnessioneAccess.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxParametriConnessioneCloud.ResumeLayout(False)
        Me.GroupBoxArchivioInCloud.ResumeLayout(False)
        Me.GroupBoxArchivioInCloud.PerformLayout()
        Me.GroupBoxParametriConnessioneSQLLocale.ResumeLayout(False)
        Me.GroupBoxParametriConnessioneSQLLocale.PerformLayout()
        Me.GroupBoxDatiConnessioneSQLServerLocale.ResumeLayout(False)
        Me.GroupBoxDatiConnessioneSQLServerLocale.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBoxBackupInCorso.ResumeLayout(False)
        Me.GroupBoxBackupInCorso.PerformLayout()
        Me.PanelAggiornamentoInCorso.ResumeLayout(False)
        Me.PanelAggiornamentoInCorso.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
