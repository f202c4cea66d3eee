<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_ImportazioneDocumentiXML
    Inherits System.Windows.Forms.Form

    Friend WithEvents SelezionaFile As System.Windows.Forms.Button
    Friend WithEvents PercorsoFile As System.Windows.Forms.TextBox
    Friend WithEvents LabelTipoDocumento As System.Windows.Forms.Label
    Friend WithEvents TipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFornitore As System.Windows.Forms.Label
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Importa As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SelezionaFile = New System.Windows.Forms.Button()
        Me.PercorsoFile = New System.Windows.Forms.TextBox()
        Me.LabelTipoDocumento = New System.Windows.Forms.Label()
        Me.TipoDocumento = New System.Windows.Forms.ComboBox()
        Me.LabelFornitore = New System.Windows.Forms.Label()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Importa = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.SelezionaFile.Location = New System.Drawing.Point(8, 8)
        Me.SelezionaFile.Size = New System.Drawing.Size(170, 26)
        Me.SelezionaFile.Name = "SelezionaFile"
        Me.SelezionaFile.Text = "Seleziona fattura ..."
        Me.PercorsoFile.Location = New System.Drawing.Point(186, 10)
        Me.PercorsoFile.Size = New System.Drawing.Size(606, 22)
        Me.PercorsoFile.ReadOnly = True
        Me.PercorsoFile.Name = "PercorsoFile"
        Me.LabelTipoDocumento.Location = New System.Drawing.Point(8, 44)
        Me.LabelTipoDocumento.Size = New System.Drawing.Size(170, 18)
        Me.LabelTipoDocumento.Name = "LabelTipoDocumento"
        Me.LabelTipoDocumento.Text = "Registra come documento:"
        Me.TipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoDocumento.Location = New System.Drawing.Point(186, 40)
        Me.TipoDocumento.Size = New System.Drawing.Size(300, 23)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.LabelFornitore.Location = New System.Drawing.Point(8, 72)
        Me.LabelFornitore.Size = New System.Drawing.Size(784, 36)
        Me.LabelFornitore.Name = "LabelFornitore"
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Griglia.Location = New System.Drawing.Point(8, 112)
        Me.Griglia.Size = New System.Drawing.Size(784, 300)
        Me.Griglia.Name = "Griglia"
        Me.Importa.Location = New System.Drawing.Point(8, 420)
        Me.Importa.Size = New System.Drawing.Size(200, 28)
        Me.Importa.Name = "Importa"
        Me.Importa.Text = "Importa documento"
        Me.Chiudi.Location = New System.Drawing.Point(642, 420)
        Me.Chiudi.Size = New System.Drawing.Size(150, 28)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.ClientSize = New System.Drawing.Size(800, 456)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.SelezionaFile)
        Me.Controls.Add(Me.PercorsoFile)
        Me.Controls.Add(Me.LabelTipoDocumento)
        Me.Controls.Add(Me.TipoDocumento)
        Me.Controls.Add(Me.LabelFornitore)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.Importa)
        Me.Controls.Add(Me.Chiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "F_ImportazioneDocumentiXML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Importazione fattura elettronica"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
