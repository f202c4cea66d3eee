<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_OrdinamentoDocumenti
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
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Su = New System.Windows.Forms.Button()
        Me.Giu = New System.Windows.Forms.Button()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(10, 10)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(340, 400)
        Me.Griglia.TabIndex = 0
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersWidth = 24
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.ReadOnly = True
        Me.Griglia.MultiSelect = False
        Me.Controls.Add(Me.Griglia)
        '
        'Su
        '
        Me.Su.Location = New System.Drawing.Point(360, 10)
        Me.Su.Name = "Su"
        Me.Su.Size = New System.Drawing.Size(90, 28)
        Me.Su.TabIndex = 1
        Me.Su.Text = "Su"
        Me.Controls.Add(Me.Su)
        '
        'Giu
        '
        Me.Giu.Location = New System.Drawing.Point(360, 44)
        Me.Giu.Name = "Giu"
        Me.Giu.Size = New System.Drawing.Size(90, 28)
        Me.Giu.TabIndex = 2
        Me.Giu.Text = "Giù"
        Me.Controls.Add(Me.Giu)
        '
        'Salva
        '
        Me.Salva.Location = New System.Drawing.Point(360, 348)
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(90, 28)
        Me.Salva.TabIndex = 3
        Me.Salva.Text = "Salva"
        Me.Controls.Add(Me.Salva)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(360, 382)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.TabIndex = 4
        Me.Chiudi.Text = "Chiudi"
        Me.Controls.Add(Me.Chiudi)
        '
        'F_OrdinamentoDocumenti
        '
        Me.ClientSize = New System.Drawing.Size(460, 420)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_OrdinamentoDocumenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordinamento dei documenti nei menu"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Su As System.Windows.Forms.Button
    Friend WithEvents Giu As System.Windows.Forms.Button
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
