' Layout of F_ContiPrimaNota: accounts of the cash book (TabellaContiPrimaNota).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ContiPrimaNota
    Inherits F_TabellaGriglia

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelNomeConto = New System.Windows.Forms.Label()
        Me.NomeConto = New System.Windows.Forms.TextBox()
        Me.LabelSaldoIniziale = New System.Windows.Forms.Label()
        Me.SaldoInizialeConto = New System.Windows.Forms.TextBox()
        Me.LabelDataSaldo = New System.Windows.Forms.Label()
        Me.DataSaldoConto = New System.Windows.Forms.TextBox()
        Me.IndiceConto = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Griglia, Salva, Nuovo, Cancella, Chiudi (of F_TabellaGriglia)
        '
        Me.Griglia.Size = New System.Drawing.Size(464, 250)
        Me.Salva.Size = New System.Drawing.Size(110, 28)
        Me.Salva.Text = "Salva conto"
        Me.Nuovo.Location = New System.Drawing.Point(124, 316)
        Me.Nuovo.Size = New System.Drawing.Size(110, 28)
        Me.Cancella.Location = New System.Drawing.Point(240, 316)
        Me.Cancella.Size = New System.Drawing.Size(110, 28)
        Me.Cancella.Text = "Cancella conto"
        Me.Chiudi.Location = New System.Drawing.Point(362, 316)
        Me.Chiudi.Size = New System.Drawing.Size(110, 28)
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
        'F_ContiPrimaNota
        '
        Me.ClientSize = New System.Drawing.Size(480, 352)
        Me.Name = "F_ContiPrimaNota"
        Me.Text = "Sollerix    -    Conti Prima Nota"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelNomeConto As System.Windows.Forms.Label
    Friend WithEvents NomeConto As System.Windows.Forms.TextBox
    Friend WithEvents LabelSaldoIniziale As System.Windows.Forms.Label
    Friend WithEvents SaldoInizialeConto As System.Windows.Forms.TextBox
    Friend WithEvents LabelDataSaldo As System.Windows.Forms.Label
    Friend WithEvents DataSaldoConto As System.Windows.Forms.TextBox
    Friend WithEvents IndiceConto As System.Windows.Forms.TextBox
End Class
