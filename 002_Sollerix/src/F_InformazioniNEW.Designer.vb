<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_InformazioniNEW
    Inherits System.Windows.Forms.Form

    Friend WithEvents Testo As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Testo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.Testo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Testo.Multiline = True
        Me.Testo.ReadOnly = True
        Me.Testo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Testo.BackColor = System.Drawing.Color.White
        Me.Testo.Name = "Testo"
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.Testo)
        Me.Name = "F_InformazioniNEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Informazioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
