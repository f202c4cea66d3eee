' Layout of F_SituazioneCompletaPagamentiDocumenti: payment situation of the documents through their due dates (TabellaScadenze).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SituazioneCompletaPagamentiDocumenti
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
        Me.DaSaldare = New System.Windows.Forms.RadioButton()
        Me.Saldate = New System.Windows.Forms.RadioButton()
        Me.LabelAnno = New System.Windows.Forms.Label()
        Me.Anno = New System.Windows.Forms.ComboBox()
        Me.LabelMese = New System.Windows.Forms.Label()
        Me.Mese = New System.Windows.Forms.ComboBox()
        Me.LabelTrimestre = New System.Windows.Forms.Label()
        Me.Trimestre = New System.Windows.Forms.ComboBox()
        Me.LabelRagioneSociale = New System.Windows.Forms.Label()
        Me.RagioneSociale = New System.Windows.Forms.ComboBox()
        Me.CodiceRagioneSociale = New System.Windows.Forms.TextBox()
        Me.Aggiorna = New System.Windows.Forms.Button()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.LabelAvere = New System.Windows.Forms.Label()
        Me.TotaleAvere = New System.Windows.Forms.TextBox()
        Me.SaldatoAvere = New System.Windows.Forms.TextBox()
        Me.DaSaldareAvere = New System.Windows.Forms.TextBox()
        Me.LabelDare = New System.Windows.Forms.Label()
        Me.TotaleDare = New System.Windows.Forms.TextBox()
        Me.SaldatoDare = New System.Windows.Forms.TextBox()
        Me.DaSaldareDare = New System.Windows.Forms.TextBox()
        Me.LabelLegenda = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Tutti
        '
        Me.Tutti.Location = New System.Drawing.Point(8, 6)
        Me.Tutti.Size = New System.Drawing.Size(60, 21)
        Me.Tutti.TabIndex = 0
        Me.Tutti.Name = "Tutti"
        Me.Tutti.Text = "Tutte"
        Me.Tutti.Checked = True
        Me.Controls.Add(Me.Tutti)
        '
        'DaSaldare
        '
        Me.DaSaldare.Location = New System.Drawing.Point(70, 6)
        Me.DaSaldare.Size = New System.Drawing.Size(90, 21)
        Me.DaSaldare.TabIndex = 1
        Me.DaSaldare.Name = "DaSaldare"
        Me.DaSaldare.Text = "Da saldare"
        Me.Controls.Add(Me.DaSaldare)
        '
        'Saldate
        '
        Me.Saldate.Location = New System.Drawing.Point(162, 6)
        Me.Saldate.Size = New System.Drawing.Size(80, 21)
        Me.Saldate.TabIndex = 2
        Me.Saldate.Name = "Saldate"
        Me.Saldate.Text = "Saldate"
        Me.Controls.Add(Me.Saldate)
        '
        'LabelAnno
        '
        Me.LabelAnno.Location = New System.Drawing.Point(250, 9)
        Me.LabelAnno.Size = New System.Drawing.Size(40, 18)
        Me.LabelAnno.TabIndex = 3
        Me.LabelAnno.Name = "LabelAnno"
        Me.LabelAnno.Text = "Anno"
        Me.Controls.Add(Me.LabelAnno)
        '
        'Anno
        '
        Me.Anno.Location = New System.Drawing.Point(292, 6)
        Me.Anno.Size = New System.Drawing.Size(70, 23)
        Me.Anno.TabIndex = 4
        Me.Anno.Name = "Anno"
        Me.Anno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.Anno)
        '
        'LabelMese
        '
        Me.LabelMese.Location = New System.Drawing.Point(368, 9)
        Me.LabelMese.Size = New System.Drawing.Size(40, 18)
        Me.LabelMese.TabIndex = 5
        Me.LabelMese.Name = "LabelMese"
        Me.LabelMese.Text = "Mese"
        Me.Controls.Add(Me.LabelMese)
        '
        'Mese
        '
        Me.Mese.Location = New System.Drawing.Point(410, 6)
        Me.Mese.Size = New System.Drawing.Size(100, 23)
        Me.Mese.TabIndex = 6
        Me.Mese.Name = "Mese"
        Me.Mese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mese.Items.AddRange(New Object() {"", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.Controls.Add(Me.Mese)
        '
        'LabelTrimestre
        '
        Me.LabelTrimestre.Location = New System.Drawing.Point(516, 9)
        Me.LabelTrimestre.Size = New System.Drawing.Size(60, 18)
        Me.LabelTrimestre.TabIndex = 7
        Me.LabelTrimestre.Name = "LabelTrimestre"
        Me.LabelTrimestre.Text = "Trimestre"
        Me.Controls.Add(Me.LabelTrimestre)
        '
        'Trimestre
        '
        Me.Trimestre.Location = New System.Drawing.Point(578, 6)
        Me.Trimestre.Size = New System.Drawing.Size(110, 23)
        Me.Trimestre.TabIndex = 8
        Me.Trimestre.Name = "Trimestre"
        Me.Trimestre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Trimestre.Items.AddRange(New Object() {"", "1° Trimestre", "2° Trimestre", "3° Trimestre", "4° Trimestre"})
        Me.Controls.Add(Me.Trimestre)
        '
        'LabelRagioneSociale
        '
        Me.LabelRagioneSociale.Location = New System.Drawing.Point(8, 38)
        Me.LabelRagioneSociale.Size = New System.Drawing.Size(120, 18)
        Me.LabelRagioneSociale.TabIndex = 9
        Me.LabelRagioneSociale.Name = "LabelRagioneSociale"
        Me.LabelRagioneSociale.Text = "Cliente / Fornitore"
        Me.Controls.Add(Me.LabelRagioneSociale)
        '
        'RagioneSociale
        '
        Me.RagioneSociale.Location = New System.Drawing.Point(130, 35)
        Me.RagioneSociale.Size = New System.Drawing.Size(330, 23)
        Me.RagioneSociale.TabIndex = 10
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.Controls.Add(Me.RagioneSociale)
        '
        'CodiceRagioneSociale
        '
        Me.CodiceRagioneSociale.Location = New System.Drawing.Point(464, 35)
        Me.CodiceRagioneSociale.Size = New System.Drawing.Size(90, 21)
        Me.CodiceRagioneSociale.TabIndex = 11
        Me.CodiceRagioneSociale.Name = "CodiceRagioneSociale"
        Me.CodiceRagioneSociale.Text = ""
        Me.CodiceRagioneSociale.ReadOnly = True
        Me.Controls.Add(Me.CodiceRagioneSociale)
        '
        'Aggiorna
        '
        Me.Aggiorna.Location = New System.Drawing.Point(694, 4)
        Me.Aggiorna.Size = New System.Drawing.Size(100, 26)
        Me.Aggiorna.TabIndex = 12
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Text = "Aggiorna"
        Me.Aggiorna.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Aggiorna)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(694, 33)
        Me.Stampa.Size = New System.Drawing.Size(100, 26)
        Me.Stampa.TabIndex = 13
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.Stampa)
        '
        'Griglia
        '
        Me.Griglia.Location = New System.Drawing.Point(8, 66)
        Me.Griglia.Size = New System.Drawing.Size(940, 330)
        Me.Griglia.TabIndex = 14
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
        'LabelAvere
        '
        Me.LabelAvere.Location = New System.Drawing.Point(8, 404)
        Me.LabelAvere.Size = New System.Drawing.Size(120, 18)
        Me.LabelAvere.TabIndex = 15
        Me.LabelAvere.Name = "LabelAvere"
        Me.LabelAvere.Text = "Crediti (Avere)"
        Me.LabelAvere.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelAvere)
        '
        'TotaleAvere
        '
        Me.TotaleAvere.Location = New System.Drawing.Point(130, 402)
        Me.TotaleAvere.Size = New System.Drawing.Size(110, 21)
        Me.TotaleAvere.TabIndex = 16
        Me.TotaleAvere.Name = "TotaleAvere"
        Me.TotaleAvere.Text = ""
        Me.TotaleAvere.ReadOnly = True
        Me.TotaleAvere.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotaleAvere.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.TotaleAvere)
        '
        'SaldatoAvere
        '
        Me.SaldatoAvere.Location = New System.Drawing.Point(246, 402)
        Me.SaldatoAvere.Size = New System.Drawing.Size(110, 21)
        Me.SaldatoAvere.TabIndex = 17
        Me.SaldatoAvere.Name = "SaldatoAvere"
        Me.SaldatoAvere.Text = ""
        Me.SaldatoAvere.ReadOnly = True
        Me.SaldatoAvere.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SaldatoAvere.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaldatoAvere.ForeColor = System.Drawing.Color.Green
        Me.Controls.Add(Me.SaldatoAvere)
        '
        'DaSaldareAvere
        '
        Me.DaSaldareAvere.Location = New System.Drawing.Point(362, 402)
        Me.DaSaldareAvere.Size = New System.Drawing.Size(110, 21)
        Me.DaSaldareAvere.TabIndex = 18
        Me.DaSaldareAvere.Name = "DaSaldareAvere"
        Me.DaSaldareAvere.Text = ""
        Me.DaSaldareAvere.ReadOnly = True
        Me.DaSaldareAvere.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DaSaldareAvere.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DaSaldareAvere.ForeColor = System.Drawing.Color.Red
        Me.Controls.Add(Me.DaSaldareAvere)
        '
        'LabelDare
        '
        Me.LabelDare.Location = New System.Drawing.Point(480, 404)
        Me.LabelDare.Size = New System.Drawing.Size(120, 18)
        Me.LabelDare.TabIndex = 19
        Me.LabelDare.Name = "LabelDare"
        Me.LabelDare.Text = "Debiti (Dare)"
        Me.LabelDare.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelDare)
        '
        'TotaleDare
        '
        Me.TotaleDare.Location = New System.Drawing.Point(602, 402)
        Me.TotaleDare.Size = New System.Drawing.Size(110, 21)
        Me.TotaleDare.TabIndex = 20
        Me.TotaleDare.Name = "TotaleDare"
        Me.TotaleDare.Text = ""
        Me.TotaleDare.ReadOnly = True
        Me.TotaleDare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotaleDare.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.TotaleDare)
        '
        'SaldatoDare
        '
        Me.SaldatoDare.Location = New System.Drawing.Point(718, 402)
        Me.SaldatoDare.Size = New System.Drawing.Size(110, 21)
        Me.SaldatoDare.TabIndex = 21
        Me.SaldatoDare.Name = "SaldatoDare"
        Me.SaldatoDare.Text = ""
        Me.SaldatoDare.ReadOnly = True
        Me.SaldatoDare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SaldatoDare.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaldatoDare.ForeColor = System.Drawing.Color.Green
        Me.Controls.Add(Me.SaldatoDare)
        '
        'DaSaldareDare
        '
        Me.DaSaldareDare.Location = New System.Drawing.Point(834, 402)
        Me.DaSaldareDare.Size = New System.Drawing.Size(110, 21)
        Me.DaSaldareDare.TabIndex = 22
        Me.DaSaldareDare.Name = "DaSaldareDare"
        Me.DaSaldareDare.Text = ""
        Me.DaSaldareDare.ReadOnly = True
        Me.DaSaldareDare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DaSaldareDare.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DaSaldareDare.ForeColor = System.Drawing.Color.Red
        Me.Controls.Add(Me.DaSaldareDare)
        '
        'LabelLegenda
        '
        Me.LabelLegenda.Location = New System.Drawing.Point(130, 426)
        Me.LabelLegenda.Size = New System.Drawing.Size(700, 18)
        Me.LabelLegenda.TabIndex = 23
        Me.LabelLegenda.Name = "LabelLegenda"
        Me.LabelLegenda.Text = "Totale  /  saldato  /  da saldare"
        Me.LabelLegenda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(Me.LabelLegenda)
        '
        'F_SituazioneCompletaPagamentiDocumenti
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(956, 448)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "F_SituazioneCompletaPagamentiDocumenti"
        Me.Text = "Sollerix    -    Situazione Pagamenti Documenti"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Tutti As System.Windows.Forms.RadioButton
    Friend WithEvents DaSaldare As System.Windows.Forms.RadioButton
    Friend WithEvents Saldate As System.Windows.Forms.RadioButton
    Friend WithEvents LabelAnno As System.Windows.Forms.Label
    Friend WithEvents Anno As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMese As System.Windows.Forms.Label
    Friend WithEvents Mese As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTrimestre As System.Windows.Forms.Label
    Friend WithEvents Trimestre As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceRagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents Aggiorna As System.Windows.Forms.Button
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelAvere As System.Windows.Forms.Label
    Friend WithEvents TotaleAvere As System.Windows.Forms.TextBox
    Friend WithEvents SaldatoAvere As System.Windows.Forms.TextBox
    Friend WithEvents DaSaldareAvere As System.Windows.Forms.TextBox
    Friend WithEvents LabelDare As System.Windows.Forms.Label
    Friend WithEvents TotaleDare As System.Windows.Forms.TextBox
    Friend WithEvents SaldatoDare As System.Windows.Forms.TextBox
    Friend WithEvents DaSaldareDare As System.Windows.Forms.TextBox
    Friend WithEvents LabelLegenda As System.Windows.Forms.Label
End Class
