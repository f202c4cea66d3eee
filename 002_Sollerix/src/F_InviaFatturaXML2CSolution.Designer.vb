<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_InviaFatturaXML2CSolution
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelTitolo As System.Windows.Forms.Label
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents PanelPulsanti As System.Windows.Forms.Panel
    Friend WithEvents Visualizza As System.Windows.Forms.Button
    Friend WithEvents Importa As System.Windows.Forms.Button
    Friend WithEvents Aggiorna As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelTitolo = New System.Windows.Forms.Label()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.PanelPulsanti = New System.Windows.Forms.Panel()
        Me.Visualizza = New System.Windows.Forms.Button()
        Me.Importa = New System.Windows.Forms.Button()
        Me.Aggiorna = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelTitolo
        '
        Me.LabelTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitolo.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitolo.Height = 30
        Me.LabelTitolo.Name = "LabelTitolo"
        Me.LabelTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.MultiSelect = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Griglia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Griglia.Name = "Griglia"
        '
        'PanelPulsanti
        '
        Me.PanelPulsanti.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelPulsanti.Size = New System.Drawing.Size(900, 44)
        Me.PanelPulsanti.Name = "PanelPulsanti"
        Me.Visualizza.Location = New System.Drawing.Point(8, 8)
        Me.Visualizza.Size = New System.Drawing.Size(150, 28)
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Text = "Visualizza"
        Me.Importa.Location = New System.Drawing.Point(166, 8)
        Me.Importa.Size = New System.Drawing.Size(150, 28)
        Me.Importa.Name = "Importa"
        Me.Importa.Text = "Importa documento"
        Me.Aggiorna.Location = New System.Drawing.Point(324, 8)
        Me.Aggiorna.Size = New System.Drawing.Size(150, 28)
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Text = "Aggiorna"
        Me.Chiudi.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Chiudi.Location = New System.Drawing.Point(742, 8)
        Me.Chiudi.Size = New System.Drawing.Size(150, 28)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.PanelPulsanti.Controls.Add(Me.Visualizza)
        Me.PanelPulsanti.Controls.Add(Me.Importa)
        Me.PanelPulsanti.Controls.Add(Me.Aggiorna)
        Me.PanelPulsanti.Controls.Add(Me.Chiudi)
        '
        'F_InviaFatturaXML2CSolution
        '
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.PanelPulsanti)
        Me.Controls.Add(Me.LabelTitolo)
        Me.Name = "F_InviaFatturaXML2CSolution"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Fatturazione elettronica"
        Me.ResumeLayout(False)
    End Sub

End Class
