<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Calendario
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
        Me.Calendario = New System.Windows.Forms.MonthCalendar()
        Me.Oggi = New System.Windows.Forms.Button()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Calendario
        '
        Me.Calendario.Location = New System.Drawing.Point(9, 9)
        Me.Calendario.MaxSelectionCount = 1
        Me.Calendario.Name = "Calendario"
        Me.Calendario.TabIndex = 0
        '
        'Oggi
        '
        Me.Oggi.Location = New System.Drawing.Point(9, 180)
        Me.Oggi.Name = "Oggi"
        Me.Oggi.Size = New System.Drawing.Size(70, 27)
        Me.Oggi.TabIndex = 1
        Me.Oggi.Text = "Oggi"
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(85, 180)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(70, 27)
        Me.Conferma.TabIndex = 2
        Me.Conferma.Text = "OK"
        '
        'Annulla
        '
        Me.Annulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Annulla.Location = New System.Drawing.Point(161, 180)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(70, 27)
        Me.Annulla.TabIndex = 3
        Me.Annulla.Text = "Annulla"
        '
        'F_Calendario
        '
        Me.AcceptButton = Me.Conferma
        Me.CancelButton = Me.Annulla
        Me.ClientSize = New System.Drawing.Size(250, 216)
        Me.Controls.Add(Me.Calendario)
        Me.Controls.Add(Me.Oggi)
        Me.Controls.Add(Me.Conferma)
        Me.Controls.Add(Me.Annulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Calendario"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calendario"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Calendario As System.Windows.Forms.MonthCalendar
    Friend WithEvents Oggi As System.Windows.Forms.Button
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
End Class
