<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AltriDatiGestionali
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelRigaDocumento = New System.Windows.Forms.Label()
        Me.RigaDocumento = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelRigaDocumento
        '
        Me.LabelRigaDocumento.Location = New System.Drawing.Point(10, 12)
        Me.LabelRigaDocumento.Name = "LabelRigaDocumento"
        Me.LabelRigaDocumento.Size = New System.Drawing.Size(110, 20)
        Me.LabelRigaDocumento.Text = "Riga documento:"
        Me.LabelRigaDocumento.AutoSize = False
        Me.Controls.Add(Me.LabelRigaDocumento)
        '
        'RigaDocumento
        '
        Me.RigaDocumento.Location = New System.Drawing.Point(125, 10)
        Me.RigaDocumento.Name = "RigaDocumento"
        Me.RigaDocumento.Size = New System.Drawing.Size(60, 23)
        Me.RigaDocumento.TabIndex = 0
        Me.RigaDocumento.Text = ""
        Me.RigaDocumento.ReadOnly = True
        Me.Controls.Add(Me.RigaDocumento)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(10, 42)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(620, 270)
        Me.Griglia.TabIndex = 1
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersWidth = 24
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.AllowUserToAddRows = True
        Me.Griglia.AllowUserToDeleteRows = True
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Controls.Add(Me.Griglia)
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(440, 322)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(90, 28)
        Me.Conferma.TabIndex = 2
        Me.Conferma.Text = "Conferma"
        Me.Controls.Add(Me.Conferma)
        '
        'Annulla
        '
        Me.Annulla.Location = New System.Drawing.Point(540, 322)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(90, 28)
        Me.Annulla.TabIndex = 3
        Me.Annulla.Text = "Annulla"
        Me.Controls.Add(Me.Annulla)
        '
        'F_AltriDatiGestionali
        '
        Me.ClientSize = New System.Drawing.Size(640, 360)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_AltriDatiGestionali"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Altri dati gestionali della riga"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents LabelRigaDocumento As System.Windows.Forms.Label
    Friend WithEvents RigaDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
End Class
