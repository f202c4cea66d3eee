<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_AnteprimaDiSTampaVisualizzatoreXML
    Inherits System.Windows.Forms.Form

    Friend WithEvents PercorsoFile As System.Windows.Forms.TextBox
    Friend WithEvents Albero As System.Windows.Forms.TreeView
    Friend WithEvents Riepilogo As System.Windows.Forms.DataGridView
    Friend WithEvents Divisore As System.Windows.Forms.Splitter

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PercorsoFile = New System.Windows.Forms.TextBox()
        Me.Albero = New System.Windows.Forms.TreeView()
        Me.Riepilogo = New System.Windows.Forms.DataGridView()
        Me.Divisore = New System.Windows.Forms.Splitter()
        Me.SuspendLayout()
        '
        'PercorsoFile
        '
        Me.PercorsoFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.PercorsoFile.ReadOnly = True
        Me.PercorsoFile.Name = "PercorsoFile"
        '
        'Albero
        '
        Me.Albero.Dock = System.Windows.Forms.DockStyle.Left
        Me.Albero.Width = 380
        Me.Albero.Name = "Albero"
        '
        'Divisore
        '
        Me.Divisore.Dock = System.Windows.Forms.DockStyle.Left
        Me.Divisore.Name = "Divisore"
        '
        'Riepilogo
        '
        Me.Riepilogo.AllowUserToAddRows = False
        Me.Riepilogo.AllowUserToDeleteRows = False
        Me.Riepilogo.ReadOnly = True
        Me.Riepilogo.RowHeadersVisible = False
        Me.Riepilogo.BackgroundColor = System.Drawing.Color.White
        Me.Riepilogo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Riepilogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Riepilogo.Name = "Riepilogo"
        '
        'F_AnteprimaDiSTampaVisualizzatoreXML
        '
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.Riepilogo)
        Me.Controls.Add(Me.Divisore)
        Me.Controls.Add(Me.Albero)
        Me.Controls.Add(Me.PercorsoFile)
        Me.Name = "F_AnteprimaDiSTampaVisualizzatoreXML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Visualizzazione fattura elettronica"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
