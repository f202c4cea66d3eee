<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Licenza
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Licenza))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Acquista = New System.Windows.Forms.LinkLabel()
        Me.LabelIntestazioneLicenzaArchivio = New System.Windows.Forms.Label()
        Me.LabelArchivioGiaAttivo = New System.Windows.Forms.Label()
        Me.Esci = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelCopriCodice = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.CodicePerAttivazione = New System.Windows.Forms.TextBox()
        Me.AttivaLicenza = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureOk = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ArchivioInUso = New System.Windows.Forms.TextBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.GroupBoxDatiLicenza = New System.Windows.Forms.GroupBox()
        Me.RimuoviCodice = New System.Windows.Forms.Button()
        Me.DatiLicenza = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.LabelIntestazionePlusCode = New System.Windows.Forms.Label()
        Me.Attivazione = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxDatiLicenza.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Acquista)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(536, 77)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(522, 15)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "(una volta effettuato il pagamento riceverà il codice licenza da inserire nello sp" & _
            "azio sottostante)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Acquista
        '
        Me.Acquista.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Acquista.Location = New System.Drawing.Point(3, 19)
        Me.Acquista.Name = "Acquista"
        Me.Acquista.Size = New System.Drawing.Size(530, 22)
        Me.Acquista.TabIndex = 26
        Me.Acquista.TabStop = True
        Me.Acquista.Text = "«« Acquista subito la licenza! »»"
        Me.Acquista.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelIntestazioneLicenzaArchivio
        '
        Me.LabelIntestazioneLicenzaArchivio.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelIntestazioneLicenzaArchivio.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIntestazioneLicenzaArchivio.ForeColor = System.Drawing.SystemColors.InfoText
        Me.LabelIntestazioneLicenzaArchivio.Location = New System.Drawing.Point(740, 427)
        Me.LabelIntestazioneLicenzaArchivio.Name = "LabelIntestazioneLicenzaArchivio"
        Me.LabelIntestazioneLicenzaArchivio.Size = New System.Drawing.Size(312, 21)
        Me.LabelIntestazioneLicenzaArchivio.TabIndex = 20
        Me.LabelIntestazioneLicenzaArchivio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelArchivioGiaAttivo
        '
        Me.LabelArchivioGiaAttivo.AutoSize = True
        Me.LabelArchivioGiaAttivo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArchivioGiaAttivo.ForeColor = System.Drawing.Color.Green
        Me.LabelArchivioGiaAttivo.Location = New System.Drawing.Point(748, 406)
        Me.LabelArchivioGiaAttivo.Name = "LabelArchivioGiaAttivo"
        Me.LabelArchivioGiaAttivo.Size = New System.Drawing.Size(297, 15)
        Me.LabelArchivioGiaAttivo.TabIndex = 19
        Me.LabelArchivioGiaAttivo.Text = "Codice rimozione pubblicità associato alla partita iva:"
        Me.LabelArchivioGiaAttivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelArchivioGiaAttivo.Visible = False
        '
        'Esci
        '
        Me.Esci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Esci.Enabled = False
        Me.Esci.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Esci.Location = New System.Drawing.Point(5, 367)
        Me.Esci.Name = "Esci"
        Me.Esci.Size = New System.Drawing.Size(536, 50)
        Me.Esci.TabIndex = 5
        Me.Esci.TabStop = False
        Me.Esci.Text = "Annulla"
        Me.Esci.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelCopriCodice)
        Me.GroupBox1.Controls.Add(Me.ProgressBar)
        Me.GroupBox1.Controls.Add(Me.CodicePerAttivazione)
        Me.GroupBox1.Controls.Add(Me.AttivaLicenza)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 157)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 131)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LabelCopriCodice
        '
        Me.LabelCopriCodice.BackColor = System.Drawing.Color.White
        Me.LabelCopriCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCopriCodice.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopriCodice.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCopriCodice.Location = New System.Drawing.Point(9, 15)
        Me.LabelCopriCodice.Name = "LabelCopriCodice"
        Me.LabelCopriCodice.Size = New System.Drawing.Size(518, 22)
        Me.LabelCopriCodice.TabIndex = 23
        Me.LabelCopriCodice.Text = "Inserisci il codice licenza ..."
        Me.LabelCopriCodice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(7, 42)
        Me.ProgressBar.MarqueeAnimationSpeed = 10
        Me.ProgressBar.Maximum = 10
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(522, 13)
        Me.ProgressBar.TabIndex = 11
        '
        'CodicePerAttivazione
        '
        Me.CodicePerAttivazione.BackColor = System.Drawing.Color.White
        Me.CodicePerAttivazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CodicePerAttivazione.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodicePerAttivazione.Location = New System.Drawing.Point(7, 14)
        Me.CodicePerAttivazione.MaxLength = 50
        Me.CodicePerAttivazione.Name = "CodicePerAttivazione"
        Me.CodicePerAttivazione.Size = New System.Drawing.Size(522, 26)
        Me.CodicePerAttivazione.TabIndex = 0
        Me.CodicePerAttivazione.TabStop = False
        Me.CodicePerAttivazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AttivaLicenza
        '
        Me.AttivaLicenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AttivaLicenza.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AttivaLicenza.ForeColor = System.Drawing.SystemColors.InfoText
        Me.AttivaLicenza.Location = New System.Drawing.Point(6, 56)
        Me.AttivaLicenza.Name = "AttivaLicenza"
        Me.AttivaLicenza.Size = New System.Drawing.Size(524, 52)
        Me.AttivaLicenza.TabIndex = 16
        Me.AttivaLicenza.TabStop = False
        Me.AttivaLicenza.Text = "Attiva licenza ..."
        Me.AttivaLicenza.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(8, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(522, 15)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Per poter procedere con la registrazione della licenza è necessario esser conness" & _
            "i ad internet"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(732, 508)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(305, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Inserisci il codice per rimuovere la pubblicità..."
        Me.Label3.Visible = False
        '
        'PictureOk
        '
        Me.PictureOk.BackColor = System.Drawing.Color.LightGray
        Me.PictureOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureOk.Image = CType(resources.GetObject("PictureOk.Image"), System.Drawing.Image)
        Me.PictureOk.Location = New System.Drawing.Point(7, 13)
        Me.PictureOk.Name = "PictureOk"
        Me.PictureOk.Size = New System.Drawing.Size(20, 17)
        Me.PictureOk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOk.TabIndex = 198
        Me.PictureOk.TabStop = False
        Me.PictureOk.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ArchivioInUso)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(735, 460)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(316, 46)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ARCHIVIO IN USO:"
        '
        'ArchivioInUso
        '
        Me.ArchivioInUso.BackColor = System.Drawing.SystemColors.Info
        Me.ArchivioInUso.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ArchivioInUso.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ArchivioInUso.Location = New System.Drawing.Point(6, 17)
        Me.ArchivioInUso.Name = "ArchivioInUso"
        Me.ArchivioInUso.ReadOnly = True
        Me.ArchivioInUso.Size = New System.Drawing.Size(304, 21)
        Me.ArchivioInUso.TabIndex = 1
        Me.ArchivioInUso.TabStop = False
        Me.ArchivioInUso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(856, 295)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(144, 35)
        Me.WebBrowser1.TabIndex = 12
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(856, 336)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(144, 35)
        Me.WebBrowser2.TabIndex = 200
        '
        'GroupBoxDatiLicenza
        '
        Me.GroupBoxDatiLicenza.Controls.Add(Me.RimuoviCodice)
        Me.GroupBoxDatiLicenza.Controls.Add(Me.DatiLicenza)
        Me.GroupBoxDatiLicenza.Controls.Add(Me.PictureOk)
        Me.GroupBoxDatiLicenza.Controls.Add(Me.Label4)
        Me.GroupBoxDatiLicenza.Enabled = False
        Me.GroupBoxDatiLicenza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDatiLicenza.Location = New System.Drawing.Point(5, 285)
        Me.GroupBoxDatiLicenza.Name = "GroupBoxDatiLicenza"
        Me.GroupBoxDatiLicenza.Size = New System.Drawing.Size(536, 78)
        Me.GroupBoxDatiLicenza.TabIndex = 201
        Me.GroupBoxDatiLicenza.TabStop = False
        '
        'RimuoviCodice
        '
        Me.RimuoviCodice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RimuoviCodice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RimuoviCodice.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RimuoviCodice.ForeColor = System.Drawing.SystemColors.InfoText
        Me.RimuoviCodice.Image = CType(resources.GetObject("RimuoviCodice.Image"), System.Drawing.Image)
        Me.RimuoviCodice.Location = New System.Drawing.Point(498, 33)
        Me.RimuoviCodice.Name = "RimuoviCodice"
        Me.RimuoviCodice.Size = New System.Drawing.Size(32, 40)
        Me.RimuoviCodice.TabIndex = 202
        Me.RimuoviCodice.TabStop = False
        Me.RimuoviCodice.UseVisualStyleBackColor = True
        '
        'DatiLicenza
        '
        Me.DatiLicenza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DatiLicenza.BackColor = System.Drawing.Color.White
        Me.DatiLicenza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatiLicenza.Location = New System.Drawing.Point(6, 34)
        Me.DatiLicenza.Multiline = True
        Me.DatiLicenza.Name = "DatiLicenza"
        Me.DatiLicenza.ReadOnly = True
        Me.DatiLicenza.Size = New System.Drawing.Size(492, 38)
        Me.DatiLicenza.TabIndex = 200
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(6, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(524, 18)
        Me.Label4.TabIndex = 199
        Me.Label4.Text = "       Intestazione licenza:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(-3, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(604, 79)
        Me.Panel1.TabIndex = 202
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(79, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(248, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = " (inserimento / modifica codice di licenza)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(81, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 32)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Licenza"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel12.Location = New System.Drawing.Point(-3, 383)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(557, 45)
        Me.Panel12.TabIndex = 260
        '
        'LabelIntestazionePlusCode
        '
        Me.LabelIntestazionePlusCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelIntestazionePlusCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIntestazionePlusCode.ForeColor = System.Drawing.Color.DimGray
        Me.LabelIntestazionePlusCode.Location = New System.Drawing.Point(11, 297)
        Me.LabelIntestazionePlusCode.Name = "LabelIntestazionePlusCode"
        Me.LabelIntestazionePlusCode.Size = New System.Drawing.Size(523, 18)
        Me.LabelIntestazionePlusCode.TabIndex = 261
        Me.LabelIntestazionePlusCode.Text = "Informazioni intestazione licenza ..."
        Me.LabelIntestazionePlusCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelIntestazionePlusCode.Visible = False
        '
        'Attivazione
        '
        Me.Attivazione.Interval = 1000
        '
        'F_Licenza
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(544, 421)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelIntestazionePlusCode)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.WebBrowser2)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelIntestazioneLicenzaArchivio)
        Me.Controls.Add(Me.LabelArchivioGiaAttivo)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Esci)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.GroupBoxDatiLicenza)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_Licenza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxDatiLicenza.ResumeLayout(False)
        Me.GroupBoxDatiLicenza.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Esci As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AttivaLicenza As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents CodicePerAttivazione As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ArchivioInUso As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelIntestazioneLicenzaArchivio As System.Windows.Forms.Label
    Friend WithEvents LabelArchivioGiaAttivo As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureOk As System.Windows.Forms.PictureBox
    Friend WithEvents LabelCopriCodice As System.Windows.Forms.Label
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents GroupBoxDatiLicenza As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DatiLicenza As System.Windows.Forms.TextBox
    Friend WithEvents RimuoviCodice As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Acquista As LinkLabel
    Friend WithEvents LabelIntestazionePlusCode As Label
    Friend WithEvents Attivazione As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
