' Layout of F_ContiPrimaNota: accounts of the cash book (TabellaContiPrimaNota).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ContiPrimaNota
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
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.LabelNomeConto = New System.Windows.Forms.Label()
        Me.NomeConto = New System.Windows.Forms.TextBox()
        Me.LabelSaldoIniziale = New System.Windows.Forms.Label()
        Me.SaldoInizialeConto = New System.Windows.Forms.TextBox()
        Me.LabelDataSaldo = New System.Windows.Forms.Label()
        Me.DataSaldoConto = New System.Windows.Forms.TextBox()
        Me.IndiceConto = New System.Windows.Forms.TextBox()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Cancella = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 8)
        Me.Griglia.Size = New System.Drawing.Size(464, 250)
        Me.Griglia.TabIndex = 0
        Me.Griglia.Name = "Griglia"
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.BackgroundColor = System.Drawing.Color.White
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.ReadOnly = True
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.MultiSelect = False
        Me.Controls.Add(Me.Griglia)
        '
        'LabelNomeConto
        '
        Me.LabelNomeConto.Location = New System.Drawing.Point(8, 268)
        Me.LabelNomeConto.Size = New System.Drawing.Size(120, 18)
        Me.LabelNomeConto.TabIndex = 1
        Me.LabelNomeConto.Name = "LabelNomeConto"
        Me.LabelNomeConto.Text = "Conto"
        Me.LabelNomeConto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelNomeConto)
        '
        'NomeConto
        '
        Me.NomeConto.Location = New System.Drawing.Point(8, 286)
        Me.NomeConto.Size = New System.Drawing.Size(200, 21)
        Me.NomeConto.TabIndex = 2
        Me.NomeConto.Name = "NomeConto"
        Me.NomeConto.Text = ""
        Me.NomeConto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.NomeConto)
        '
        'LabelSaldoIniziale
        '
        Me.LabelSaldoIniziale.Location = New System.Drawing.Point(214, 268)
        Me.LabelSaldoIniziale.Size = New System.Drawing.Size(100, 18)
        Me.LabelSaldoIniziale.TabIndex = 3
        Me.LabelSaldoIniziale.Name = "LabelSaldoIniziale"
        Me.LabelSaldoIniziale.Text = "Saldo iniziale"
        Me.LabelSaldoIniziale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelSaldoIniziale)
        '
        'SaldoInizialeConto
        '
        Me.SaldoInizialeConto.Location = New System.Drawing.Point(214, 286)
        Me.SaldoInizialeConto.Size = New System.Drawing.Size(110, 21)
        Me.SaldoInizialeConto.TabIndex = 4
        Me.SaldoInizialeConto.Name = "SaldoInizialeConto"
        Me.SaldoInizialeConto.Text = ""
        Me.SaldoInizialeConto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaldoInizialeConto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.SaldoInizialeConto)
        '
        'LabelDataSaldo
        '
        Me.LabelDataSaldo.Location = New System.Drawing.Point(330, 268)
        Me.LabelDataSaldo.Size = New System.Drawing.Size(100, 18)
        Me.LabelDataSaldo.TabIndex = 5
        Me.LabelDataSaldo.Name = "LabelDataSaldo"
        Me.LabelDataSaldo.Text = "Data saldo"
        Me.LabelDataSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelDataSaldo)
        '
        'DataSaldoConto
        '
        Me.DataSaldoConto.Location = New System.Drawing.Point(330, 286)
        Me.DataSaldoConto.Size = New System.Drawing.Size(90, 21)
        Me.DataSaldoConto.TabIndex = 6
        Me.DataSaldoConto.Name = "DataSaldoConto"
        Me.DataSaldoConto.Text = ""
        Me.DataSaldoConto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.DataSaldoConto)
        '
        'IndiceConto
        '
        Me.IndiceConto.Location = New System.Drawing.Point(430, 286)
        Me.IndiceConto.Size = New System.Drawing.Size(40, 21)
        Me.IndiceConto.TabIndex = 7
        Me.IndiceConto.Name = "IndiceConto"
        Me.IndiceConto.Text = ""
        Me.IndiceConto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IndiceConto.Visible = False
        Me.Controls.Add(Me.IndiceConto)
        '
        'Salva
        '
        Me.Salva.Location = New System.Drawing.Point(8, 316)
        Me.Salva.Size = New System.Drawing.Size(110, 28)
        Me.Salva.TabIndex = 8
        Me.Salva.Name = "Salva"
        Me.Salva.Text = "Salva conto"
        Me.Salva.UseVisualStyleBackColor = True
        Me.Salva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Salva)
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(124, 316)
        Me.Nuovo.Size = New System.Drawing.Size(110, 28)
        Me.Nuovo.TabIndex = 9
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Text = "Nuovo"
        Me.Nuovo.UseVisualStyleBackColor = True
        Me.Nuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Nuovo)
        '
        'Cancella
        '
        Me.Cancella.Location = New System.Drawing.Point(240, 316)
        Me.Cancella.Size = New System.Drawing.Size(110, 28)
        Me.Cancella.TabIndex = 10
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Text = "Cancella conto"
        Me.Cancella.UseVisualStyleBackColor = True
        Me.Cancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Cancella)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(362, 316)
        Me.Chiudi.Size = New System.Drawing.Size(110, 28)
        Me.Chiudi.TabIndex = 11
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.Chiudi.UseVisualStyleBackColor = True
        Me.Chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Chiudi)
        '
        'F_ContiPrimaNota
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(480, 352)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_ContiPrimaNota"
        Me.Text = "Sollerix    -    Conti Prima Nota"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelNomeConto As System.Windows.Forms.Label
    Friend WithEvents NomeConto As System.Windows.Forms.TextBox
    Friend WithEvents LabelSaldoIniziale As System.Windows.Forms.Label
    Friend WithEvents SaldoInizialeConto As System.Windows.Forms.TextBox
    Friend WithEvents LabelDataSaldo As System.Windows.Forms.Label
    Friend WithEvents DataSaldoConto As System.Windows.Forms.TextBox
    Friend WithEvents IndiceConto As System.Windows.Forms.TextBox
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
