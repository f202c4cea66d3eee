<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Commessa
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
        Me.IndiceCommessa = New System.Windows.Forms.TextBox()
        Me.LabelCodiceCommessa = New System.Windows.Forms.Label()
        Me.CodiceCommessa = New System.Windows.Forms.ComboBox()
        Me.DescrizioneCommessa = New System.Windows.Forms.TextBox()
        Me.AnnotazioniCommessa = New System.Windows.Forms.TextBox()
        Me.StampaDocumenti = New System.Windows.Forms.CheckBox()
        Me.GrigliaDocumenti = New System.Windows.Forms.DataGridView()
        Me.StampaScadenzeDaSaldare = New System.Windows.Forms.CheckBox()
        Me.GrigliaScadenzeDaSaldare = New System.Windows.Forms.DataGridView()
        Me.StampaScadenzeSaldate = New System.Windows.Forms.CheckBox()
        Me.GrigliaScadenzeSaldate = New System.Windows.Forms.DataGridView()
        Me.StampaArticoli = New System.Windows.Forms.CheckBox()
        Me.GrigliaArticoli = New System.Windows.Forms.DataGridView()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Allegati = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.GrigliaDocumenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaScadenzeDaSaldare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaScadenzeSaldate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrigliaArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IndiceCommessa
        '
        Me.IndiceCommessa.Location = New System.Drawing.Point(0, 0)
        Me.IndiceCommessa.Name = "IndiceCommessa"
        Me.IndiceCommessa.Size = New System.Drawing.Size(10, 10)
        Me.IndiceCommessa.TabIndex = 0
        Me.IndiceCommessa.Text = ""
        Me.IndiceCommessa.Visible = False
        Me.Controls.Add(Me.IndiceCommessa)
        '
        'LabelCodiceCommessa
        '
        Me.LabelCodiceCommessa.Location = New System.Drawing.Point(10, 12)
        Me.LabelCodiceCommessa.Name = "LabelCodiceCommessa"
        Me.LabelCodiceCommessa.Size = New System.Drawing.Size(70, 20)
        Me.LabelCodiceCommessa.Text = "Commessa:"
        Me.LabelCodiceCommessa.AutoSize = False
        Me.Controls.Add(Me.LabelCodiceCommessa)
        '
        'CodiceCommessa
        '
        Me.CodiceCommessa.Location = New System.Drawing.Point(85, 10)
        Me.CodiceCommessa.Name = "CodiceCommessa"
        Me.CodiceCommessa.Size = New System.Drawing.Size(150, 23)
        Me.CodiceCommessa.TabIndex = 1
        Me.CodiceCommessa.Text = ""
        Me.Controls.Add(Me.CodiceCommessa)
        '
        'DescrizioneCommessa
        '
        Me.DescrizioneCommessa.Location = New System.Drawing.Point(240, 10)
        Me.DescrizioneCommessa.Name = "DescrizioneCommessa"
        Me.DescrizioneCommessa.Size = New System.Drawing.Size(400, 23)
        Me.DescrizioneCommessa.TabIndex = 2
        Me.DescrizioneCommessa.Text = ""
        Me.DescrizioneCommessa.ReadOnly = True
        Me.Controls.Add(Me.DescrizioneCommessa)
        '
        'AnnotazioniCommessa
        '
        Me.AnnotazioniCommessa.Location = New System.Drawing.Point(85, 38)
        Me.AnnotazioniCommessa.Name = "AnnotazioniCommessa"
        Me.AnnotazioniCommessa.Size = New System.Drawing.Size(555, 40)
        Me.AnnotazioniCommessa.TabIndex = 3
        Me.AnnotazioniCommessa.Text = ""
        Me.AnnotazioniCommessa.Multiline = True
        Me.AnnotazioniCommessa.ReadOnly = True
        Me.Controls.Add(Me.AnnotazioniCommessa)
        '
        'StampaDocumenti
        '
        Me.StampaDocumenti.Location = New System.Drawing.Point(10, 86)
        Me.StampaDocumenti.Name = "StampaDocumenti"
        Me.StampaDocumenti.Size = New System.Drawing.Size(200, 22)
        Me.StampaDocumenti.TabIndex = 4
        Me.StampaDocumenti.Text = "Documenti"
        Me.StampaDocumenti.Checked = True
        Me.Controls.Add(Me.StampaDocumenti)
        '
        'GrigliaDocumenti
        '
        Me.GrigliaDocumenti.Location = New System.Drawing.Point(10, 110)
        Me.GrigliaDocumenti.Name = "GrigliaDocumenti"
        Me.GrigliaDocumenti.Size = New System.Drawing.Size(880, 140)
        Me.GrigliaDocumenti.TabIndex = 5
        Me.GrigliaDocumenti.AllowUserToAddRows = False
        Me.GrigliaDocumenti.AllowUserToDeleteRows = False
        Me.GrigliaDocumenti.RowHeadersWidth = 24
        Me.GrigliaDocumenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaDocumenti.ReadOnly = True
        Me.Controls.Add(Me.GrigliaDocumenti)
        '
        'StampaScadenzeDaSaldare
        '
        Me.StampaScadenzeDaSaldare.Location = New System.Drawing.Point(10, 256)
        Me.StampaScadenzeDaSaldare.Name = "StampaScadenzeDaSaldare"
        Me.StampaScadenzeDaSaldare.Size = New System.Drawing.Size(200, 22)
        Me.StampaScadenzeDaSaldare.TabIndex = 6
        Me.StampaScadenzeDaSaldare.Text = "Scadenze da saldare"
        Me.StampaScadenzeDaSaldare.Checked = True
        Me.Controls.Add(Me.StampaScadenzeDaSaldare)
        '
        'GrigliaScadenzeDaSaldare
        '
        Me.GrigliaScadenzeDaSaldare.Location = New System.Drawing.Point(10, 280)
        Me.GrigliaScadenzeDaSaldare.Name = "GrigliaScadenzeDaSaldare"
        Me.GrigliaScadenzeDaSaldare.Size = New System.Drawing.Size(435, 130)
        Me.GrigliaScadenzeDaSaldare.TabIndex = 7
        Me.GrigliaScadenzeDaSaldare.AllowUserToAddRows = False
        Me.GrigliaScadenzeDaSaldare.AllowUserToDeleteRows = False
        Me.GrigliaScadenzeDaSaldare.RowHeadersWidth = 24
        Me.GrigliaScadenzeDaSaldare.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaScadenzeDaSaldare.ReadOnly = True
        Me.Controls.Add(Me.GrigliaScadenzeDaSaldare)
        '
        'StampaScadenzeSaldate
        '
        Me.StampaScadenzeSaldate.Location = New System.Drawing.Point(455, 256)
        Me.StampaScadenzeSaldate.Name = "StampaScadenzeSaldate"
        Me.StampaScadenzeSaldate.Size = New System.Drawing.Size(200, 22)
        Me.StampaScadenzeSaldate.TabIndex = 8
        Me.StampaScadenzeSaldate.Text = "Scadenze saldate"
        Me.StampaScadenzeSaldate.Checked = True
        Me.Controls.Add(Me.StampaScadenzeSaldate)
        '
        'GrigliaScadenzeSaldate
        '
        Me.GrigliaScadenzeSaldate.Location = New System.Drawing.Point(455, 280)
        Me.GrigliaScadenzeSaldate.Name = "GrigliaScadenzeSaldate"
        Me.GrigliaScadenzeSaldate.Size = New System.Drawing.Size(435, 130)
        Me.GrigliaScadenzeSaldate.TabIndex = 9
        Me.GrigliaScadenzeSaldate.AllowUserToAddRows = False
        Me.GrigliaScadenzeSaldate.AllowUserToDeleteRows = False
        Me.GrigliaScadenzeSaldate.RowHeadersWidth = 24
        Me.GrigliaScadenzeSaldate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaScadenzeSaldate.ReadOnly = True
        Me.Controls.Add(Me.GrigliaScadenzeSaldate)
        '
        'StampaArticoli
        '
        Me.StampaArticoli.Location = New System.Drawing.Point(10, 416)
        Me.StampaArticoli.Name = "StampaArticoli"
        Me.StampaArticoli.Size = New System.Drawing.Size(200, 22)
        Me.StampaArticoli.TabIndex = 10
        Me.StampaArticoli.Text = "Articoli"
        Me.StampaArticoli.Checked = True
        Me.Controls.Add(Me.StampaArticoli)
        '
        'GrigliaArticoli
        '
        Me.GrigliaArticoli.Location = New System.Drawing.Point(10, 440)
        Me.GrigliaArticoli.Name = "GrigliaArticoli"
        Me.GrigliaArticoli.Size = New System.Drawing.Size(880, 150)
        Me.GrigliaArticoli.TabIndex = 11
        Me.GrigliaArticoli.AllowUserToAddRows = False
        Me.GrigliaArticoli.AllowUserToDeleteRows = False
        Me.GrigliaArticoli.RowHeadersWidth = 24
        Me.GrigliaArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaArticoli.ReadOnly = True
        Me.Controls.Add(Me.GrigliaArticoli)
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(600, 600)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(90, 28)
        Me.Stampa.TabIndex = 12
        Me.Stampa.Text = "Stampa"
        Me.Controls.Add(Me.Stampa)
        '
        'Allegati
        '
        Me.Allegati.Location = New System.Drawing.Point(700, 600)
        Me.Allegati.Name = "Allegati"
        Me.Allegati.Size = New System.Drawing.Size(90, 28)
        Me.Allegati.TabIndex = 13
        Me.Allegati.Text = "Allegati ..."
        Me.Controls.Add(Me.Allegati)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(800, 600)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.TabIndex = 14
        Me.Chiudi.Text = "Chiudi"
        Me.Controls.Add(Me.Chiudi)
        '
        'F_Commessa
        '
        Me.ClientSize = New System.Drawing.Size(900, 640)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_Commessa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Commessa"
        CType(Me.GrigliaDocumenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaScadenzeDaSaldare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaScadenzeSaldate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrigliaArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents IndiceCommessa As System.Windows.Forms.TextBox
    Friend WithEvents LabelCodiceCommessa As System.Windows.Forms.Label
    Friend WithEvents CodiceCommessa As System.Windows.Forms.ComboBox
    Friend WithEvents DescrizioneCommessa As System.Windows.Forms.TextBox
    Friend WithEvents AnnotazioniCommessa As System.Windows.Forms.TextBox
    Friend WithEvents StampaDocumenti As System.Windows.Forms.CheckBox
    Friend WithEvents GrigliaDocumenti As System.Windows.Forms.DataGridView
    Friend WithEvents StampaScadenzeDaSaldare As System.Windows.Forms.CheckBox
    Friend WithEvents GrigliaScadenzeDaSaldare As System.Windows.Forms.DataGridView
    Friend WithEvents StampaScadenzeSaldate As System.Windows.Forms.CheckBox
    Friend WithEvents GrigliaScadenzeSaldate As System.Windows.Forms.DataGridView
    Friend WithEvents StampaArticoli As System.Windows.Forms.CheckBox
    Friend WithEvents GrigliaArticoli As System.Windows.Forms.DataGridView
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Allegati As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
