' Layout of F_ElencoAutomezziAziendali: list of the company vehicles (TabellaAutomezziAziendali).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ElencoAutomezziAziendali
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
        Me.LabelTipologia = New System.Windows.Forms.Label()
        Me.Tipologia = New System.Windows.Forms.ComboBox()
        Me.LabelCerca = New System.Windows.Forms.Label()
        Me.Cerca = New System.Windows.Forms.TextBox()
        Me.SoloAttivi = New System.Windows.Forms.CheckBox()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.TotaleRecord = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelTipologia
        '
        Me.LabelTipologia.Location = New System.Drawing.Point(8, 10)
        Me.LabelTipologia.Size = New System.Drawing.Size(70, 18)
        Me.LabelTipologia.TabIndex = 0
        Me.LabelTipologia.Name = "LabelTipologia"
        Me.LabelTipologia.Text = "Tipologia"
        Me.Controls.Add(Me.LabelTipologia)
        '
        'Tipologia
        '
        Me.Tipologia.Location = New System.Drawing.Point(80, 7)
        Me.Tipologia.Size = New System.Drawing.Size(180, 23)
        Me.Tipologia.TabIndex = 1
        Me.Tipologia.Name = "Tipologia"
        Me.Controls.Add(Me.Tipologia)
        '
        'LabelCerca
        '
        Me.LabelCerca.Location = New System.Drawing.Point(270, 10)
        Me.LabelCerca.Size = New System.Drawing.Size(50, 18)
        Me.LabelCerca.TabIndex = 2
        Me.LabelCerca.Name = "LabelCerca"
        Me.LabelCerca.Text = "Cerca"
        Me.Controls.Add(Me.LabelCerca)
        '
        'Cerca
        '
        Me.Cerca.Location = New System.Drawing.Point(322, 7)
        Me.Cerca.Size = New System.Drawing.Size(180, 21)
        Me.Cerca.TabIndex = 3
        Me.Cerca.Name = "Cerca"
        Me.Cerca.Text = ""
        Me.Controls.Add(Me.Cerca)
        '
        'SoloAttivi
        '
        Me.SoloAttivi.Location = New System.Drawing.Point(512, 8)
        Me.SoloAttivi.Size = New System.Drawing.Size(100, 21)
        Me.SoloAttivi.TabIndex = 4
        Me.SoloAttivi.Name = "SoloAttivi"
        Me.SoloAttivi.Text = "Solo attivi"
        Me.SoloAttivi.Checked = True
        Me.Controls.Add(Me.SoloAttivi)
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(620, 5)
        Me.Nuovo.Size = New System.Drawing.Size(90, 27)
        Me.Nuovo.TabIndex = 5
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Text = "Nuovo"
        Me.Nuovo.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Nuovo)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(716, 5)
        Me.Stampa.Size = New System.Drawing.Size(90, 27)
        Me.Stampa.TabIndex = 6
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Stampa)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 38)
        Me.Griglia.Size = New System.Drawing.Size(948, 380)
        Me.Griglia.TabIndex = 7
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
        'TotaleRecord
        '
        Me.TotaleRecord.Location = New System.Drawing.Point(8, 424)
        Me.TotaleRecord.Size = New System.Drawing.Size(400, 18)
        Me.TotaleRecord.TabIndex = 8
        Me.TotaleRecord.Name = "TotaleRecord"
        Me.TotaleRecord.Text = ""
        Me.TotaleRecord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.TotaleRecord)
        '
        'F_ElencoAutomezziAziendali
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(964, 448)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_ElencoAutomezziAziendali"
        Me.Text = "Sollerix    -    Elenco Automezzi Aziendali"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelTipologia As System.Windows.Forms.Label
    Friend WithEvents Tipologia As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCerca As System.Windows.Forms.Label
    Friend WithEvents Cerca As System.Windows.Forms.TextBox
    Friend WithEvents SoloAttivi As System.Windows.Forms.CheckBox
    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents TotaleRecord As System.Windows.Forms.Label
End Class
