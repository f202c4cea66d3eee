' Layout shared by the "please wait" notices F_CaricaDati, F_ComunicazioneDataBaseWeb and
' F_TestConnessioneSQL (each sets its Name and Messaggio in its Sub New).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public MustInherit Class F_Attesa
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
        Me.components = New System.ComponentModel.Container()
        Me.Messaggio = New System.Windows.Forms.Label()
        Me.TimerControllo = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Messaggio
        '
        Me.Messaggio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Messaggio.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Messaggio.Name = "Messaggio"
        Me.Messaggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerControllo
        '
        Me.TimerControllo.Interval = 250
        '
        'F_Attesa
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(340, 80)
        Me.ControlBox = False
        Me.Controls.Add(Me.Messaggio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Messaggio As System.Windows.Forms.Label
    Friend WithEvents TimerControllo As System.Windows.Forms.Timer
End Class
