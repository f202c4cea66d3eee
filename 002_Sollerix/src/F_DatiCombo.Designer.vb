<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DatiCombo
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
        Me.LabelTitolo = New System.Windows.Forms.Label()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.ColonnaDescrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelTitolo
        '
        Me.LabelTitolo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitolo.Location = New System.Drawing.Point(10, 8)
        Me.LabelTitolo.Name = "LabelTitolo"
        Me.LabelTitolo.Size = New System.Drawing.Size(380, 20)
        '
        'ColonnaDescrizione
        '
        Me.ColonnaDescrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColonnaDescrizione.HeaderText = "Descrizione"
        Me.ColonnaDescrizione.MaxInputLength = 100
        Me.ColonnaDescrizione.Name = "Descrizione"
        '
        'Griglia
        '
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.Columns.Add(Me.ColonnaDescrizione)
        Me.Griglia.Location = New System.Drawing.Point(10, 32)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersWidth = 24
        Me.Griglia.Size = New System.Drawing.Size(380, 300)
        Me.Griglia.TabIndex = 0
        '
        'Salva
        '
        Me.Salva.Location = New System.Drawing.Point(214, 340)
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(85, 27)
        Me.Salva.TabIndex = 1
        Me.Salva.Text = "Salva"
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(305, 340)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(85, 27)
        Me.Chiudi.TabIndex = 2
        Me.Chiudi.Text = "Chiudi"
        '
        'F_DatiCombo
        '
        Me.ClientSize = New System.Drawing.Size(400, 376)
        Me.Controls.Add(Me.LabelTitolo)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.Salva)
        Me.Controls.Add(Me.Chiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_DatiCombo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Elenco valori"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelTitolo As System.Windows.Forms.Label
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents ColonnaDescrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
