' Layout of F_TipologieDiarioPresenze: types of the attendance diary (TabellaTipologieDiarioPresenze).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TipologieDiarioPresenze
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
        Me.LabelOrdinamento = New System.Windows.Forms.Label()
        Me.Ordinamento = New System.Windows.Forms.TextBox()
        Me.LabelTipologia = New System.Windows.Forms.Label()
        Me.Tipologia = New System.Windows.Forms.TextBox()
        Me.Attiva = New System.Windows.Forms.CheckBox()
        Me.IndiceTipologia = New System.Windows.Forms.TextBox()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Cancella = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 8)
        Me.Griglia.Size = New System.Drawing.Size(424, 250)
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
        'LabelOrdinamento
        '
        Me.LabelOrdinamento.Location = New System.Drawing.Point(8, 268)
        Me.LabelOrdinamento.Size = New System.Drawing.Size(80, 18)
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
        'Salva
        '
        Me.Salva.Location = New System.Drawing.Point(8, 316)
        Me.Salva.Size = New System.Drawing.Size(100, 28)
        Me.Salva.TabIndex = 7
        Me.Salva.Name = "Salva"
        Me.Salva.Text = "Salva"
        Me.Salva.UseVisualStyleBackColor = True
        Me.Salva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Salva)
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(114, 316)
        Me.Nuovo.Size = New System.Drawing.Size(100, 28)
        Me.Nuovo.TabIndex = 8
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Text = "Nuovo"
        Me.Nuovo.UseVisualStyleBackColor = True
        Me.Nuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Nuovo)
        '
        'Cancella
        '
        Me.Cancella.Location = New System.Drawing.Point(220, 316)
        Me.Cancella.Size = New System.Drawing.Size(100, 28)
        Me.Cancella.TabIndex = 9
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Text = "Cancella"
        Me.Cancella.UseVisualStyleBackColor = True
        Me.Cancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Cancella)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(332, 316)
        Me.Chiudi.Size = New System.Drawing.Size(100, 28)
        Me.Chiudi.TabIndex = 10
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.Chiudi.UseVisualStyleBackColor = True
        Me.Chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Chiudi)
        '
        'F_TipologieDiarioPresenze
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(440, 352)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_TipologieDiarioPresenze"
        Me.Text = "Sollerix    -    Tipologie Diario Presenze"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelOrdinamento As System.Windows.Forms.Label
    Friend WithEvents Ordinamento As System.Windows.Forms.TextBox
    Friend WithEvents LabelTipologia As System.Windows.Forms.Label
    Friend WithEvents Tipologia As System.Windows.Forms.TextBox
    Friend WithEvents Attiva As System.Windows.Forms.CheckBox
    Friend WithEvents IndiceTipologia As System.Windows.Forms.TextBox
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
