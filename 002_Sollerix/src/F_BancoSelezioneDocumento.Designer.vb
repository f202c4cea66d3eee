<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_BancoSelezioneDocumento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BancoSelezioneDocumento))
        Me.Doc = New System.Windows.Forms.ComboBox()
        Me.CodiceDocumento = New System.Windows.Forms.ComboBox()
        Me.TipoDocumento = New System.Windows.Forms.TextBox()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Doc
        '
        Me.Doc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Doc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Doc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Doc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Doc.FormattingEnabled = True
        Me.Doc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Doc.IntegralHeight = False
        Me.Doc.ItemHeight = 15
        Me.Doc.Location = New System.Drawing.Point(6, 13)
        Me.Doc.MaxDropDownItems = 15
        Me.Doc.Name = "Doc"
        Me.Doc.Size = New System.Drawing.Size(394, 23)
        Me.Doc.TabIndex = 185
        Me.Doc.TabStop = False
        '
        'CodiceDocumento
        '
        Me.CodiceDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodiceDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceDocumento.FormattingEnabled = True
        Me.CodiceDocumento.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CodiceDocumento.ItemHeight = 15
        Me.CodiceDocumento.Location = New System.Drawing.Point(49, 138)
        Me.CodiceDocumento.MaxDropDownItems = 30
        Me.CodiceDocumento.Name = "CodiceDocumento"
        Me.CodiceDocumento.Size = New System.Drawing.Size(78, 23)
        Me.CodiceDocumento.TabIndex = 183
        Me.CodiceDocumento.TabStop = False
        Me.CodiceDocumento.Visible = False
        '
        'TipoDocumento
        '
        Me.TipoDocumento.BackColor = System.Drawing.SystemColors.Info
        Me.TipoDocumento.Enabled = False
        Me.TipoDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDocumento.Location = New System.Drawing.Point(133, 138)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.ReadOnly = True
        Me.TipoDocumento.Size = New System.Drawing.Size(149, 21)
        Me.TipoDocumento.TabIndex = 184
        Me.TipoDocumento.TabStop = False
        Me.TipoDocumento.Visible = False
        '
        'Conferma
        '
        Me.Conferma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Conferma.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conferma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(183, 48)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(231, 48)
        Me.Conferma.TabIndex = 186
        Me.Conferma.Text = "Conferma"
        Me.Conferma.UseVisualStyleBackColor = True
        '
        'Annulla
        '
        Me.Annulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Annulla.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annulla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Annulla.Image = CType(resources.GetObject("Annulla.Image"), System.Drawing.Image)
        Me.Annulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Annulla.Location = New System.Drawing.Point(5, 48)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(177, 48)
        Me.Annulla.TabIndex = 187
        Me.Annulla.Text = "Annulla"
        Me.Annulla.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Doc)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 43)
        Me.GroupBox1.TabIndex = 188
        Me.GroupBox1.TabStop = False
        '
        'F_BancoSelezioneDocumento
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(420, 107)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Annulla)
        Me.Controls.Add(Me.Conferma)
        Me.Controls.Add(Me.CodiceDocumento)
        Me.Controls.Add(Me.TipoDocumento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_BancoSelezioneDocumento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione Documento"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Doc As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
