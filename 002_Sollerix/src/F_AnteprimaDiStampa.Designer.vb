<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AnteprimaDiStampa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Stampa = New System.Windows.Forms.ToolStripButton()
        Me.EsportaPDF = New System.Windows.Forms.ToolStripButton()
        Me.Chiudi = New System.Windows.Forms.ToolStripButton()
        Me.Viewer1 = New DataDynamics.ActiveReports.Viewer.Viewer()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Stampa, Me.EsportaPDF, Me.Chiudi})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'Stampa
        '
        Me.Stampa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        '
        'EsportaPDF
        '
        Me.EsportaPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EsportaPDF.Name = "EsportaPDF"
        Me.EsportaPDF.Text = "Esporta in PDF"
        '
        'Chiudi
        '
        Me.Chiudi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        '
        'Viewer1
        '
        Me.Viewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer1.Location = New System.Drawing.Point(0, 25)
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.Size = New System.Drawing.Size(984, 686)
        Me.Viewer1.TabIndex = 1
        '
        'F_AnteprimaDiStampa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 711)
        Me.Controls.Add(Me.Viewer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "F_AnteprimaDiStampa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anteprima di stampa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripButton
    Friend WithEvents EsportaPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents Viewer1 As DataDynamics.ActiveReports.Viewer.Viewer
End Class
