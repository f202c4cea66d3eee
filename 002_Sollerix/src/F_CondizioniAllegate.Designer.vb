<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CondizioniAllegate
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
        Me.Elenco = New System.Windows.Forms.DataGridView()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.LabelNome = New System.Windows.Forms.Label()
        Me.Nome = New System.Windows.Forms.TextBox()
        Me.LabelCorpo = New System.Windows.Forms.Label()
        Me.Corpo = New System.Windows.Forms.TextBox()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Cancella = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Elenco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Elenco
        '
        Me.Elenco.Location = New System.Drawing.Point(10, 10)
        Me.Elenco.Name = "Elenco"
        Me.Elenco.Size = New System.Drawing.Size(220, 420)
        Me.Elenco.TabIndex = 0
        Me.Elenco.AllowUserToAddRows = False
        Me.Elenco.AllowUserToDeleteRows = False
        Me.Elenco.RowHeadersWidth = 24
        Me.Elenco.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Elenco.ReadOnly = True
        Me.Controls.Add(Me.Elenco)
        '
        'Indice
        '
        Me.Indice.Location = New System.Drawing.Point(240, 10)
        Me.Indice.Name = "Indice"
        Me.Indice.Size = New System.Drawing.Size(60, 23)
        Me.Indice.TabIndex = 1
        Me.Indice.Text = ""
        Me.Indice.Visible = False
        Me.Controls.Add(Me.Indice)
        '
        'LabelNome
        '
        Me.LabelNome.Location = New System.Drawing.Point(240, 12)
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Size = New System.Drawing.Size(60, 20)
        Me.LabelNome.Text = "Nome:"
        Me.LabelNome.AutoSize = False
        Me.Controls.Add(Me.LabelNome)
        '
        'Nome
        '
        Me.Nome.Location = New System.Drawing.Point(305, 10)
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(405, 23)
        Me.Nome.TabIndex = 2
        Me.Nome.Text = ""
        Me.Controls.Add(Me.Nome)
        '
        'LabelCorpo
        '
        Me.LabelCorpo.Location = New System.Drawing.Point(240, 42)
        Me.LabelCorpo.Name = "LabelCorpo"
        Me.LabelCorpo.Size = New System.Drawing.Size(100, 20)
        Me.LabelCorpo.Text = "Testo:"
        Me.LabelCorpo.AutoSize = False
        Me.Controls.Add(Me.LabelCorpo)
        '
        'Corpo
        '
        Me.Corpo.Location = New System.Drawing.Point(240, 64)
        Me.Corpo.Name = "Corpo"
        Me.Corpo.Size = New System.Drawing.Size(470, 366)
        Me.Corpo.TabIndex = 3
        Me.Corpo.Text = ""
        Me.Corpo.Multiline = True
        Me.Corpo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Controls.Add(Me.Corpo)
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(240, 442)
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Size = New System.Drawing.Size(90, 28)
        Me.Nuovo.TabIndex = 4
        Me.Nuovo.Text = "Nuovo"
        Me.Controls.Add(Me.Nuovo)
        '
        'Salva
        '
        Me.Salva.Location = New System.Drawing.Point(340, 442)
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(90, 28)
        Me.Salva.TabIndex = 5
        Me.Salva.Text = "Salva"
        Me.Controls.Add(Me.Salva)
        '
        'Cancella
        '
        Me.Cancella.Location = New System.Drawing.Point(440, 442)
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Size = New System.Drawing.Size(90, 28)
        Me.Cancella.TabIndex = 6
        Me.Cancella.Text = "Cancella"
        Me.Controls.Add(Me.Cancella)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(620, 442)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.TabIndex = 7
        Me.Chiudi.Text = "Chiudi"
        Me.Controls.Add(Me.Chiudi)
        '
        'F_CondizioniAllegate
        '
        Me.ClientSize = New System.Drawing.Size(720, 480)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_CondizioniAllegate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Condizioni allegate ai documenti"
        CType(Me.Elenco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Elenco As System.Windows.Forms.DataGridView
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents LabelNome As System.Windows.Forms.Label
    Friend WithEvents Nome As System.Windows.Forms.TextBox
    Friend WithEvents LabelCorpo As System.Windows.Forms.Label
    Friend WithEvents Corpo As System.Windows.Forms.TextBox
    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
