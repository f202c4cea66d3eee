' Layout of F_SaldaPiuScadenze: settles several open due dates of one customer or supplier (TabellaScadenze).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SaldaPiuScadenze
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
        Me.LabelAnagrafica = New System.Windows.Forms.Label()
        Me.Anagrafica = New System.Windows.Forms.ComboBox()
        Me.ResetCampiAnagrafica = New System.Windows.Forms.Button()
        Me.LabelDataSaldo = New System.Windows.Forms.Label()
        Me.DataSaldo = New System.Windows.Forms.TextBox()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.TotaleSelezionato = New System.Windows.Forms.Label()
        Me.SelezionaTutte = New System.Windows.Forms.Button()
        Me.Salda = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelAnagrafica
        '
        Me.LabelAnagrafica.Location = New System.Drawing.Point(8, 10)
        Me.LabelAnagrafica.Size = New System.Drawing.Size(120, 18)
        Me.LabelAnagrafica.TabIndex = 0
        Me.LabelAnagrafica.Name = "LabelAnagrafica"
        Me.LabelAnagrafica.Text = "Cliente / Fornitore"
        Me.Controls.Add(Me.LabelAnagrafica)
        '
        'Anagrafica
        '
        Me.Anagrafica.Location = New System.Drawing.Point(130, 7)
        Me.Anagrafica.Size = New System.Drawing.Size(330, 23)
        Me.Anagrafica.TabIndex = 1
        Me.Anagrafica.Name = "Anagrafica"
        Me.Controls.Add(Me.Anagrafica)
        '
        'ResetCampiAnagrafica
        '
        Me.ResetCampiAnagrafica.Location = New System.Drawing.Point(464, 6)
        Me.ResetCampiAnagrafica.Size = New System.Drawing.Size(30, 25)
        Me.ResetCampiAnagrafica.TabIndex = 2
        Me.ResetCampiAnagrafica.Name = "ResetCampiAnagrafica"
        Me.ResetCampiAnagrafica.Text = "X"
        Me.ResetCampiAnagrafica.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.ResetCampiAnagrafica)
        '
        'LabelDataSaldo
        '
        Me.LabelDataSaldo.Location = New System.Drawing.Point(510, 10)
        Me.LabelDataSaldo.Size = New System.Drawing.Size(80, 18)
        Me.LabelDataSaldo.TabIndex = 3
        Me.LabelDataSaldo.Name = "LabelDataSaldo"
        Me.LabelDataSaldo.Text = "Data saldo"
        Me.Controls.Add(Me.LabelDataSaldo)
        '
        'DataSaldo
        '
        Me.DataSaldo.Location = New System.Drawing.Point(592, 7)
        Me.DataSaldo.Size = New System.Drawing.Size(90, 21)
        Me.DataSaldo.TabIndex = 4
        Me.DataSaldo.Name = "DataSaldo"
        Me.DataSaldo.Text = ""
        Me.Controls.Add(Me.DataSaldo)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 38)
        Me.Griglia.Size = New System.Drawing.Size(790, 330)
        Me.Griglia.TabIndex = 5
        Me.Griglia.Name = "Griglia"
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.MultiSelect = False
        Me.Controls.Add(Me.Griglia)
        '
        'TotaleSelezionato
        '
        Me.TotaleSelezionato.Location = New System.Drawing.Point(8, 378)
        Me.TotaleSelezionato.Size = New System.Drawing.Size(450, 18)
        Me.TotaleSelezionato.TabIndex = 6
        Me.TotaleSelezionato.Name = "TotaleSelezionato"
        Me.TotaleSelezionato.Text = ""
        Me.TotaleSelezionato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.TotaleSelezionato)
        '
        'SelezionaTutte
        '
        Me.SelezionaTutte.Location = New System.Drawing.Point(478, 372)
        Me.SelezionaTutte.Size = New System.Drawing.Size(100, 27)
        Me.SelezionaTutte.TabIndex = 7
        Me.SelezionaTutte.Name = "SelezionaTutte"
        Me.SelezionaTutte.Text = "Seleziona tutte"
        Me.SelezionaTutte.UseVisualStyleBackColor = True
        Me.SelezionaTutte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.SelezionaTutte)
        '
        'Salda
        '
        Me.Salda.Location = New System.Drawing.Point(584, 372)
        Me.Salda.Size = New System.Drawing.Size(214, 27)
        Me.Salda.TabIndex = 8
        Me.Salda.Name = "Salda"
        Me.Salda.Text = "Salda scadenze selezionate"
        Me.Salda.UseVisualStyleBackColor = True
        Me.Salda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Salda)
        '
        'F_SaldaPiuScadenze
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(806, 406)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_SaldaPiuScadenze"
        Me.Text = "Sollerix    -    Saldo Scadenze Multiple"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelAnagrafica As System.Windows.Forms.Label
    Friend WithEvents Anagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents ResetCampiAnagrafica As System.Windows.Forms.Button
    Friend WithEvents LabelDataSaldo As System.Windows.Forms.Label
    Friend WithEvents DataSaldo As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents TotaleSelezionato As System.Windows.Forms.Label
    Friend WithEvents SelezionaTutte As System.Windows.Forms.Button
    Friend WithEvents Salda As System.Windows.Forms.Button
End Class
