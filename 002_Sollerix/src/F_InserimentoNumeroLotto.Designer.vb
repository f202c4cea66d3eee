<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_InserimentoNumeroLotto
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
        Me.LabelArticolo = New System.Windows.Forms.Label()
        Me.CodiceArticolo = New System.Windows.Forms.TextBox()
        Me.GrigliaLotti = New System.Windows.Forms.DataGridView()
        Me.LabelNumeroLotto = New System.Windows.Forms.Label()
        Me.NumeroLotto = New System.Windows.Forms.TextBox()
        Me.LabelScadenzaLotto = New System.Windows.Forms.Label()
        Me.ScadenzaLotto = New System.Windows.Forms.TextBox()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        CType(Me.GrigliaLotti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelArticolo
        '
        Me.LabelArticolo.Location = New System.Drawing.Point(10, 12)
        Me.LabelArticolo.Name = "LabelArticolo"
        Me.LabelArticolo.Size = New System.Drawing.Size(80, 20)
        Me.LabelArticolo.Text = "Articolo:"
        Me.LabelArticolo.AutoSize = False
        Me.Controls.Add(Me.LabelArticolo)
        '
        'CodiceArticolo
        '
        Me.CodiceArticolo.Location = New System.Drawing.Point(95, 10)
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.Size = New System.Drawing.Size(200, 23)
        Me.CodiceArticolo.TabIndex = 0
        Me.CodiceArticolo.Text = ""
        Me.CodiceArticolo.ReadOnly = True
        Me.Controls.Add(Me.CodiceArticolo)
        '
        'GrigliaLotti
        '
        Me.GrigliaLotti.Location = New System.Drawing.Point(10, 42)
        Me.GrigliaLotti.Name = "GrigliaLotti"
        Me.GrigliaLotti.Size = New System.Drawing.Size(500, 260)
        Me.GrigliaLotti.TabIndex = 1
        Me.GrigliaLotti.AllowUserToAddRows = False
        Me.GrigliaLotti.AllowUserToDeleteRows = False
        Me.GrigliaLotti.RowHeadersWidth = 24
        Me.GrigliaLotti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaLotti.ReadOnly = True
        Me.Controls.Add(Me.GrigliaLotti)
        '
        'LabelNumeroLotto
        '
        Me.LabelNumeroLotto.Location = New System.Drawing.Point(10, 314)
        Me.LabelNumeroLotto.Name = "LabelNumeroLotto"
        Me.LabelNumeroLotto.Size = New System.Drawing.Size(90, 20)
        Me.LabelNumeroLotto.Text = "Lotto:"
        Me.LabelNumeroLotto.AutoSize = False
        Me.Controls.Add(Me.LabelNumeroLotto)
        '
        'NumeroLotto
        '
        Me.NumeroLotto.Location = New System.Drawing.Point(105, 312)
        Me.NumeroLotto.Name = "NumeroLotto"
        Me.NumeroLotto.Size = New System.Drawing.Size(200, 23)
        Me.NumeroLotto.TabIndex = 2
        Me.NumeroLotto.Text = ""
        Me.Controls.Add(Me.NumeroLotto)
        '
        'LabelScadenzaLotto
        '
        Me.LabelScadenzaLotto.Location = New System.Drawing.Point(10, 342)
        Me.LabelScadenzaLotto.Name = "LabelScadenzaLotto"
        Me.LabelScadenzaLotto.Size = New System.Drawing.Size(90, 20)
        Me.LabelScadenzaLotto.Text = "Scadenza:"
        Me.LabelScadenzaLotto.AutoSize = False
        Me.Controls.Add(Me.LabelScadenzaLotto)
        '
        'ScadenzaLotto
        '
        Me.ScadenzaLotto.Location = New System.Drawing.Point(105, 340)
        Me.ScadenzaLotto.Name = "ScadenzaLotto"
        Me.ScadenzaLotto.Size = New System.Drawing.Size(100, 23)
        Me.ScadenzaLotto.TabIndex = 3
        Me.ScadenzaLotto.Text = ""
        Me.Controls.Add(Me.ScadenzaLotto)
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(320, 362)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(90, 28)
        Me.Conferma.TabIndex = 4
        Me.Conferma.Text = "Conferma"
        Me.Controls.Add(Me.Conferma)
        '
        'Annulla
        '
        Me.Annulla.Location = New System.Drawing.Point(420, 362)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(90, 28)
        Me.Annulla.TabIndex = 5
        Me.Annulla.Text = "Annulla"
        Me.Controls.Add(Me.Annulla)
        '
        'F_InserimentoNumeroLotto
        '
        Me.ClientSize = New System.Drawing.Size(520, 400)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_InserimentoNumeroLotto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione numero lotto"
        CType(Me.GrigliaLotti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents LabelArticolo As System.Windows.Forms.Label
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents GrigliaLotti As System.Windows.Forms.DataGridView
    Friend WithEvents LabelNumeroLotto As System.Windows.Forms.Label
    Friend WithEvents NumeroLotto As System.Windows.Forms.TextBox
    Friend WithEvents LabelScadenzaLotto As System.Windows.Forms.Label
    Friend WithEvents ScadenzaLotto As System.Windows.Forms.TextBox
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
End Class
