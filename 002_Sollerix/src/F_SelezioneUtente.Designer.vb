<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SelezioneUtente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SelezioneUtente))
        Me.GroupBoxUtente = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.IndiceUtente = New System.Windows.Forms.ComboBox()
        Me.Utente = New System.Windows.Forms.ComboBox()
        Me.RecuperoPassword = New System.Windows.Forms.PictureBox()
        Me.PasswordUtente = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Immagine = New System.Windows.Forms.PictureBox()
        Me.Esci = New System.Windows.Forms.Button()
        Me.CommandAccedi = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImmagineDefaultUtente = New System.Windows.Forms.PictureBox()
        Me.ImmagineDefaultAmministratore = New System.Windows.Forms.PictureBox()
        Me.GroupBoxUtente.SuspendLayout()
        CType(Me.RecuperoPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Immagine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineDefaultUtente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImmagineDefaultAmministratore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxUtente
        '
        Me.GroupBoxUtente.Controls.Add(Me.Label2)
        Me.GroupBoxUtente.Controls.Add(Me.IndiceUtente)
        Me.GroupBoxUtente.Controls.Add(Me.Utente)
        Me.GroupBoxUtente.Controls.Add(Me.RecuperoPassword)
        Me.GroupBoxUtente.Controls.Add(Me.PasswordUtente)
        Me.GroupBoxUtente.Controls.Add(Me.GroupBox1)
        Me.GroupBoxUtente.Location = New System.Drawing.Point(6, 0)
        Me.GroupBoxUtente.Name = "GroupBoxUtente"
        Me.GroupBoxUtente.Size = New System.Drawing.Size(298, 80)
        Me.GroupBoxUtente.TabIndex = 0
        Me.GroupBoxUtente.TabStop = False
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
        Me.Label2.Size = New System.Drawing.Size(292, 16)
        Me.Label2.TabIndex = 173
        Me.Label2.Text = "Selezione Utente"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IndiceUtente
        '
        Me.IndiceUtente.BackColor = System.Drawing.Color.Maroon
        Me.IndiceUtente.FormattingEnabled = True
        Me.IndiceUtente.Location = New System.Drawing.Point(211, 31)
        Me.IndiceUtente.Name = "IndiceUtente"
        Me.IndiceUtente.Size = New System.Drawing.Size(58, 21)
        Me.IndiceUtente.TabIndex = 19
        Me.IndiceUtente.TabStop = False
        Me.IndiceUtente.Visible = False
        '
        'Utente
        '
        Me.Utente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Utente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Utente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Utente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Utente.FormattingEnabled = True
        Me.Utente.Location = New System.Drawing.Point(53, 29)
        Me.Utente.Name = "Utente"
        Me.Utente.Size = New System.Drawing.Size(240, 23)
        Me.Utente.TabIndex = 0
        Me.Utente.TabStop = False
        '
        'RecuperoPassword
        '
        Me.RecuperoPassword.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RecuperoPassword.Image = CType(resources.GetObject("RecuperoPassword.Image"), System.Drawing.Image)
        Me.RecuperoPassword.Location = New System.Drawing.Point(275, 56)
        Me.RecuperoPassword.Name = "RecuperoPassword"
        Me.RecuperoPassword.Size = New System.Drawing.Size(18, 18)
        Me.RecuperoPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.RecuperoPassword.TabIndex = 155
        Me.RecuperoPassword.TabStop = False
        '
        'PasswordUtente
        '
        Me.PasswordUtente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordUtente.Location = New System.Drawing.Point(53, 55)
        Me.PasswordUtente.Name = "PasswordUtente"
        Me.PasswordUtente.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordUtente.Size = New System.Drawing.Size(220, 21)
        Me.PasswordUtente.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Immagine)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(46, 53)
        Me.GroupBox1.TabIndex = 202
        Me.GroupBox1.TabStop = False
        '
        'Immagine
        '
        Me.Immagine.BackColor = System.Drawing.Color.White
        Me.Immagine.ErrorImage = CType(resources.GetObject("Immagine.ErrorImage"), System.Drawing.Image)
        Me.Immagine.Image = CType(resources.GetObject("Immagine.Image"), System.Drawing.Image)
        Me.Immagine.InitialImage = CType(resources.GetObject("Immagine.InitialImage"), System.Drawing.Image)
        Me.Immagine.Location = New System.Drawing.Point(3, 9)
        Me.Immagine.Name = "Immagine"
        Me.Immagine.Size = New System.Drawing.Size(40, 40)
        Me.Immagine.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Immagine.TabIndex = 199
        Me.Immagine.TabStop = False
        '
        'Esci
        '
        Me.Esci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Esci.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Esci.Image = CType(resources.GetObject("Esci.Image"), System.Drawing.Image)
        Me.Esci.Location = New System.Drawing.Point(5, 83)
        Me.Esci.Name = "Esci"
        Me.Esci.Size = New System.Drawing.Size(39, 50)
        Me.Esci.TabIndex = 197
        Me.Esci.TabStop = False
        Me.Esci.UseVisualStyleBackColor = True
        Me.Esci.Visible = False
        '
        'CommandAccedi
        '
        Me.CommandAccedi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandAccedi.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandAccedi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CommandAccedi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CommandAccedi.Location = New System.Drawing.Point(6, 83)
        Me.CommandAccedi.Name = "CommandAccedi"
        Me.CommandAccedi.Size = New System.Drawing.Size(298, 50)
        Me.CommandAccedi.TabIndex = 1
        Me.CommandAccedi.Text = "Entra"
        Me.CommandAccedi.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(7, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 15)
        Me.Label1.TabIndex = 198
        Me.Label1.Text = "» Accesso in corso ..."
        '
        'ImmagineDefaultUtente
        '
        Me.ImmagineDefaultUtente.BackColor = System.Drawing.SystemColors.Control
        Me.ImmagineDefaultUtente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineDefaultUtente.ErrorImage = CType(resources.GetObject("ImmagineDefaultUtente.ErrorImage"), System.Drawing.Image)
        Me.ImmagineDefaultUtente.Image = CType(resources.GetObject("ImmagineDefaultUtente.Image"), System.Drawing.Image)
        Me.ImmagineDefaultUtente.InitialImage = CType(resources.GetObject("ImmagineDefaultUtente.InitialImage"), System.Drawing.Image)
        Me.ImmagineDefaultUtente.Location = New System.Drawing.Point(510, 48)
        Me.ImmagineDefaultUtente.Name = "ImmagineDefaultUtente"
        Me.ImmagineDefaultUtente.Size = New System.Drawing.Size(75, 75)
        Me.ImmagineDefaultUtente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImmagineDefaultUtente.TabIndex = 201
        Me.ImmagineDefaultUtente.TabStop = False
        '
        'ImmagineDefaultAmministratore
        '
        Me.ImmagineDefaultAmministratore.BackColor = System.Drawing.SystemColors.Control
        Me.ImmagineDefaultAmministratore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImmagineDefaultAmministratore.ErrorImage = CType(resources.GetObject("ImmagineDefaultAmministratore.ErrorImage"), System.Drawing.Image)
        Me.ImmagineDefaultAmministratore.Image = CType(resources.GetObject("ImmagineDefaultAmministratore.Image"), System.Drawing.Image)
        Me.ImmagineDefaultAmministratore.InitialImage = CType(resources.GetObject("ImmagineDefaultAmministratore.InitialImage"), System.Drawing.Image)
        Me.ImmagineDefaultAmministratore.Location = New System.Drawing.Point(416, 48)
        Me.ImmagineDefaultAmministratore.Name = "ImmagineDefaultAmministratore"
        Me.ImmagineDefaultAmministratore.Size = New System.Drawing.Size(75, 75)
        Me.ImmagineDefaultAmministratore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImmagineDefaultAmministratore.TabIndex = 200
        Me.ImmagineDefaultAmministratore.TabStop = False
        '
        'F_SelezioneUtente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(309, 138)
        Me.Controls.Add(Me.ImmagineDefaultUtente)
        Me.Controls.Add(Me.ImmagineDefaultAmministratore)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Esci)
        Me.Controls.Add(Me.CommandAccedi)
        Me.Controls.Add(Me.GroupBoxUtente)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_SelezioneUtente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.GroupBoxUtente.ResumeLayout(False)
        Me.GroupBoxUtente.PerformLayout()
        CType(Me.RecuperoPassword, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Immagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineDefaultUtente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImmagineDefaultAmministratore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxUtente As System.Windows.Forms.GroupBox
    Friend WithEvents IndiceUtente As System.Windows.Forms.ComboBox
    Friend WithEvents Utente As System.Windows.Forms.ComboBox
    Friend WithEvents RecuperoPassword As System.Windows.Forms.PictureBox
    Friend WithEvents PasswordUtente As System.Windows.Forms.TextBox
    Friend WithEvents Esci As System.Windows.Forms.Button
    Friend WithEvents CommandAccedi As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Immagine As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineDefaultUtente As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineDefaultAmministratore As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
