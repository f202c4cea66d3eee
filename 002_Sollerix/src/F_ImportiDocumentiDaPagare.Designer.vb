' Layout of F_ImportiDocumentiDaPagare, shared by F_Enasarco and F_Ritenute (each sets its Name and Text).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial MustInherit Class F_ImportiDocumentiDaPagare
    Inherits F_ElencoPeriodo

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelAnagrafica = New System.Windows.Forms.Label()
        Me.Anagrafica = New System.Windows.Forms.ComboBox()
        Me.LabelUscita = New System.Windows.Forms.Label()
        Me.GrigliaUscita = New System.Windows.Forms.DataGridView()
        Me.LabelTotaliUscita = New System.Windows.Forms.Label()
        Me.TotaleUscita = New System.Windows.Forms.TextBox()
        Me.TotaleUscitaSaldato = New System.Windows.Forms.TextBox()
        Me.TotaleUscitaDaSaldare = New System.Windows.Forms.TextBox()
        Me.LabelIngresso = New System.Windows.Forms.Label()
        Me.GrigliaIngresso = New System.Windows.Forms.DataGridView()
        Me.LabelTotaliIngresso = New System.Windows.Forms.Label()
        Me.TotaleIngresso = New System.Windows.Forms.TextBox()
        Me.TotaleIngressoSaldato = New System.Windows.Forms.TextBox()
        Me.TotaleIngressoDaSaldare = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'LabelAnagrafica
        '
        Me.LabelAnagrafica.Location = New System.Drawing.Point(256, 10)
        Me.LabelAnagrafica.Size = New System.Drawing.Size(120, 18)
        Me.LabelAnagrafica.TabIndex = 4
        Me.LabelAnagrafica.Name = "LabelAnagrafica"
        Me.LabelAnagrafica.Text = "Cliente / Fornitore"
        Me.Controls.Add(Me.LabelAnagrafica)
        '
        'Anagrafica
        '
        Me.Anagrafica.Location = New System.Drawing.Point(378, 7)
        Me.Anagrafica.Size = New System.Drawing.Size(260, 23)
        Me.Anagrafica.TabIndex = 5
        Me.Anagrafica.Name = "Anagrafica"
        Me.Controls.Add(Me.Anagrafica)
        '
        'LabelUscita
        '
        Me.LabelUscita.Location = New System.Drawing.Point(8, 36)
        Me.LabelUscita.Size = New System.Drawing.Size(400, 18)
        Me.LabelUscita.TabIndex = 8
        Me.LabelUscita.Name = "LabelUscita"
        Me.LabelUscita.Text = "Documenti emessi (clic su ""Pagata"" per cambiare lo stato)"
        Me.Controls.Add(Me.LabelUscita)
        '
        'GrigliaUscita
        '
        Me.GrigliaUscita.Location = New System.Drawing.Point(8, 56)
        Me.GrigliaUscita.Size = New System.Drawing.Size(844, 170)
        Me.GrigliaUscita.TabIndex = 9
        Me.GrigliaUscita.Name = "GrigliaUscita"
        Me.GrigliaUscita.AllowUserToAddRows = False
        Me.GrigliaUscita.AllowUserToDeleteRows = False
        Me.GrigliaUscita.RowHeadersVisible = False
        Me.GrigliaUscita.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaUscita.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaUscita.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaUscita.MultiSelect = False
        Me.Controls.Add(Me.GrigliaUscita)
        '
        'LabelTotaliUscita
        '
        Me.LabelTotaliUscita.Location = New System.Drawing.Point(8, 232)
        Me.LabelTotaliUscita.Size = New System.Drawing.Size(250, 18)
        Me.LabelTotaliUscita.TabIndex = 10
        Me.LabelTotaliUscita.Name = "LabelTotaliUscita"
        Me.LabelTotaliUscita.Text = "Totale / saldato / da saldare"
        Me.Controls.Add(Me.LabelTotaliUscita)
        '
        'TotaleUscita
        '
        Me.TotaleUscita.Location = New System.Drawing.Point(260, 230)
        Me.TotaleUscita.Size = New System.Drawing.Size(120, 21)
        Me.TotaleUscita.TabIndex = 11
        Me.TotaleUscita.Name = "TotaleUscita"
        Me.TotaleUscita.Text = ""
        Me.TotaleUscita.ReadOnly = True
        Me.TotaleUscita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.TotaleUscita)
        '
        'TotaleUscitaSaldato
        '
        Me.TotaleUscitaSaldato.Location = New System.Drawing.Point(386, 230)
        Me.TotaleUscitaSaldato.Size = New System.Drawing.Size(120, 21)
        Me.TotaleUscitaSaldato.TabIndex = 12
        Me.TotaleUscitaSaldato.Name = "TotaleUscitaSaldato"
        Me.TotaleUscitaSaldato.Text = ""
        Me.TotaleUscitaSaldato.ReadOnly = True
        Me.TotaleUscitaSaldato.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotaleUscitaSaldato.ForeColor = System.Drawing.Color.Green
        Me.Controls.Add(Me.TotaleUscitaSaldato)
        '
        'TotaleUscitaDaSaldare
        '
        Me.TotaleUscitaDaSaldare.Location = New System.Drawing.Point(512, 230)
        Me.TotaleUscitaDaSaldare.Size = New System.Drawing.Size(120, 21)
        Me.TotaleUscitaDaSaldare.TabIndex = 13
        Me.TotaleUscitaDaSaldare.Name = "TotaleUscitaDaSaldare"
        Me.TotaleUscitaDaSaldare.Text = ""
        Me.TotaleUscitaDaSaldare.ReadOnly = True
        Me.TotaleUscitaDaSaldare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotaleUscitaDaSaldare.ForeColor = System.Drawing.Color.Red
        Me.Controls.Add(Me.TotaleUscitaDaSaldare)
        '
        'LabelIngresso
        '
        Me.LabelIngresso.Location = New System.Drawing.Point(8, 260)
        Me.LabelIngresso.Size = New System.Drawing.Size(400, 18)
        Me.LabelIngresso.TabIndex = 14
        Me.LabelIngresso.Name = "LabelIngresso"
        Me.LabelIngresso.Text = "Documenti ricevuti"
        Me.Controls.Add(Me.LabelIngresso)
        '
        'GrigliaIngresso
        '
        Me.GrigliaIngresso.Location = New System.Drawing.Point(8, 280)
        Me.GrigliaIngresso.Size = New System.Drawing.Size(844, 170)
        Me.GrigliaIngresso.TabIndex = 15
        Me.GrigliaIngresso.Name = "GrigliaIngresso"
        Me.GrigliaIngresso.AllowUserToAddRows = False
        Me.GrigliaIngresso.AllowUserToDeleteRows = False
        Me.GrigliaIngresso.RowHeadersVisible = False
        Me.GrigliaIngresso.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaIngresso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaIngresso.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaIngresso.MultiSelect = False
        Me.Controls.Add(Me.GrigliaIngresso)
        '
        'LabelTotaliIngresso
        '
        Me.LabelTotaliIngresso.Location = New System.Drawing.Point(8, 456)
        Me.LabelTotaliIngresso.Size = New System.Drawing.Size(250, 18)
        Me.LabelTotaliIngresso.TabIndex = 16
        Me.LabelTotaliIngresso.Name = "LabelTotaliIngresso"
        Me.LabelTotaliIngresso.Text = "Totale / saldato / da saldare"
        Me.Controls.Add(Me.LabelTotaliIngresso)
        '
        'TotaleIngresso
        '
        Me.TotaleIngresso.Location = New System.Drawing.Point(260, 454)
        Me.TotaleIngresso.Size = New System.Drawing.Size(120, 21)
        Me.TotaleIngresso.TabIndex = 17
        Me.TotaleIngresso.Name = "TotaleIngresso"
        Me.TotaleIngresso.Text = ""
        Me.TotaleIngresso.ReadOnly = True
        Me.TotaleIngresso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Controls.Add(Me.TotaleIngresso)
        '
        'TotaleIngressoSaldato
        '
        Me.TotaleIngressoSaldato.Location = New System.Drawing.Point(386, 454)
        Me.TotaleIngressoSaldato.Size = New System.Drawing.Size(120, 21)
        Me.TotaleIngressoSaldato.TabIndex = 18
        Me.TotaleIngressoSaldato.Name = "TotaleIngressoSaldato"
        Me.TotaleIngressoSaldato.Text = ""
        Me.TotaleIngressoSaldato.ReadOnly = True
        Me.TotaleIngressoSaldato.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotaleIngressoSaldato.ForeColor = System.Drawing.Color.Green
        Me.Controls.Add(Me.TotaleIngressoSaldato)
        '
        'TotaleIngressoDaSaldare
        '
        Me.TotaleIngressoDaSaldare.Location = New System.Drawing.Point(512, 454)
        Me.TotaleIngressoDaSaldare.Size = New System.Drawing.Size(120, 21)
        Me.TotaleIngressoDaSaldare.TabIndex = 19
        Me.TotaleIngressoDaSaldare.Name = "TotaleIngressoDaSaldare"
        Me.TotaleIngressoDaSaldare.Text = ""
        Me.TotaleIngressoDaSaldare.ReadOnly = True
        Me.TotaleIngressoDaSaldare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotaleIngressoDaSaldare.ForeColor = System.Drawing.Color.Red
        Me.Controls.Add(Me.TotaleIngressoDaSaldare)
        '
        'F_ImportiDocumentiDaPagare
        '
        Me.ClientSize = New System.Drawing.Size(860, 484)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelAnagrafica As System.Windows.Forms.Label
    Friend WithEvents Anagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents LabelUscita As System.Windows.Forms.Label
    Friend WithEvents GrigliaUscita As System.Windows.Forms.DataGridView
    Friend WithEvents LabelTotaliUscita As System.Windows.Forms.Label
    Friend WithEvents TotaleUscita As System.Windows.Forms.TextBox
    Friend WithEvents TotaleUscitaSaldato As System.Windows.Forms.TextBox
    Friend WithEvents TotaleUscitaDaSaldare As System.Windows.Forms.TextBox
    Friend WithEvents LabelIngresso As System.Windows.Forms.Label
    Friend WithEvents GrigliaIngresso As System.Windows.Forms.DataGridView
    Friend WithEvents LabelTotaliIngresso As System.Windows.Forms.Label
    Friend WithEvents TotaleIngresso As System.Windows.Forms.TextBox
    Friend WithEvents TotaleIngressoSaldato As System.Windows.Forms.TextBox
    Friend WithEvents TotaleIngressoDaSaldare As System.Windows.Forms.TextBox
End Class
