<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Password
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
        Me.Titolo = New System.Windows.Forms.Label()
        Me.ValoreProposto = New System.Windows.Forms.TextBox()
        Me.AbilitaPasswordChar = New System.Windows.Forms.CheckBox()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Titolo
        '
        Me.Titolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Titolo.Location = New System.Drawing.Point(12, 10)
        Me.Titolo.Name = "Titolo"
        Me.Titolo.Size = New System.Drawing.Size(360, 34)
        Me.Titolo.Text = "Inserire il valore"
        '
        'ValoreProposto
        '
        Me.ValoreProposto.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ValoreProposto.Location = New System.Drawing.Point(12, 48)
        Me.ValoreProposto.Name = "ValoreProposto"
        Me.ValoreProposto.Size = New System.Drawing.Size(360, 21)
        Me.ValoreProposto.TabIndex = 0
        '
        'AbilitaPasswordChar
        '
        Me.AbilitaPasswordChar.Location = New System.Drawing.Point(12, 76)
        Me.AbilitaPasswordChar.Name = "AbilitaPasswordChar"
        Me.AbilitaPasswordChar.Size = New System.Drawing.Size(150, 20)
        Me.AbilitaPasswordChar.TabStop = False
        Me.AbilitaPasswordChar.Text = "Nascondi caratteri"
        Me.AbilitaPasswordChar.Visible = False
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(196, 104)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(85, 27)
        Me.Conferma.TabIndex = 1
        Me.Conferma.Text = "OK"
        '
        'Annulla
        '
        Me.Annulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Annulla.Location = New System.Drawing.Point(287, 104)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(85, 27)
        Me.Annulla.TabIndex = 2
        Me.Annulla.Text = "Annulla"
        '
        'F_Password
        '
        Me.AcceptButton = Me.Conferma
        Me.CancelButton = Me.Annulla
        Me.ClientSize = New System.Drawing.Size(384, 142)
        Me.Controls.Add(Me.Titolo)
        Me.Controls.Add(Me.ValoreProposto)
        Me.Controls.Add(Me.AbilitaPasswordChar)
        Me.Controls.Add(Me.Conferma)
        Me.Controls.Add(Me.Annulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Password"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Titolo As System.Windows.Forms.Label
    Friend WithEvents ValoreProposto As System.Windows.Forms.TextBox
    Friend WithEvents AbilitaPasswordChar As System.Windows.Forms.CheckBox
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
End Class
