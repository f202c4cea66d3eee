<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_ImportaDaXML
    Inherits System.Windows.Forms.Form

    Friend WithEvents SelezionaFile As System.Windows.Forms.Button
    Friend WithEvents PercorsoFile As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Importa As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SelezionaFile = New System.Windows.Forms.Button()
        Me.PercorsoFile = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Importa = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.SelezionaFile.Location = New System.Drawing.Point(8, 8)
        Me.SelezionaFile.Size = New System.Drawing.Size(150, 26)
        Me.SelezionaFile.Name = "SelezionaFile"
        Me.SelezionaFile.Text = "Seleziona file ..."
        Me.PercorsoFile.Location = New System.Drawing.Point(166, 10)
        Me.PercorsoFile.Size = New System.Drawing.Size(626, 22)
        Me.PercorsoFile.ReadOnly = True
        Me.PercorsoFile.Name = "PercorsoFile"
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.Location = New System.Drawing.Point(8, 42)
        Me.Griglia.Size = New System.Drawing.Size(784, 360)
        Me.Griglia.Name = "Griglia"
        Me.Importa.Location = New System.Drawing.Point(8, 410)
        Me.Importa.Size = New System.Drawing.Size(200, 28)
        Me.Importa.Name = "Importa"
        Me.Importa.Text = "Importa righe nel documento"
        Me.Chiudi.Location = New System.Drawing.Point(642, 410)
        Me.Chiudi.Size = New System.Drawing.Size(150, 28)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.ClientSize = New System.Drawing.Size(800, 446)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.SelezionaFile)
        Me.Controls.Add(Me.PercorsoFile)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.Importa)
        Me.Controls.Add(Me.Chiudi)
        Me.Name = "F_ImportaDaXML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Importazione righe da XML"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
