' Layout of F_SituazioneCompletaPagamentiAnagrafiche: statement of account per customer or supplier (TabellaScadenze).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SituazioneCompletaPagamentiAnagrafiche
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
        Me.Tutti = New System.Windows.Forms.RadioButton()
        Me.SoloClienti = New System.Windows.Forms.RadioButton()
        Me.SoloFornitori = New System.Windows.Forms.RadioButton()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.LabelAgente = New System.Windows.Forms.Label()
        Me.Agente = New System.Windows.Forms.ComboBox()
        Me.Aggiorna = New System.Windows.Forms.Button()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Totali = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Tutti
        '
        Me.Tutti.Location = New System.Drawing.Point(8, 6)
        Me.Tutti.Size = New System.Drawing.Size(60, 21)
        Me.Tutti.TabIndex = 0
        Me.Tutti.Name = "Tutti"
        Me.Tutti.Text = "Tutti"
        Me.Tutti.Checked = True
        Me.Controls.Add(Me.Tutti)
        '
        'SoloClienti
        '
        Me.SoloClienti.Location = New System.Drawing.Point(70, 6)
        Me.SoloClienti.Size = New System.Drawing.Size(70, 21)
        Me.SoloClienti.TabIndex = 1
        Me.SoloClienti.Name = "SoloClienti"
        Me.SoloClienti.Text = "Clienti"
        Me.Controls.Add(Me.SoloClienti)
        '
        'SoloFornitori
        '
        Me.SoloFornitori.Location = New System.Drawing.Point(142, 6)
        Me.SoloFornitori.Size = New System.Drawing.Size(80, 21)
        Me.SoloFornitori.TabIndex = 2
        Me.SoloFornitori.Name = "SoloFornitori"
        Me.SoloFornitori.Text = "Fornitori"
        Me.Controls.Add(Me.SoloFornitori)
        '
        'LabelAl
        '
        Me.LabelAl.Location = New System.Drawing.Point(230, 9)
        Me.LabelAl.Size = New System.Drawing.Size(80, 18)
        Me.LabelAl.TabIndex = 3
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Text = "Situazione al"
        Me.Controls.Add(Me.LabelAl)
        '
        'Al
        '
        Me.Al.Location = New System.Drawing.Point(312, 6)
        Me.Al.Size = New System.Drawing.Size(90, 21)
        Me.Al.TabIndex = 4
        Me.Al.Name = "Al"
        Me.Al.Text = ""
        Me.Controls.Add(Me.Al)
        '
        'LabelAgente
        '
        Me.LabelAgente.Location = New System.Drawing.Point(410, 9)
        Me.LabelAgente.Size = New System.Drawing.Size(50, 18)
        Me.LabelAgente.TabIndex = 5
        Me.LabelAgente.Name = "LabelAgente"
        Me.LabelAgente.Text = "Agente"
        Me.Controls.Add(Me.LabelAgente)
        '
        'Agente
        '
        Me.Agente.Location = New System.Drawing.Point(462, 6)
        Me.Agente.Size = New System.Drawing.Size(200, 23)
        Me.Agente.TabIndex = 6
        Me.Agente.Name = "Agente"
        Me.Controls.Add(Me.Agente)
        '
        'Aggiorna
        '
        Me.Aggiorna.Location = New System.Drawing.Point(670, 4)
        Me.Aggiorna.Size = New System.Drawing.Size(100, 26)
        Me.Aggiorna.TabIndex = 7
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Text = "Aggiorna"
        Me.Aggiorna.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Aggiorna)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(776, 4)
        Me.Stampa.Size = New System.Drawing.Size(100, 26)
        Me.Stampa.TabIndex = 8
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Stampa)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 36)
        Me.Griglia.Size = New System.Drawing.Size(868, 360)
        Me.Griglia.TabIndex = 9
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
        'Totali
        '
        Me.Totali.Location = New System.Drawing.Point(8, 402)
        Me.Totali.Size = New System.Drawing.Size(868, 18)
        Me.Totali.TabIndex = 10
        Me.Totali.Name = "Totali"
        Me.Totali.Text = ""
        Me.Totali.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Totali)
        '
        'F_SituazioneCompletaPagamentiAnagrafiche
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(884, 426)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_SituazioneCompletaPagamentiAnagrafiche"
        Me.Text = "Sollerix    -    Estratto Conto Clienti / Fornitori"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Tutti As System.Windows.Forms.RadioButton
    Friend WithEvents SoloClienti As System.Windows.Forms.RadioButton
    Friend WithEvents SoloFornitori As System.Windows.Forms.RadioButton
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents LabelAgente As System.Windows.Forms.Label
    Friend WithEvents Agente As System.Windows.Forms.ComboBox
    Friend WithEvents Aggiorna As System.Windows.Forms.Button
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Totali As System.Windows.Forms.Label
End Class
