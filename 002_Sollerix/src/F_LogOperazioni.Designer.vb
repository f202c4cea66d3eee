<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LogOperazioni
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
        Me.LabelCerca = New System.Windows.Forms.Label()
        Me.Cerca = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.LabelTotale = New System.Windows.Forms.Label()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelCerca
        '
        Me.LabelCerca.Location = New System.Drawing.Point(10, 13)
        Me.LabelCerca.Name = "LabelCerca"
        Me.LabelCerca.Size = New System.Drawing.Size(60, 18)
        Me.LabelCerca.Text = "Cerca:"
        '
        'Cerca
        '
        Me.Cerca.Location = New System.Drawing.Point(72, 10)
        Me.Cerca.Name = "Cerca"
        Me.Cerca.Size = New System.Drawing.Size(300, 20)
        Me.Cerca.TabIndex = 1
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.Location = New System.Drawing.Point(10, 38)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(860, 440)
        Me.Griglia.TabIndex = 0
        '
        'LabelTotale
        '
        Me.LabelTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelTotale.Location = New System.Drawing.Point(10, 490)
        Me.LabelTotale.Name = "LabelTotale"
        Me.LabelTotale.Size = New System.Drawing.Size(300, 18)
        '
        'Chiudi
        '
        Me.Chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chiudi.Location = New System.Drawing.Point(785, 485)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(85, 27)
        Me.Chiudi.TabIndex = 2
        Me.Chiudi.Text = "Chiudi"
        '
        'F_LogOperazioni
        '
        Me.ClientSize = New System.Drawing.Size(880, 520)
        Me.Controls.Add(Me.LabelCerca)
        Me.Controls.Add(Me.Cerca)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.LabelTotale)
        Me.Controls.Add(Me.Chiudi)
        Me.Name = "F_LogOperazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Log operazioni"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelCerca As System.Windows.Forms.Label
    Friend WithEvents Cerca As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelTotale As System.Windows.Forms.Label
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
