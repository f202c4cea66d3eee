<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ImportazioneExcel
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
        Me.LabelFile = New System.Windows.Forms.Label()
        Me.FileDaImportare = New System.Windows.Forms.TextBox()
        Me.Sfoglia = New System.Windows.Forms.Button()
        Me.CaricaFoglio = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.LabelCorrispondenze = New System.Windows.Forms.Label()
        Me.PannelloCorrispondenze = New System.Windows.Forms.Panel()
        Me.ImportaComeClienti = New System.Windows.Forms.RadioButton()
        Me.ImportaComeFornitori = New System.Windows.Forms.RadioButton()
        Me.AggiornaEsistenti = New System.Windows.Forms.CheckBox()
        Me.Importa = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelRisultato = New System.Windows.Forms.Label()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelFile
        '
        Me.LabelFile.Location = New System.Drawing.Point(10, 13)
        Me.LabelFile.Name = "LabelFile"
        Me.LabelFile.Size = New System.Drawing.Size(150, 18)
        Me.LabelFile.Text = "File (xls, xlsx, csv):"
        '
        'FileDaImportare
        '
        Me.FileDaImportare.Location = New System.Drawing.Point(160, 10)
        Me.FileDaImportare.Name = "FileDaImportare"
        Me.FileDaImportare.Size = New System.Drawing.Size(480, 21)
        Me.FileDaImportare.TabIndex = 0
        '
        'Sfoglia
        '
        Me.Sfoglia.Location = New System.Drawing.Point(646, 8)
        Me.Sfoglia.Name = "Sfoglia"
        Me.Sfoglia.Size = New System.Drawing.Size(85, 25)
        Me.Sfoglia.TabIndex = 1
        Me.Sfoglia.Text = "Sfoglia..."
        '
        'CaricaFoglio
        '
        Me.CaricaFoglio.Location = New System.Drawing.Point(737, 8)
        Me.CaricaFoglio.Name = "CaricaFoglio"
        Me.CaricaFoglio.Size = New System.Drawing.Size(85, 25)
        Me.CaricaFoglio.TabIndex = 2
        Me.CaricaFoglio.Text = "Carica"
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Location = New System.Drawing.Point(10, 42)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(510, 420)
        Me.Griglia.TabStop = False
        '
        'LabelCorrispondenze
        '
        Me.LabelCorrispondenze.Location = New System.Drawing.Point(530, 42)
        Me.LabelCorrispondenze.Name = "LabelCorrispondenze"
        Me.LabelCorrispondenze.Size = New System.Drawing.Size(340, 18)
        Me.LabelCorrispondenze.Text = "Colonna del foglio per ciascun campo:"
        '
        'PannelloCorrispondenze
        '
        Me.PannelloCorrispondenze.AutoScroll = True
        Me.PannelloCorrispondenze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PannelloCorrispondenze.Location = New System.Drawing.Point(530, 62)
        Me.PannelloCorrispondenze.Name = "PannelloCorrispondenze"
        Me.PannelloCorrispondenze.Size = New System.Drawing.Size(340, 400)
        '
        'ImportaComeClienti
        '
        Me.ImportaComeClienti.Checked = True
        Me.ImportaComeClienti.Location = New System.Drawing.Point(10, 472)
        Me.ImportaComeClienti.Name = "ImportaComeClienti"
        Me.ImportaComeClienti.Size = New System.Drawing.Size(90, 22)
        Me.ImportaComeClienti.Text = "Clienti"
        '
        'ImportaComeFornitori
        '
        Me.ImportaComeFornitori.Location = New System.Drawing.Point(105, 472)
        Me.ImportaComeFornitori.Name = "ImportaComeFornitori"
        Me.ImportaComeFornitori.Size = New System.Drawing.Size(90, 22)
        Me.ImportaComeFornitori.Text = "Fornitori"
        '
        'AggiornaEsistenti
        '
        Me.AggiornaEsistenti.Checked = True
        Me.AggiornaEsistenti.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AggiornaEsistenti.Location = New System.Drawing.Point(210, 472)
        Me.AggiornaEsistenti.Name = "AggiornaEsistenti"
        Me.AggiornaEsistenti.Size = New System.Drawing.Size(310, 22)
        Me.AggiornaEsistenti.Text = "Aggiorna i codici già presenti in archivio"
        '
        'Importa
        '
        Me.Importa.Location = New System.Drawing.Point(530, 470)
        Me.Importa.Name = "Importa"
        Me.Importa.Size = New System.Drawing.Size(110, 27)
        Me.Importa.TabIndex = 3
        Me.Importa.Text = "Importa"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 504)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(860, 16)
        '
        'LabelRisultato
        '
        Me.LabelRisultato.Location = New System.Drawing.Point(10, 526)
        Me.LabelRisultato.Name = "LabelRisultato"
        Me.LabelRisultato.Size = New System.Drawing.Size(760, 18)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(785, 470)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(85, 27)
        Me.Chiudi.TabIndex = 4
        Me.Chiudi.Text = "Chiudi"
        '
        'F_ImportazioneExcel
        '
        Me.ClientSize = New System.Drawing.Size(880, 552)
        Me.Controls.Add(Me.LabelFile)
        Me.Controls.Add(Me.FileDaImportare)
        Me.Controls.Add(Me.Sfoglia)
        Me.Controls.Add(Me.CaricaFoglio)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.LabelCorrispondenze)
        Me.Controls.Add(Me.PannelloCorrispondenze)
        Me.Controls.Add(Me.ImportaComeClienti)
        Me.Controls.Add(Me.ImportaComeFornitori)
        Me.Controls.Add(Me.AggiornaEsistenti)
        Me.Controls.Add(Me.Importa)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LabelRisultato)
        Me.Controls.Add(Me.Chiudi)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "F_ImportazioneExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Importazione da Excel"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelFile As System.Windows.Forms.Label
    Friend WithEvents FileDaImportare As System.Windows.Forms.TextBox
    Friend WithEvents Sfoglia As System.Windows.Forms.Button
    Friend WithEvents CaricaFoglio As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelCorrispondenze As System.Windows.Forms.Label
    Friend WithEvents PannelloCorrispondenze As System.Windows.Forms.Panel
    Friend WithEvents ImportaComeClienti As System.Windows.Forms.RadioButton
    Friend WithEvents ImportaComeFornitori As System.Windows.Forms.RadioButton
    Friend WithEvents AggiornaEsistenti As System.Windows.Forms.CheckBox
    Friend WithEvents Importa As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelRisultato As System.Windows.Forms.Label
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
