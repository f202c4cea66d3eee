' Layout of F_TabellaGriglia: the grid and the Salva, Nuovo, Cancella and Chiudi buttons of the small
' tables F_ContiPrimaNota and F_TipologieDiarioPresenze, which add their fields and sizes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public MustInherit Class F_TabellaGriglia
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
        Me.components = New System.ComponentModel.Container()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Cancella = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 8)
        Me.Griglia.Size = New System.Drawing.Size(424, 250)
        Me.Griglia.TabIndex = 0
        Me.Griglia.Name = "Griglia"
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.ReadOnly = True
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.MultiSelect = False
        Me.Controls.Add(Me.Griglia)
        '
        'Salva
        '
        Me.Salva.Location = New System.Drawing.Point(8, 316)
        Me.Salva.Size = New System.Drawing.Size(100, 28)
        Me.Salva.TabIndex = 8
        Me.Salva.Name = "Salva"
        Me.Salva.Text = "Salva"
        Me.Salva.UseVisualStyleBackColor = True
        Me.Salva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Salva)
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(114, 316)
        Me.Nuovo.Size = New System.Drawing.Size(100, 28)
        Me.Nuovo.TabIndex = 9
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Text = "Nuovo"
        Me.Nuovo.UseVisualStyleBackColor = True
        Me.Nuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Nuovo)
        '
        'Cancella
        '
        Me.Cancella.Location = New System.Drawing.Point(220, 316)
        Me.Cancella.Size = New System.Drawing.Size(100, 28)
        Me.Cancella.TabIndex = 10
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Text = "Cancella"
        Me.Cancella.UseVisualStyleBackColor = True
        Me.Cancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Cancella)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(332, 316)
        Me.Chiudi.Size = New System.Drawing.Size(100, 28)
        Me.Chiudi.TabIndex = 11
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.Chiudi.UseVisualStyleBackColor = True
        Me.Chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Chiudi)
        '
        'F_TabellaGriglia
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
