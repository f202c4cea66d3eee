Partial Class DataGridViewEnterChangeCellAndNotRow
    Inherits System.Windows.Forms.DataGridView

    Private Sub InitializeComponent()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewEnterChangeCellAndNotRow
        '
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
