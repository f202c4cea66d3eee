<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PrivacyPolicy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PrivacyPolicy))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.AccettoNominaResponsabile = New System.Windows.Forms.CheckBox
        Me.AccettoTerminiECondizioni = New System.Windows.Forms.CheckBox
        Me.AccettoPrivacyPolicy = New System.Windows.Forms.CheckBox
        Me.LinkNominaCondizioni = New System.Windows.Forms.LinkLabel
        Me.LinkTerminiECondizioni = New System.Windows.Forms.LinkLabel
        Me.LinkPrivacyPolicy = New System.Windows.Forms.LinkLabel
        Me.Continua = New System.Windows.Forms.Button
        Me.Annulla = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.AccettoNominaResponsabile)
        Me.GroupBox1.Controls.Add(Me.AccettoTerminiECondizioni)
        Me.GroupBox1.Controls.Add(Me.AccettoPrivacyPolicy)
        Me.GroupBox1.Controls.Add(Me.LinkNominaCondizioni)
        Me.GroupBox1.Controls.Add(Me.LinkTerminiECondizioni)
        Me.GroupBox1.Controls.Add(Me.LinkPrivacyPolicy)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(551, 108)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(204, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 14)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "----»"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(190, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 14)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "-----------»"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(155, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "-------------------»"
        '
        'AccettoNominaResponsabile
        '
        Me.AccettoNominaResponsabile.AutoSize = True
        Me.AccettoNominaResponsabile.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AccettoNominaResponsabile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AccettoNominaResponsabile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccettoNominaResponsabile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AccettoNominaResponsabile.Location = New System.Drawing.Point(245, 76)
        Me.AccettoNominaResponsabile.Name = "AccettoNominaResponsabile"
        Me.AccettoNominaResponsabile.Size = New System.Drawing.Size(241, 19)
        Me.AccettoNominaResponsabile.TabIndex = 5
        Me.AccettoNominaResponsabile.Text = "Accetto la ""Nomina del Responsabile"""
        Me.AccettoNominaResponsabile.UseVisualStyleBackColor = True
        '
        'AccettoTerminiECondizioni
        '
        Me.AccettoTerminiECondizioni.AutoSize = True
        Me.AccettoTerminiECondizioni.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AccettoTerminiECondizioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AccettoTerminiECondizioni.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccettoTerminiECondizioni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AccettoTerminiECondizioni.Location = New System.Drawing.Point(282, 46)
        Me.AccettoTerminiECondizioni.Name = "AccettoTerminiECondizioni"
        Me.AccettoTerminiECondizioni.Size = New System.Drawing.Size(204, 19)
        Me.AccettoTerminiECondizioni.TabIndex = 4
        Me.AccettoTerminiECondizioni.Text = "Accetto i ""Termini e Condizioni"""
        Me.AccettoTerminiECondizioni.UseVisualStyleBackColor = True
        '
        'AccettoPrivacyPolicy
        '
        Me.AccettoPrivacyPolicy.AutoSize = True
        Me.AccettoPrivacyPolicy.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AccettoPrivacyPolicy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AccettoPrivacyPolicy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccettoPrivacyPolicy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AccettoPrivacyPolicy.Location = New System.Drawing.Point(308, 17)
        Me.AccettoPrivacyPolicy.Name = "AccettoPrivacyPolicy"
        Me.AccettoPrivacyPolicy.Size = New System.Drawing.Size(177, 19)
        Me.AccettoPrivacyPolicy.TabIndex = 3
        Me.AccettoPrivacyPolicy.Text = "Accetto la ""Privacy Policy"""
        Me.AccettoPrivacyPolicy.UseVisualStyleBackColor = True
        '
        'LinkNominaCondizioni
        '
        Me.LinkNominaCondizioni.AutoSize = True
        Me.LinkNominaCondizioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkNominaCondizioni.Location = New System.Drawing.Point(74, 77)
        Me.LinkNominaCondizioni.Name = "LinkNominaCondizioni"
        Me.LinkNominaCondizioni.Size = New System.Drawing.Size(132, 15)
        Me.LinkNominaCondizioni.TabIndex = 2
        Me.LinkNominaCondizioni.TabStop = True
        Me.LinkNominaCondizioni.Text = "Nomina Responsabile"
        '
        'LinkTerminiECondizioni
        '
        Me.LinkTerminiECondizioni.AutoSize = True
        Me.LinkTerminiECondizioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkTerminiECondizioni.Location = New System.Drawing.Point(74, 47)
        Me.LinkTerminiECondizioni.Name = "LinkTerminiECondizioni"
        Me.LinkTerminiECondizioni.Size = New System.Drawing.Size(119, 15)
        Me.LinkTerminiECondizioni.TabIndex = 1
        Me.LinkTerminiECondizioni.TabStop = True
        Me.LinkTerminiECondizioni.Text = "Termini e Condizioni"
        '
        'LinkPrivacyPolicy
        '
        Me.LinkPrivacyPolicy.AutoSize = True
        Me.LinkPrivacyPolicy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkPrivacyPolicy.Location = New System.Drawing.Point(74, 18)
        Me.LinkPrivacyPolicy.Name = "LinkPrivacyPolicy"
        Me.LinkPrivacyPolicy.Size = New System.Drawing.Size(80, 15)
        Me.LinkPrivacyPolicy.TabIndex = 0
        Me.LinkPrivacyPolicy.TabStop = True
        Me.LinkPrivacyPolicy.Text = "Privacy Policy"
        '
        'Continua
        '
        Me.Continua.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Continua.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Continua.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Continua.Location = New System.Drawing.Point(3, 214)
        Me.Continua.Name = "Continua"
        Me.Continua.Size = New System.Drawing.Size(415, 41)
        Me.Continua.TabIndex = 6
        Me.Continua.Text = "Accetta e Continua ..."
        Me.Continua.UseVisualStyleBackColor = True
        '
        'Annulla
        '
        Me.Annulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Annulla.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annulla.Location = New System.Drawing.Point(418, 214)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(137, 41)
        Me.Annulla.TabIndex = 7
        Me.Annulla.Text = "Annulla"
        Me.Annulla.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(539, 57)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, -2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(551, 109)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(2, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 35)
        Me.Panel1.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(153, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Adeguamento GDPR"
        '
        'F_PrivacyPolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Annulla)
        Me.Controls.Add(Me.Continua)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(575, 299)
        Me.MinimumSize = New System.Drawing.Size(575, 299)
        Me.Name = "F_PrivacyPolicy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AccettoNominaResponsabile As System.Windows.Forms.CheckBox
    Friend WithEvents AccettoTerminiECondizioni As System.Windows.Forms.CheckBox
    Friend WithEvents AccettoPrivacyPolicy As System.Windows.Forms.CheckBox
    Friend WithEvents LinkNominaCondizioni As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkTerminiECondizioni As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkPrivacyPolicy As System.Windows.Forms.LinkLabel
    Friend WithEvents Continua As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
