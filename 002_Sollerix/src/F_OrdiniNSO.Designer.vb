<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_OrdiniNSO
    Inherits System.Windows.Forms.Form

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Chiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.Location = New System.Drawing.Point(8, 8)
        Me.Griglia.Size = New System.Drawing.Size(884, 460)
        Me.Griglia.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Griglia.Name = "Griglia"
        Me.Chiudi.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Chiudi.Location = New System.Drawing.Point(742, 476)
        Me.Chiudi.Size = New System.Drawing.Size(150, 28)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.ClientSize = New System.Drawing.Size(900, 512)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.Chiudi)
        Me.Name = "F_OrdiniNSO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Ordini NSO ricevuti"
        Me.ResumeLayout(False)
    End Sub

End Class
