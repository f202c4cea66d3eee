<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DBinCloud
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
        Me.LabelStato = New System.Windows.Forms.Label()
        Me.ImportaDatiInCloud = New System.Windows.Forms.Button()
        Me.Informazioni = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelStato
        '
        Me.LabelStato.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.LabelStato.Location = New System.Drawing.Point(12, 10)
        Me.LabelStato.Name = "LabelStato"
        Me.LabelStato.Size = New System.Drawing.Size(436, 110)
        '
        'ImportaDatiInCloud
        '
        Me.ImportaDatiInCloud.Location = New System.Drawing.Point(12, 128)
        Me.ImportaDatiInCloud.Name = "ImportaDatiInCloud"
        Me.ImportaDatiInCloud.Size = New System.Drawing.Size(200, 27)
        Me.ImportaDatiInCloud.TabIndex = 0
        Me.ImportaDatiInCloud.Text = "Importa dati nel database inCloud"
        '
        'Informazioni
        '
        Me.Informazioni.Location = New System.Drawing.Point(218, 128)
        Me.Informazioni.Name = "Informazioni"
        Me.Informazioni.Size = New System.Drawing.Size(139, 27)
        Me.Informazioni.TabIndex = 1
        Me.Informazioni.Text = "Informazioni inCloud"
        '
        'Chiudi
        '
        Me.Chiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Chiudi.Location = New System.Drawing.Point(363, 128)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(85, 27)
        Me.Chiudi.TabIndex = 2
        Me.Chiudi.Text = "Chiudi"
        '
        'F_DBinCloud
        '
        Me.CancelButton = Me.Chiudi
        Me.ClientSize = New System.Drawing.Size(460, 166)
        Me.Controls.Add(Me.LabelStato)
        Me.Controls.Add(Me.ImportaDatiInCloud)
        Me.Controls.Add(Me.Informazioni)
        Me.Controls.Add(Me.Chiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_DBinCloud"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Database inCloud"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelStato As System.Windows.Forms.Label
    Friend WithEvents ImportaDatiInCloud As System.Windows.Forms.Button
    Friend WithEvents Informazioni As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
