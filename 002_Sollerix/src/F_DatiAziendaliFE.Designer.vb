<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_DatiAziendaliFE
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelCampi As System.Windows.Forms.Panel
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PanelCampi = New System.Windows.Forms.Panel()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.PanelCampi.Location = New System.Drawing.Point(0, 0)
        Me.PanelCampi.Size = New System.Drawing.Size(720, 520)
        Me.PanelCampi.AutoScroll = True
        Me.PanelCampi.Name = "PanelCampi"
        Me.Salva.Location = New System.Drawing.Point(8, 530)
        Me.Salva.Size = New System.Drawing.Size(150, 28)
        Me.Salva.Name = "Salva"
        Me.Salva.Text = "Salva"
        Me.Chiudi.Location = New System.Drawing.Point(562, 530)
        Me.Chiudi.Size = New System.Drawing.Size(150, 28)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.ClientSize = New System.Drawing.Size(720, 566)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.PanelCampi)
        Me.Controls.Add(Me.Salva)
        Me.Controls.Add(Me.Chiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "F_DatiAziendaliFE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Dati aziendali per la fattura elettronica"
        Me.ResumeLayout(False)
    End Sub

End Class
