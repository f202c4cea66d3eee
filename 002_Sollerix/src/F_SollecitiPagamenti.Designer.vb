' Layout of F_SollecitiPagamenti: payment reminders for overdue due dates (TabellaModelliSollecitoPagamento, TabellaSollecitiPagamenti).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SollecitiPagamenti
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
        Me.LabelNome = New System.Windows.Forms.Label()
        Me.Nome = New System.Windows.Forms.ComboBox()
        Me.InserisciTotale = New System.Windows.Forms.CheckBox()
        Me.SalvaModello = New System.Windows.Forms.Button()
        Me.CancellaModello = New System.Windows.Forms.Button()
        Me.CorpoDaInviare = New System.Windows.Forms.RichTextBox()
        Me.LabelAnagrafica = New System.Windows.Forms.Label()
        Me.Anagrafica = New System.Windows.Forms.ComboBox()
        Me.IndiceAnagrafica = New System.Windows.Forms.TextBox()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.TotaleScaduto = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelNome
        '
        Me.LabelNome.Location = New System.Drawing.Point(8, 10)
        Me.LabelNome.Size = New System.Drawing.Size(60, 18)
        Me.LabelNome.TabIndex = 0
        Me.LabelNome.Name = "LabelNome"
        Me.LabelNome.Text = "Modello"
        Me.Controls.Add(Me.LabelNome)
        '
        'Nome
        '
        Me.Nome.Location = New System.Drawing.Point(70, 7)
        Me.Nome.Size = New System.Drawing.Size(250, 23)
        Me.Nome.TabIndex = 1
        Me.Nome.Name = "Nome"
        Me.Controls.Add(Me.Nome)
        '
        'InserisciTotale
        '
        Me.InserisciTotale.Location = New System.Drawing.Point(326, 8)
        Me.InserisciTotale.Size = New System.Drawing.Size(170, 21)
        Me.InserisciTotale.TabIndex = 2
        Me.InserisciTotale.Name = "InserisciTotale"
        Me.InserisciTotale.Text = "Inserisci totale scaduto"
        Me.InserisciTotale.Checked = True
        Me.Controls.Add(Me.InserisciTotale)
        '
        'SalvaModello
        '
        Me.SalvaModello.Location = New System.Drawing.Point(500, 5)
        Me.SalvaModello.Size = New System.Drawing.Size(110, 26)
        Me.SalvaModello.TabIndex = 3
        Me.SalvaModello.Name = "SalvaModello"
        Me.SalvaModello.Text = "Salva modello"
        Me.SalvaModello.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.SalvaModello)
        '
        'CancellaModello
        '
        Me.CancellaModello.Location = New System.Drawing.Point(616, 5)
        Me.CancellaModello.Size = New System.Drawing.Size(110, 26)
        Me.CancellaModello.TabIndex = 4
        Me.CancellaModello.Name = "CancellaModello"
        Me.CancellaModello.Text = "Cancella modello"
        Me.CancellaModello.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.CancellaModello)
        '
        'CorpoDaInviare
        '
        Me.CorpoDaInviare.Location = New System.Drawing.Point(8, 36)
        Me.CorpoDaInviare.Size = New System.Drawing.Size(718, 150)
        Me.CorpoDaInviare.TabIndex = 5
        Me.CorpoDaInviare.Name = "CorpoDaInviare"
        Me.Controls.Add(Me.CorpoDaInviare)
        '
        'LabelAnagrafica
        '
        Me.LabelAnagrafica.Location = New System.Drawing.Point(8, 196)
        Me.LabelAnagrafica.Size = New System.Drawing.Size(120, 18)
        Me.LabelAnagrafica.TabIndex = 6
        Me.LabelAnagrafica.Name = "LabelAnagrafica"
        Me.LabelAnagrafica.Text = "Cliente / Fornitore"
        Me.Controls.Add(Me.LabelAnagrafica)
        '
        'Anagrafica
        '
        Me.Anagrafica.Location = New System.Drawing.Point(130, 193)
        Me.Anagrafica.Size = New System.Drawing.Size(330, 23)
        Me.Anagrafica.TabIndex = 7
        Me.Anagrafica.Name = "Anagrafica"
        Me.Anagrafica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.Anagrafica)
        '
        'IndiceAnagrafica
        '
        Me.IndiceAnagrafica.Location = New System.Drawing.Point(466, 193)
        Me.IndiceAnagrafica.Size = New System.Drawing.Size(60, 21)
        Me.IndiceAnagrafica.TabIndex = 8
        Me.IndiceAnagrafica.Name = "IndiceAnagrafica"
        Me.IndiceAnagrafica.Text = ""
        Me.IndiceAnagrafica.ReadOnly = True
        Me.Controls.Add(Me.IndiceAnagrafica)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(616, 191)
        Me.Stampa.Size = New System.Drawing.Size(110, 26)
        Me.Stampa.TabIndex = 9
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa sollecito"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Stampa)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 222)
        Me.Griglia.Size = New System.Drawing.Size(718, 230)
        Me.Griglia.TabIndex = 10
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
        'TotaleScaduto
        '
        Me.TotaleScaduto.Location = New System.Drawing.Point(8, 458)
        Me.TotaleScaduto.Size = New System.Drawing.Size(718, 18)
        Me.TotaleScaduto.TabIndex = 11
        Me.TotaleScaduto.Name = "TotaleScaduto"
        Me.TotaleScaduto.Text = ""
        Me.TotaleScaduto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.TotaleScaduto)
        '
        'F_SollecitiPagamenti
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(734, 482)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_SollecitiPagamenti"
        Me.Text = "Sollerix    -    Solleciti di Pagamento"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelNome As System.Windows.Forms.Label
    Friend WithEvents Nome As System.Windows.Forms.ComboBox
    Friend WithEvents InserisciTotale As System.Windows.Forms.CheckBox
    Friend WithEvents SalvaModello As System.Windows.Forms.Button
    Friend WithEvents CancellaModello As System.Windows.Forms.Button
    Friend WithEvents CorpoDaInviare As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelAnagrafica As System.Windows.Forms.Label
    Friend WithEvents Anagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents TotaleScaduto As System.Windows.Forms.Label
End Class
