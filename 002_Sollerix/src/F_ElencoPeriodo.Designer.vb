' Layout of F_ElencoPeriodo: the period (Dal, Al) and the Aggiorna and Stampa buttons shared by
' F_ImportiDocumentiDaPagare (F_Enasarco, F_Ritenute) and F_RiBa, which add their own controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public MustInherit Class F_ElencoPeriodo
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
        Me.LabelDal = New System.Windows.Forms.Label()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.Aggiorna = New System.Windows.Forms.Button()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelDal
        '
        Me.LabelDal.Location = New System.Drawing.Point(8, 10)
        Me.LabelDal.Size = New System.Drawing.Size(30, 18)
        Me.LabelDal.TabIndex = 0
        Me.LabelDal.Name = "LabelDal"
        Me.LabelDal.Text = "Dal"
        Me.Controls.Add(Me.LabelDal)
        '
        'Dal
        '
        Me.Dal.Location = New System.Drawing.Point(40, 7)
        Me.Dal.Size = New System.Drawing.Size(90, 21)
        Me.Dal.TabIndex = 1
        Me.Dal.Name = "Dal"
        Me.Dal.Text = ""
        Me.Controls.Add(Me.Dal)
        '
        'LabelAl
        '
        Me.LabelAl.Location = New System.Drawing.Point(136, 10)
        Me.LabelAl.Size = New System.Drawing.Size(20, 18)
        Me.LabelAl.TabIndex = 2
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Text = "Al"
        Me.Controls.Add(Me.LabelAl)
        '
        'Al
        '
        Me.Al.Location = New System.Drawing.Point(158, 7)
        Me.Al.Size = New System.Drawing.Size(90, 21)
        Me.Al.TabIndex = 3
        Me.Al.Name = "Al"
        Me.Al.Text = ""
        Me.Controls.Add(Me.Al)
        '
        'Aggiorna
        '
        Me.Aggiorna.Location = New System.Drawing.Point(646, 5)
        Me.Aggiorna.Size = New System.Drawing.Size(100, 26)
        Me.Aggiorna.TabIndex = 6
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Text = "Aggiorna"
        Me.Aggiorna.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Aggiorna)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(752, 5)
        Me.Stampa.Size = New System.Drawing.Size(100, 26)
        Me.Stampa.TabIndex = 7
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Stampa)
        '
        'F_ElencoPeriodo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Aggiorna As System.Windows.Forms.Button
    Friend WithEvents Stampa As System.Windows.Forms.Button
End Class
