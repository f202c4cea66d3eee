<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_GuadagnoDocumento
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
        Me.LabelTotaleVendita = New System.Windows.Forms.Label()
        Me.TotaleVendita = New System.Windows.Forms.TextBox()
        Me.LabelTotaleCosto = New System.Windows.Forms.Label()
        Me.TotaleCosto = New System.Windows.Forms.TextBox()
        Me.LabelGuadagno = New System.Windows.Forms.Label()
        Me.Guadagno = New System.Windows.Forms.TextBox()
        Me.LabelPercentuale = New System.Windows.Forms.Label()
        Me.Percentuale = New System.Windows.Forms.TextBox()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(10, 10)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.Size = New System.Drawing.Size(700, 300)
        Me.Griglia.TabIndex = 0
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersWidth = 24
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.ReadOnly = True
        Me.Controls.Add(Me.Griglia)
        '
        'LabelTotaleVendita
        '
        Me.LabelTotaleVendita.Location = New System.Drawing.Point(10, 322)
        Me.LabelTotaleVendita.Name = "LabelTotaleVendita"
        Me.LabelTotaleVendita.Size = New System.Drawing.Size(110, 20)
        Me.LabelTotaleVendita.Text = "Totale vendita:"
        Me.LabelTotaleVendita.AutoSize = False
        Me.Controls.Add(Me.LabelTotaleVendita)
        '
        'TotaleVendita
        '
        Me.TotaleVendita.Location = New System.Drawing.Point(125, 320)
        Me.TotaleVendita.Name = "TotaleVendita"
        Me.TotaleVendita.Size = New System.Drawing.Size(110, 23)
        Me.TotaleVendita.TabIndex = 1
        Me.TotaleVendita.Text = ""
        Me.TotaleVendita.ReadOnly = True
        Me.TotaleVendita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.TotaleVendita)
        '
        'LabelTotaleCosto
        '
        Me.LabelTotaleCosto.Location = New System.Drawing.Point(245, 322)
        Me.LabelTotaleCosto.Name = "LabelTotaleCosto"
        Me.LabelTotaleCosto.Size = New System.Drawing.Size(90, 20)
        Me.LabelTotaleCosto.Text = "Totale costo:"
        Me.LabelTotaleCosto.AutoSize = False
        Me.Controls.Add(Me.LabelTotaleCosto)
        '
        'TotaleCosto
        '
        Me.TotaleCosto.Location = New System.Drawing.Point(340, 320)
        Me.TotaleCosto.Name = "TotaleCosto"
        Me.TotaleCosto.Size = New System.Drawing.Size(110, 23)
        Me.TotaleCosto.TabIndex = 2
        Me.TotaleCosto.Text = ""
        Me.TotaleCosto.ReadOnly = True
        Me.TotaleCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.TotaleCosto)
        '
        'LabelGuadagno
        '
        Me.LabelGuadagno.Location = New System.Drawing.Point(10, 352)
        Me.LabelGuadagno.Name = "LabelGuadagno"
        Me.LabelGuadagno.Size = New System.Drawing.Size(110, 20)
        Me.LabelGuadagno.Text = "Guadagno:"
        Me.LabelGuadagno.AutoSize = False
        Me.Controls.Add(Me.LabelGuadagno)
        '
        'Guadagno
        '
        Me.Guadagno.Location = New System.Drawing.Point(125, 350)
        Me.Guadagno.Name = "Guadagno"
        Me.Guadagno.Size = New System.Drawing.Size(110, 23)
        Me.Guadagno.TabIndex = 3
        Me.Guadagno.Text = ""
        Me.Guadagno.ReadOnly = True
        Me.Guadagno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.Guadagno)
        '
        'LabelPercentuale
        '
        Me.LabelPercentuale.Location = New System.Drawing.Point(245, 352)
        Me.LabelPercentuale.Name = "LabelPercentuale"
        Me.LabelPercentuale.Size = New System.Drawing.Size(90, 20)
        Me.LabelPercentuale.Text = "Ricarico %:"
        Me.LabelPercentuale.AutoSize = False
        Me.Controls.Add(Me.LabelPercentuale)
        '
        'Percentuale
        '
        Me.Percentuale.Location = New System.Drawing.Point(340, 350)
        Me.Percentuale.Name = "Percentuale"
        Me.Percentuale.Size = New System.Drawing.Size(110, 23)
        Me.Percentuale.TabIndex = 4
        Me.Percentuale.Text = ""
        Me.Percentuale.ReadOnly = True
        Me.Percentuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.Percentuale)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(620, 382)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.TabIndex = 5
        Me.Chiudi.Text = "Chiudi"
        Me.Controls.Add(Me.Chiudi)
        '
        'F_GuadagnoDocumento
        '
        Me.ClientSize = New System.Drawing.Size(720, 420)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_GuadagnoDocumento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Guadagno del documento"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelTotaleVendita As System.Windows.Forms.Label
    Friend WithEvents TotaleVendita As System.Windows.Forms.TextBox
    Friend WithEvents LabelTotaleCosto As System.Windows.Forms.Label
    Friend WithEvents TotaleCosto As System.Windows.Forms.TextBox
    Friend WithEvents LabelGuadagno As System.Windows.Forms.Label
    Friend WithEvents Guadagno As System.Windows.Forms.TextBox
    Friend WithEvents LabelPercentuale As System.Windows.Forms.Label
    Friend WithEvents Percentuale As System.Windows.Forms.TextBox
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
