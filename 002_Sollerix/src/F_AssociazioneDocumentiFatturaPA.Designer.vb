<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_AssociazioneDocumentiFatturaPA
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelDocumenti As System.Windows.Forms.Label
    Friend WithEvents GrigliaDocumentiCollegati As System.Windows.Forms.DataGridView
    Friend WithEvents LabelRighe As System.Windows.Forms.Label
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents PanelPulsanti As System.Windows.Forms.Panel
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelDocumenti = New System.Windows.Forms.Label()
        Me.GrigliaDocumentiCollegati = New System.Windows.Forms.DataGridView()
        Me.LabelRighe = New System.Windows.Forms.Label()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.PanelPulsanti = New System.Windows.Forms.Panel()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LabelDocumenti.Location = New System.Drawing.Point(8, 8)
        Me.LabelDocumenti.Size = New System.Drawing.Size(300, 18)
        Me.LabelDocumenti.Name = "LabelDocumenti"
        Me.LabelDocumenti.Text = "Documenti di riferimento"
        Me.GrigliaDocumentiCollegati.Location = New System.Drawing.Point(8, 28)
        Me.GrigliaDocumentiCollegati.Size = New System.Drawing.Size(300, 380)
        Me.GrigliaDocumentiCollegati.Name = "GrigliaDocumentiCollegati"
        Me.GrigliaDocumentiCollegati.AllowUserToAddRows = False
        Me.GrigliaDocumentiCollegati.AllowUserToDeleteRows = False
        Me.GrigliaDocumentiCollegati.ReadOnly = True
        Me.GrigliaDocumentiCollegati.RowHeadersVisible = False
        Me.GrigliaDocumentiCollegati.MultiSelect = False
        Me.GrigliaDocumentiCollegati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaDocumentiCollegati.BackgroundColor = System.Drawing.Color.White
        Me.LabelRighe.Location = New System.Drawing.Point(320, 8)
        Me.LabelRighe.Size = New System.Drawing.Size(460, 18)
        Me.LabelRighe.Name = "LabelRighe"
        Me.LabelRighe.Text = "Righe della fattura collegate al documento selezionato"
        Me.Griglia.Location = New System.Drawing.Point(320, 28)
        Me.Griglia.Size = New System.Drawing.Size(560, 380)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.PanelPulsanti.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelPulsanti.Height = 44
        Me.PanelPulsanti.Name = "PanelPulsanti"
        Me.Salva.Location = New System.Drawing.Point(8, 8)
        Me.Salva.Size = New System.Drawing.Size(200, 28)
        Me.Salva.Name = "Salva"
        Me.Salva.Text = "Salva collegamenti"
        Me.Chiudi.Location = New System.Drawing.Point(730, 8)
        Me.Chiudi.Size = New System.Drawing.Size(150, 28)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.PanelPulsanti.Controls.Add(Me.Salva)
        Me.PanelPulsanti.Controls.Add(Me.Chiudi)
        Me.ClientSize = New System.Drawing.Size(890, 460)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.LabelDocumenti)
        Me.Controls.Add(Me.GrigliaDocumentiCollegati)
        Me.Controls.Add(Me.LabelRighe)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.PanelPulsanti)
        Me.Name = "F_AssociazioneDocumentiFatturaPA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Collegamento righe / documenti di riferimento"
        Me.ResumeLayout(False)
    End Sub

End Class
