' Layout of F_ElencoClientiFornitori: turnover per customer or supplier from the documents (TabellaDocumenti).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ElencoClientiFornitori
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
        Me.LabelDal = New System.Windows.Forms.Label()
        Me.Dal = New System.Windows.Forms.TextBox()
        Me.LabelAl = New System.Windows.Forms.Label()
        Me.Al = New System.Windows.Forms.TextBox()
        Me.LabelImportoMinimo = New System.Windows.Forms.Label()
        Me.ImportoMinimo = New System.Windows.Forms.TextBox()
        Me.Aggiorna = New System.Windows.Forms.Button()
        Me.StampaElenco = New System.Windows.Forms.Button()
        Me.StampaDettagliata = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.Totali = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelTipologia
        '
        Me.LabelTipologia.Location = New System.Drawing.Point(8, 10)
        Me.LabelTipologia.Size = New System.Drawing.Size(60, 18)
        Me.LabelTipologia.TabIndex = 0
        Me.LabelTipologia.Name = "LabelTipologia"
        Me.LabelTipologia.Text = "Elenco"
        Me.Controls.Add(Me.LabelTipologia)
        '
        'Tipologia
        '
        Me.Tipologia.Location = New System.Drawing.Point(70, 7)
        Me.Tipologia.Size = New System.Drawing.Size(150, 23)
        Me.Tipologia.TabIndex = 1
        Me.Tipologia.Name = "Tipologia"
        Me.Tipologia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tipologia.Items.AddRange(New Object() {"Clienti", "Fornitori", "Clienti e Fornitori"})
        Me.Controls.Add(Me.Tipologia)
        '
        'LabelDal
        '
        Me.LabelDal.Location = New System.Drawing.Point(228, 10)
        Me.LabelDal.Size = New System.Drawing.Size(30, 18)
        Me.LabelDal.TabIndex = 2
        Me.LabelDal.Name = "LabelDal"
        Me.LabelDal.Text = "Dal"
        Me.Controls.Add(Me.LabelDal)
        '
        'Dal
        '
        Me.Dal.Location = New System.Drawing.Point(260, 7)
        Me.Dal.Size = New System.Drawing.Size(90, 21)
        Me.Dal.TabIndex = 3
        Me.Dal.Name = "Dal"
        Me.Dal.Text = ""
        Me.Controls.Add(Me.Dal)
        '
        'LabelAl
        '
        Me.LabelAl.Location = New System.Drawing.Point(356, 10)
        Me.LabelAl.Size = New System.Drawing.Size(20, 18)
        Me.LabelAl.TabIndex = 4
        Me.LabelAl.Name = "LabelAl"
        Me.LabelAl.Text = "Al"
        Me.Controls.Add(Me.LabelAl)
        '
        'Al
        '
        Me.Al.Location = New System.Drawing.Point(378, 7)
        Me.Al.Size = New System.Drawing.Size(90, 21)
        Me.Al.TabIndex = 5
        Me.Al.Name = "Al"
        Me.Al.Text = ""
        Me.Controls.Add(Me.Al)
        '
        'LabelImportoMinimo
        '
        Me.LabelImportoMinimo.Location = New System.Drawing.Point(476, 10)
        Me.LabelImportoMinimo.Size = New System.Drawing.Size(110, 18)
        Me.LabelImportoMinimo.TabIndex = 6
        Me.LabelImportoMinimo.Name = "LabelImportoMinimo"
        Me.LabelImportoMinimo.Text = "Imponibile minimo"
        Me.Controls.Add(Me.LabelImportoMinimo)
        '
        'ImportoMinimo
        '
        Me.ImportoMinimo.Location = New System.Drawing.Point(588, 7)
        Me.ImportoMinimo.Size = New System.Drawing.Size(90, 21)
        Me.ImportoMinimo.TabIndex = 7
        Me.ImportoMinimo.Name = "ImportoMinimo"
        Me.ImportoMinimo.Text = ""
        Me.ImportoMinimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.ImportoMinimo)
        '
        'Aggiorna
        '
        Me.Aggiorna.Location = New System.Drawing.Point(686, 5)
        Me.Aggiorna.Size = New System.Drawing.Size(90, 26)
        Me.Aggiorna.TabIndex = 8
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Text = "Aggiorna"
        Me.Aggiorna.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Aggiorna)
        '
        'StampaElenco
        '
        Me.StampaElenco.Location = New System.Drawing.Point(782, 5)
        Me.StampaElenco.Size = New System.Drawing.Size(90, 26)
        Me.StampaElenco.TabIndex = 9
        Me.StampaElenco.Name = "StampaElenco"
        Me.StampaElenco.Text = "Stampa"
        Me.StampaElenco.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.StampaElenco)
        '
        'StampaDettagliata
        '
        Me.StampaDettagliata.Location = New System.Drawing.Point(878, 5)
        Me.StampaDettagliata.Size = New System.Drawing.Size(120, 26)
        Me.StampaDettagliata.TabIndex = 10
        Me.StampaDettagliata.Name = "StampaDettagliata"
        Me.StampaDettagliata.Text = "Stampa dettagliata"
        Me.StampaDettagliata.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.StampaDettagliata)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 38)
        Me.Griglia.Size = New System.Drawing.Size(990, 400)
        Me.Griglia.TabIndex = 11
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
        Me.Totali.Location = New System.Drawing.Point(8, 444)
        Me.Totali.Size = New System.Drawing.Size(990, 18)
        Me.Totali.TabIndex = 12
        Me.Totali.Name = "Totali"
        Me.Totali.Text = ""
        Me.Totali.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.Totali)
        '
        'F_ElencoClientiFornitori
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1006, 468)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_ElencoClientiFornitori"
        Me.Text = "Sollerix    -    Elenco Clienti / Fornitori"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelTipologia As System.Windows.Forms.Label
    Friend WithEvents Tipologia As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDal As System.Windows.Forms.Label
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents LabelAl As System.Windows.Forms.Label
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents LabelImportoMinimo As System.Windows.Forms.Label
    Friend WithEvents ImportoMinimo As System.Windows.Forms.TextBox
    Friend WithEvents Aggiorna As System.Windows.Forms.Button
    Friend WithEvents StampaElenco As System.Windows.Forms.Button
    Friend WithEvents StampaDettagliata As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Totali As System.Windows.Forms.Label
End Class
