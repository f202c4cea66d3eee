<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LicenzaVersioneRivenditori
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LicenzaVersioneRivenditori))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelCopriCodice = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.CodicePerAttivazione = New System.Windows.Forms.TextBox()
        Me.AttivaLicenza = New System.Windows.Forms.Button()
        Me.DisattivaLicenza = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(-1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(604, 63)
        Me.Panel1.TabIndex = 203
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(9, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(248, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = " (inserimento / modifica codice di licenza)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(11, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Licenza"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelCopriCodice)
        Me.GroupBox1.Controls.Add(Me.ProgressBar)
        Me.GroupBox1.Controls.Add(Me.CodicePerAttivazione)
        Me.GroupBox1.Controls.Add(Me.AttivaLicenza)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(378, 111)
        Me.GroupBox1.TabIndex = 204
        Me.GroupBox1.TabStop = False
        '
        'LabelCopriCodice
        '
        Me.LabelCopriCodice.BackColor = System.Drawing.Color.White
        Me.LabelCopriCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelCopriCodice.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopriCodice.ForeColor = System.Drawing.Color.LightGray
        Me.LabelCopriCodice.Location = New System.Drawing.Point(7, 14)
        Me.LabelCopriCodice.Name = "LabelCopriCodice"
        Me.LabelCopriCodice.Size = New System.Drawing.Size(364, 22)
        Me.LabelCopriCodice.TabIndex = 23
        Me.LabelCopriCodice.Text = "Inserisci il codice licenza ..."
        Me.LabelCopriCodice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(5, 41)
        Me.ProgressBar.MarqueeAnimationSpeed = 10
        Me.ProgressBar.Maximum = 10
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(368, 13)
        Me.ProgressBar.TabIndex = 11
        '
        'CodicePerAttivazione
        '
        Me.CodicePerAttivazione.BackColor = System.Drawing.Color.White
        Me.CodicePerAttivazione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CodicePerAttivazione.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodicePerAttivazione.Location = New System.Drawing.Point(5, 13)
        Me.CodicePerAttivazione.MaxLength = 10
        Me.CodicePerAttivazione.Name = "CodicePerAttivazione"
        Me.CodicePerAttivazione.Size = New System.Drawing.Size(368, 26)
        Me.CodicePerAttivazione.TabIndex = 0
        Me.CodicePerAttivazione.TabStop = False
        Me.CodicePerAttivazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AttivaLicenza
        '
        Me.AttivaLicenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AttivaLicenza.Enabled = False
        Me.AttivaLicenza.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AttivaLicenza.ForeColor = System.Drawing.SystemColors.InfoText
        Me.AttivaLicenza.Location = New System.Drawing.Point(4, 55)
        Me.AttivaLicenza.Name = "AttivaLicenza"
        Me.AttivaLicenza.Size = New System.Drawing.Size(315, 51)
        Me.AttivaLicenza.TabIndex = 16
        Me.AttivaLicenza.TabStop = False
        Me.AttivaLicenza.Text = "Attiva licenza ..."
        Me.AttivaLicenza.UseVisualStyleBackColor = True
        '
        'DisattivaLicenza
        '
        Me.DisattivaLicenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DisattivaLicenza.Enabled = False
        Me.DisattivaLicenza.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisattivaLicenza.ForeColor = System.Drawing.SystemColors.InfoText
        Me.DisattivaLicenza.Image = CType(resources.GetObject("DisattivaLicenza.Image"), System.Drawing.Image)
        Me.DisattivaLicenza.Location = New System.Drawing.Point(323, 116)
        Me.DisattivaLicenza.Name = "DisattivaLicenza"
        Me.DisattivaLicenza.Size = New System.Drawing.Size(56, 51)
        Me.DisattivaLicenza.TabIndex = 24
        Me.DisattivaLicenza.TabStop = False
        Me.DisattivaLicenza.UseVisualStyleBackColor = True
        '
        'F_LicenzaVersioneRivenditori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 175)
        Me.Controls.Add(Me.DisattivaLicenza)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(404, 214)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(404, 214)
        Me.Name = "F_LicenzaVersioneRivenditori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCopriCodice As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents CodicePerAttivazione As System.Windows.Forms.TextBox
    Friend WithEvents AttivaLicenza As System.Windows.Forms.Button
    Friend WithEvents DisattivaLicenza As System.Windows.Forms.Button
End Class
