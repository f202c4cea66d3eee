' Layout shared by the read-only text windows F_Benvenuto, F_LimitiDemo, F_ContrattoLicenza and
' F_VersioneDatabasePiuRecente (each sets its Name, Text and size in its Sub New).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial MustInherit Class F_FinestraTesto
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
        Me.Testo = New System.Windows.Forms.TextBox()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Testo
        '
        Me.Testo.BackColor = System.Drawing.Color.White
        Me.Testo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Testo.Location = New System.Drawing.Point(10, 10)
        Me.Testo.Multiline = True
        Me.Testo.Name = "Testo"
        Me.Testo.ReadOnly = True
        Me.Testo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Testo.Size = New System.Drawing.Size(440, 180)
        Me.Testo.TabStop = False
        '
        'Chiudi
        '
        Me.Chiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Chiudi.Location = New System.Drawing.Point(365, 198)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(85, 27)
        Me.Chiudi.TabIndex = 0
        Me.Chiudi.Text = "Chiudi"
        '
        'F_FinestraTesto
        '
        Me.AcceptButton = Me.Chiudi
        Me.CancelButton = Me.Chiudi
        Me.ClientSize = New System.Drawing.Size(460, 235)
        Me.Controls.Add(Me.Testo)
        Me.Controls.Add(Me.Chiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Testo As System.Windows.Forms.TextBox
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
