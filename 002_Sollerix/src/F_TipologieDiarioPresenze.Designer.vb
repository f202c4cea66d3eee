' Layout of F_TipologieDiarioPresenze: types of the attendance diary (TabellaTipologieDiarioPresenze).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TipologieDiarioPresenze
    Inherits F_TabellaGriglia

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelOrdinamento = New System.Windows.Forms.Label()
        Me.Ordinamento = New System.Windows.Forms.TextBox()
        Me.LabelTipologia = New System.Windows.Forms.Label()
        Me.Tipologia = New System.Windows.Forms.TextBox()
        Me.Attiva = New System.Windows.Forms.CheckBox()
        Me.IndiceTipologia = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Griglia (of F_TabellaGriglia)
        '
        Me.Griglia.Size = New System.Drawing.Size(424, 250)
        '
        'LabelOrdinamento
        '
        Me.LabelOrdinamento.Location = New System.Drawing.Point(8, 268)
        Me.LabelOrdinamento.Size = New System.Drawing.Size(60, 18)
        Me.LabelOrdinamento.TabIndex = 1
        Me.LabelOrdinamento.Name = "LabelOrdinamento"
        Me.LabelOrdinamento.Text = "Ordine"
        Me.LabelOrdinamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelOrdinamento)
        '
        'Ordinamento
        '
        Me.Ordinamento.Location = New System.Drawing.Point(8, 286)
        Me.Ordinamento.Size = New System.Drawing.Size(60, 21)
        Me.Ordinamento.TabIndex = 2
        Me.Ordinamento.Name = "Ordinamento"
        Me.Ordinamento.Text = ""
        Me.Ordinamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Ordinamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.Ordinamento)
        '
        'LabelTipologia
        '
        Me.LabelTipologia.Location = New System.Drawing.Point(74, 268)
        Me.LabelTipologia.Size = New System.Drawing.Size(200, 18)
        Me.LabelTipologia.TabIndex = 3
        Me.LabelTipologia.Name = "LabelTipologia"
        Me.LabelTipologia.Text = "Tipologia"
        Me.LabelTipologia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelTipologia)
        '
        'Tipologia
        '
        Me.Tipologia.Location = New System.Drawing.Point(74, 286)
        Me.Tipologia.Size = New System.Drawing.Size(250, 21)
        Me.Tipologia.TabIndex = 4
        Me.Tipologia.Name = "Tipologia"
        Me.Tipologia.Text = ""
        Me.Tipologia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Tipologia)
        '
        'Attiva
        '
        Me.Attiva.Location = New System.Drawing.Point(332, 286)
        Me.Attiva.Size = New System.Drawing.Size(80, 21)
        Me.Attiva.TabIndex = 5
        Me.Attiva.Name = "Attiva"
        Me.Attiva.Text = "Attiva"
        Me.Attiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Attiva.Checked = True
        Me.Controls.Add(Me.Attiva)
        '
        'IndiceTipologia
        '
        Me.IndiceTipologia.Location = New System.Drawing.Point(410, 286)
        Me.IndiceTipologia.Size = New System.Drawing.Size(20, 21)
        Me.IndiceTipologia.TabIndex = 6
        Me.IndiceTipologia.Name = "IndiceTipologia"
        Me.IndiceTipologia.Text = ""
        Me.IndiceTipologia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IndiceTipologia.Visible = False
        Me.Controls.Add(Me.IndiceTipologia)
        '
        'F_TipologieDiarioPresenze
        '
        Me.ClientSize = New System.Drawing.Size(440, 352)
        Me.Name = "F_TipologieDiarioPresenze"
        Me.Text = "Sollerix    -    Tipologie Diario Presenze"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelOrdinamento As System.Windows.Forms.Label
    Friend WithEvents Ordinamento As System.Windows.Forms.TextBox
    Friend WithEvents LabelTipologia As System.Windows.Forms.Label
    Friend WithEvents Tipologia As System.Windows.Forms.TextBox
    Friend WithEvents Attiva As System.Windows.Forms.CheckBox
    Friend WithEvents IndiceTipologia As System.Windows.Forms.TextBox
End Class
