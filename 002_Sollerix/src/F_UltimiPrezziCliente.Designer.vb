<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_UltimiPrezziCliente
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
        Me.LabelAnagrafica = New System.Windows.Forms.Label()
        Me.CodiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.Anagrafica = New System.Windows.Forms.TextBox()
        Me.LabelArticolo = New System.Windows.Forms.Label()
        Me.CodiceArticolo = New System.Windows.Forms.TextBox()
        Me.Articolo = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelAnagrafica
        '
        Me.LabelAnagrafica.Location = New System.Drawing.Point(10, 12)
        Me.LabelAnagrafica.Name = "LabelAnagrafica"
        Me.LabelAnagrafica.Size = New System.Drawing.Size(80, 20)
        Me.LabelAnagrafica.Text = "Cliente:"
        Me.LabelAnagrafica.AutoSize = False
        Me.Controls.Add(Me.LabelAnagrafica)
        '
        'CodiceAnagrafica
        '
        Me.CodiceAnagrafica.Location = New System.Drawing.Point(95, 10)
        Me.CodiceAnagrafica.Name = "CodiceAnagrafica"
        Me.CodiceAnagrafica.Size = New System.Drawing.Size(110, 23)
        Me.CodiceAnagrafica.TabIndex = 0
        Me.CodiceAnagrafica.Text = ""
        Me.CodiceAnagrafica.ReadOnly = True
        Me.Controls.Add(Me.CodiceAnagrafica)
        '
        'Anagrafica
        '
        Me.Anagrafica.Location = New System.Drawing.Point(210, 10)
        Me.Anagrafica.Name = "Anagrafica"
        Me.Anagrafica.Size = New System.Drawing.Size(420, 23)
        Me.Anagrafica.TabIndex = 1
        Me.Anagrafica.Text = ""
        Me.Anagrafica.ReadOnly = True
        Me.Controls.Add(Me.Anagrafica)
        '
        'LabelArticolo
        '
        Me.LabelArticolo.Location = New System.Drawing.Point(10, 42)
        Me.LabelArticolo.Name = "LabelArticolo"
        Me.LabelArticolo.Size = New System.Drawing.Size(80, 20)
        Me.LabelArticolo.Text = "Articolo:"
        Me.LabelArticolo.AutoSize = False
        Me.Controls.Add(Me.LabelArticolo)
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.Location = New System.Drawing.Point(95, 40)
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Size = New System.Drawing.Size(110, 23)
        Me.CodiceArticolo.TabIndex = 2
        Me.CodiceArticolo.Text = ""
        Me.CodiceArticolo.ReadOnly = True
        Me.Controls.Add(Me.CodiceArticolo)
        '
        'Articolo
        '
        Me.Articolo.Location = New System.Drawing.Point(210, 40)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(420, 23)
        Me.Articolo.TabIndex = 3
        Me.Articolo.Text = ""
        Me.Articolo.ReadOnly = True
        Me.Controls.Add(Me.Articolo)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(10, 72)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(620, 280)
        Me.Griglia.TabIndex = 4
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersWidth = 24
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.ReadOnly = True
        Me.Controls.Add(Me.Griglia)
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(440, 362)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(90, 28)
        Me.Conferma.TabIndex = 5
        Me.Conferma.Text = "Conferma"
        Me.Controls.Add(Me.Conferma)
        '
        'Annulla
        '
        Me.Annulla.Location = New System.Drawing.Point(540, 362)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(90, 28)
        Me.Annulla.TabIndex = 6
        Me.Annulla.Text = "Annulla"
        Me.Controls.Add(Me.Annulla)
        '
        'F_UltimiPrezziCliente
        '
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_UltimiPrezziCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ultimi prezzi praticati"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents LabelAnagrafica As System.Windows.Forms.Label
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents Anagrafica As System.Windows.Forms.TextBox
    Friend WithEvents LabelArticolo As System.Windows.Forms.Label
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents Articolo As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
End Class
