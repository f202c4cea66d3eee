<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CercaAnagrafica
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
        Me.GroupBoxCampoRicerca = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CampoRicerca = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Codice = New System.Windows.Forms.TextBox()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.RagioneSociale = New System.Windows.Forms.TextBox()
        Me.GroupBoxCampoRicerca.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxCampoRicerca
        '
        Me.GroupBoxCampoRicerca.Controls.Add(Me.Label2)
        Me.GroupBoxCampoRicerca.Controls.Add(Me.CampoRicerca)
        Me.GroupBoxCampoRicerca.Location = New System.Drawing.Point(3, -3)
        Me.GroupBoxCampoRicerca.Name = "GroupBoxCampoRicerca"
        Me.GroupBoxCampoRicerca.Size = New System.Drawing.Size(439, 52)
        Me.GroupBoxCampoRicerca.TabIndex = 0
        Me.GroupBoxCampoRicerca.TabStop = False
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
        Me.Label2.Size = New System.Drawing.Size(433, 16)
        Me.Label2.TabIndex = 152
        Me.Label2.Text = "Ricerca per Codice / Ragione Sociale / Partita Iva"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CampoRicerca
        '
        Me.CampoRicerca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CampoRicerca.BackColor = System.Drawing.SystemColors.Info
        Me.CampoRicerca.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CampoRicerca.Location = New System.Drawing.Point(3, 27)
        Me.CampoRicerca.Name = "CampoRicerca"
        Me.CampoRicerca.Size = New System.Drawing.Size(433, 21)
        Me.CampoRicerca.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RagioneSociale)
        Me.GroupBox1.Controls.Add(Me.Codice)
        Me.GroupBox1.Controls.Add(Me.Indice)
        Me.GroupBox1.Controls.Add(Me.Griglia)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(439, 204)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Codice
        '
        Me.Codice.Location = New System.Drawing.Point(135, 150)
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(45, 20)
        Me.Codice.TabIndex = 3
        Me.Codice.Visible = False
        '
        'Indice
        '
        Me.Indice.Location = New System.Drawing.Point(84, 150)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(45, 20)
        Me.Indice.TabIndex = 2
        Me.Indice.Visible = False
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.ColumnHeadersVisible = False
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.GridColor = System.Drawing.Color.Gainsboro
        Me.Griglia.Location = New System.Drawing.Point(3, 9)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(433, 191)
        Me.Griglia.TabIndex = 2
        Me.Griglia.TabStop = False
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Location = New System.Drawing.Point(186, 150)
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(222, 20)
        Me.RagioneSociale.TabIndex = 4
        Me.RagioneSociale.Visible = False
        '
        'F_CercaAnagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 250)
        Me.Controls.Add(Me.GroupBoxCampoRicerca)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(461, 289)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(461, 289)
        Me.Name = "F_CercaAnagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cerca Anagrafica"
        Me.GroupBoxCampoRicerca.ResumeLayout(False)
        Me.GroupBoxCampoRicerca.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxCampoRicerca As System.Windows.Forms.GroupBox
    Friend WithEvents CampoRicerca As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.TextBox
End Class
