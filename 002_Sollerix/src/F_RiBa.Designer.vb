' Layout of F_RiBa: bank receipts to collect (TabellaRiba).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RiBa
    Inherits F_ElencoPeriodo

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelBanca = New System.Windows.Forms.Label()
        Me.CodiceBanca = New System.Windows.Forms.ComboBox()
        Me.Banca = New System.Windows.Forms.TextBox()
        Me.Iban = New System.Windows.Forms.TextBox()
        Me.NascondiEsportateStampate = New System.Windows.Forms.CheckBox()
        Me.LabelData = New System.Windows.Forms.Label()
        Me.Data = New System.Windows.Forms.TextBox()
        Me.SelezionaTutte = New System.Windows.Forms.Button()
        Me.Esporta = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.TotaleSelezionate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Aggiorna, Stampa (of F_ElencoPeriodo) on the second row
        '
        Me.Aggiorna.Location = New System.Drawing.Point(452, 32)
        Me.Aggiorna.TabIndex = 11
        Me.Stampa.Location = New System.Drawing.Point(756, 32)
        Me.Stampa.TabIndex = 13
        '
        'LabelBanca
        '
        Me.LabelBanca.Location = New System.Drawing.Point(256, 10)
        Me.LabelBanca.Size = New System.Drawing.Size(90, 18)
        Me.LabelBanca.TabIndex = 4
        Me.LabelBanca.Name = "LabelBanca"
        Me.LabelBanca.Text = "Banca propria"
        Me.Controls.Add(Me.LabelBanca)
        '
        'CodiceBanca
        '
        Me.CodiceBanca.Location = New System.Drawing.Point(348, 7)
        Me.CodiceBanca.Size = New System.Drawing.Size(70, 23)
        Me.CodiceBanca.TabIndex = 5
        Me.CodiceBanca.Name = "CodiceBanca"
        Me.CodiceBanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.CodiceBanca)
        '
        'Banca
        '
        Me.Banca.Location = New System.Drawing.Point(422, 7)
        Me.Banca.Size = New System.Drawing.Size(200, 21)
        Me.Banca.TabIndex = 6
        Me.Banca.Name = "Banca"
        Me.Banca.Text = ""
        Me.Banca.ReadOnly = True
        Me.Controls.Add(Me.Banca)
        '
        'Iban
        '
        Me.Iban.Location = New System.Drawing.Point(626, 7)
        Me.Iban.Size = New System.Drawing.Size(230, 21)
        Me.Iban.TabIndex = 7
        Me.Iban.Name = "Iban"
        Me.Iban.Text = ""
        Me.Iban.ReadOnly = True
        Me.Controls.Add(Me.Iban)
        '
        'NascondiEsportateStampate
        '
        Me.NascondiEsportateStampate.Location = New System.Drawing.Point(8, 34)
        Me.NascondiEsportateStampate.Size = New System.Drawing.Size(250, 21)
        Me.NascondiEsportateStampate.TabIndex = 8
        Me.NascondiEsportateStampate.Name = "NascondiEsportateStampate"
        Me.NascondiEsportateStampate.Text = "Nascondi RiBa già esportate / stampate"
        Me.NascondiEsportateStampate.Checked = True
        Me.Controls.Add(Me.NascondiEsportateStampate)
        '
        'LabelData
        '
        Me.LabelData.Location = New System.Drawing.Point(262, 37)
        Me.LabelData.Size = New System.Drawing.Size(90, 18)
        Me.LabelData.TabIndex = 9
        Me.LabelData.Name = "LabelData"
        Me.LabelData.Text = "Data stampa"
        Me.Controls.Add(Me.LabelData)
        '
        'Data
        '
        Me.Data.Location = New System.Drawing.Point(354, 34)
        Me.Data.Size = New System.Drawing.Size(90, 21)
        Me.Data.TabIndex = 10
        Me.Data.Name = "Data"
        Me.Data.Text = ""
        Me.Controls.Add(Me.Data)
        '
        'SelezionaTutte
        '
        Me.SelezionaTutte.Location = New System.Drawing.Point(558, 32)
        Me.SelezionaTutte.Size = New System.Drawing.Size(100, 26)
        Me.SelezionaTutte.TabIndex = 12
        Me.SelezionaTutte.Name = "SelezionaTutte"
        Me.SelezionaTutte.Text = "Seleziona tutte"
        Me.SelezionaTutte.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.SelezionaTutte)
        '
        'Esporta
        '
        Me.Esporta.Location = New System.Drawing.Point(662, 32)
        Me.Esporta.Size = New System.Drawing.Size(90, 26)
        Me.Esporta.TabIndex = 16
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Text = "Esporta CBI"
        Me.Esporta.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Esporta)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 62)
        Me.Griglia.Size = New System.Drawing.Size(848, 360)
        Me.Griglia.TabIndex = 14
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
        'TotaleSelezionate
        '
        Me.TotaleSelezionate.Location = New System.Drawing.Point(8, 428)
        Me.TotaleSelezionate.Size = New System.Drawing.Size(600, 18)
        Me.TotaleSelezionate.TabIndex = 15
        Me.TotaleSelezionate.Name = "TotaleSelezionate"
        Me.TotaleSelezionate.Text = ""
        Me.TotaleSelezionate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.TotaleSelezionate)
        '
        'F_RiBa
        '
        Me.ClientSize = New System.Drawing.Size(864, 452)
        Me.Name = "F_RiBa"
        Me.Text = "Sollerix    -    Ricevute Bancarie (RiBa)"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelBanca As System.Windows.Forms.Label
    Friend WithEvents CodiceBanca As System.Windows.Forms.ComboBox
    Friend WithEvents Banca As System.Windows.Forms.TextBox
    Friend WithEvents Iban As System.Windows.Forms.TextBox
    Friend WithEvents NascondiEsportateStampate As System.Windows.Forms.CheckBox
    Friend WithEvents LabelData As System.Windows.Forms.Label
    Friend WithEvents Data As System.Windows.Forms.TextBox
    Friend WithEvents SelezionaTutte As System.Windows.Forms.Button
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents TotaleSelezionate As System.Windows.Forms.Label
End Class
