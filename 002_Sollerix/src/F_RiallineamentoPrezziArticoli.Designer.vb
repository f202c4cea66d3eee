<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RiallineamentoPrezziArticoli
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
        Me.LabelSpiegazione = New System.Windows.Forms.Label()
        Me.PannelloAcquisto = New System.Windows.Forms.Panel()
        Me.LabelAcquisto = New System.Windows.Forms.Label()
        Me.ImponibileAcquisto = New System.Windows.Forms.RadioButton()
        Me.IvatoAcquisto = New System.Windows.Forms.RadioButton()
        Me.PannelloVendita1 = New System.Windows.Forms.Panel()
        Me.LabelVendita1 = New System.Windows.Forms.Label()
        Me.ImponibileVendita1 = New System.Windows.Forms.RadioButton()
        Me.IvatoVendita1 = New System.Windows.Forms.RadioButton()
        Me.PannelloVendita2 = New System.Windows.Forms.Panel()
        Me.LabelVendita2 = New System.Windows.Forms.Label()
        Me.ImponibileVendita2 = New System.Windows.Forms.RadioButton()
        Me.IvatoVendita2 = New System.Windows.Forms.RadioButton()
        Me.PannelloVendita3 = New System.Windows.Forms.Panel()
        Me.LabelVendita3 = New System.Windows.Forms.Label()
        Me.ImponibileVendita3 = New System.Windows.Forms.RadioButton()
        Me.IvatoVendita3 = New System.Windows.Forms.RadioButton()
        Me.PannelloVendita4 = New System.Windows.Forms.Panel()
        Me.LabelVendita4 = New System.Windows.Forms.Label()
        Me.ImponibileVendita4 = New System.Windows.Forms.RadioButton()
        Me.IvatoVendita4 = New System.Windows.Forms.RadioButton()
        Me.PannelloVendita5 = New System.Windows.Forms.Panel()
        Me.LabelVendita5 = New System.Windows.Forms.Label()
        Me.ImponibileVendita5 = New System.Windows.Forms.RadioButton()
        Me.IvatoVendita5 = New System.Windows.Forms.RadioButton()
        Me.ReimpostaATuttiGliArticoli = New System.Windows.Forms.Button()
        Me.RiallineaPredefiniti = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelArticoli = New System.Windows.Forms.Label()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelSpiegazione
        '
        Me.LabelSpiegazione.Location = New System.Drawing.Point(10, 8)
        Me.LabelSpiegazione.Name = "LabelSpiegazione"
        Me.LabelSpiegazione.Size = New System.Drawing.Size(460, 34)
        Me.LabelSpiegazione.Text = "Per ogni listino scegliere il prezzo da mantenere: l'altro (ivato o imponibile) viene ricalcolato con l'aliquota Iva dell'articolo."
        '
        'PannelloAcquisto
        '
        Me.PannelloAcquisto.Location = New System.Drawing.Point(10, 46)
        Me.PannelloAcquisto.Size = New System.Drawing.Size(460, 26)
        Me.LabelAcquisto.Location = New System.Drawing.Point(0, 5)
        Me.LabelAcquisto.Size = New System.Drawing.Size(140, 18)
        Me.LabelAcquisto.Text = "Prezzo di acquisto"
        Me.ImponibileAcquisto.Checked = True
        Me.ImponibileAcquisto.Location = New System.Drawing.Point(145, 2)
        Me.ImponibileAcquisto.Name = "ImponibileAcquisto"
        Me.ImponibileAcquisto.Size = New System.Drawing.Size(150, 22)
        Me.ImponibileAcquisto.Text = "Mantieni imponibile"
        Me.IvatoAcquisto.Location = New System.Drawing.Point(300, 2)
        Me.IvatoAcquisto.Name = "IvatoAcquisto"
        Me.IvatoAcquisto.Size = New System.Drawing.Size(150, 22)
        Me.IvatoAcquisto.Text = "Mantieni ivato"
        Me.PannelloAcquisto.Controls.Add(Me.LabelAcquisto)
        Me.PannelloAcquisto.Controls.Add(Me.ImponibileAcquisto)
        Me.PannelloAcquisto.Controls.Add(Me.IvatoAcquisto)
        '
        'PannelloVendita1
        '
        Me.PannelloVendita1.Location = New System.Drawing.Point(10, 74)
        Me.PannelloVendita1.Size = New System.Drawing.Size(460, 26)
        Me.LabelVendita1.Location = New System.Drawing.Point(0, 5)
        Me.LabelVendita1.Size = New System.Drawing.Size(140, 18)
        Me.LabelVendita1.Text = "Listino 1"
        Me.ImponibileVendita1.Checked = True
        Me.ImponibileVendita1.Location = New System.Drawing.Point(145, 2)
        Me.ImponibileVendita1.Name = "ImponibileVendita1"
        Me.ImponibileVendita1.Size = New System.Drawing.Size(150, 22)
        Me.ImponibileVendita1.Text = "Mantieni imponibile"
        Me.IvatoVendita1.Location = New System.Drawing.Point(300, 2)
        Me.IvatoVendita1.Name = "IvatoVendita1"
        Me.IvatoVendita1.Size = New System.Drawing.Size(150, 22)
        Me.IvatoVendita1.Text = "Mantieni ivato"
        Me.PannelloVendita1.Controls.Add(Me.LabelVendita1)
        Me.PannelloVendita1.Controls.Add(Me.ImponibileVendita1)
        Me.PannelloVendita1.Controls.Add(Me.IvatoVendita1)
        '
        'PannelloVendita2
        '
        Me.PannelloVendita2.Location = New System.Drawing.Point(10, 102)
        Me.PannelloVendita2.Size = New System.Drawing.Size(460, 26)
        Me.LabelVendita2.Location = New System.Drawing.Point(0, 5)
        Me.LabelVendita2.Size = New System.Drawing.Size(140, 18)
        Me.LabelVendita2.Text = "Listino 2"
        Me.ImponibileVendita2.Checked = True
        Me.ImponibileVendita2.Location = New System.Drawing.Point(145, 2)
        Me.ImponibileVendita2.Name = "ImponibileVendita2"
        Me.ImponibileVendita2.Size = New System.Drawing.Size(150, 22)
        Me.ImponibileVendita2.Text = "Mantieni imponibile"
        Me.IvatoVendita2.Location = New System.Drawing.Point(300, 2)
        Me.IvatoVendita2.Name = "IvatoVendita2"
        Me.IvatoVendita2.Size = New System.Drawing.Size(150, 22)
        Me.IvatoVendita2.Text = "Mantieni ivato"
        Me.PannelloVendita2.Controls.Add(Me.LabelVendita2)
        Me.PannelloVendita2.Controls.Add(Me.ImponibileVendita2)
        Me.PannelloVendita2.Controls.Add(Me.IvatoVendita2)
        '
        'PannelloVendita3
        '
        Me.PannelloVendita3.Location = New System.Drawing.Point(10, 130)
        Me.PannelloVendita3.Size = New System.Drawing.Size(460, 26)
        Me.LabelVendita3.Location = New System.Drawing.Point(0, 5)
        Me.LabelVendita3.Size = New System.Drawing.Size(140, 18)
        Me.LabelVendita3.Text = "Listino 3"
        Me.ImponibileVendita3.Checked = True
        Me.ImponibileVendita3.Location = New System.Drawing.Point(145, 2)
        Me.ImponibileVendita3.Name = "ImponibileVendita3"
        Me.ImponibileVendita3.Size = New System.Drawing.Size(150, 22)
        Me.ImponibileVendita3.Text = "Mantieni imponibile"
        Me.IvatoVendita3.Location = New System.Drawing.Point(300, 2)
        Me.IvatoVendita3.Name = "IvatoVendita3"
        Me.IvatoVendita3.Size = New System.Drawing.Size(150, 22)
        Me.IvatoVendita3.Text = "Mantieni ivato"
        Me.PannelloVendita3.Controls.Add(Me.LabelVendita3)
        Me.PannelloVendita3.Controls.Add(Me.ImponibileVendita3)
        Me.PannelloVendita3.Controls.Add(Me.IvatoVendita3)
        '
        'PannelloVendita4
        '
        Me.PannelloVendita4.Location = New System.Drawing.Point(10, 158)
        Me.PannelloVendita4.Size = New System.Drawing.Size(460, 26)
        Me.LabelVendita4.Location = New System.Drawing.Point(0, 5)
        Me.LabelVendita4.Size = New System.Drawing.Size(140, 18)
        Me.LabelVendita4.Text = "Listino 4"
        Me.ImponibileVendita4.Checked = True
        Me.ImponibileVendita4.Location = New System.Drawing.Point(145, 2)
        Me.ImponibileVendita4.Name = "ImponibileVendita4"
        Me.ImponibileVendita4.Size = New System.Drawing.Size(150, 22)
        Me.ImponibileVendita4.Text = "Mantieni imponibile"
        Me.IvatoVendita4.Location = New System.Drawing.Point(300, 2)
        Me.IvatoVendita4.Name = "IvatoVendita4"
        Me.IvatoVendita4.Size = New System.Drawing.Size(150, 22)
        Me.IvatoVendita4.Text = "Mantieni ivato"
        Me.PannelloVendita4.Controls.Add(Me.LabelVendita4)
        Me.PannelloVendita4.Controls.Add(Me.ImponibileVendita4)
        Me.PannelloVendita4.Controls.Add(Me.IvatoVendita4)
        '
        'PannelloVendita5
        '
        Me.PannelloVendita5.Location = New System.Drawing.Point(10, 186)
        Me.PannelloVendita5.Size = New System.Drawing.Size(460, 26)
        Me.LabelVendita5.Location = New System.Drawing.Point(0, 5)
        Me.LabelVendita5.Size = New System.Drawing.Size(140, 18)
        Me.LabelVendita5.Text = "Listino 5"
        Me.ImponibileVendita5.Checked = True
        Me.ImponibileVendita5.Location = New System.Drawing.Point(145, 2)
        Me.ImponibileVendita5.Name = "ImponibileVendita5"
        Me.ImponibileVendita5.Size = New System.Drawing.Size(150, 22)
        Me.ImponibileVendita5.Text = "Mantieni imponibile"
        Me.IvatoVendita5.Location = New System.Drawing.Point(300, 2)
        Me.IvatoVendita5.Name = "IvatoVendita5"
        Me.IvatoVendita5.Size = New System.Drawing.Size(150, 22)
        Me.IvatoVendita5.Text = "Mantieni ivato"
        Me.PannelloVendita5.Controls.Add(Me.LabelVendita5)
        Me.PannelloVendita5.Controls.Add(Me.ImponibileVendita5)
        Me.PannelloVendita5.Controls.Add(Me.IvatoVendita5)
        '
        'ReimpostaATuttiGliArticoli
        '
        Me.ReimpostaATuttiGliArticoli.Location = New System.Drawing.Point(10, 220)
        Me.ReimpostaATuttiGliArticoli.Name = "ReimpostaATuttiGliArticoli"
        Me.ReimpostaATuttiGliArticoli.Size = New System.Drawing.Size(225, 30)
        Me.ReimpostaATuttiGliArticoli.TabIndex = 0
        Me.ReimpostaATuttiGliArticoli.Text = "Riallinea tutti gli articoli"
        '
        'RiallineaPredefiniti
        '
        Me.RiallineaPredefiniti.Location = New System.Drawing.Point(245, 220)
        Me.RiallineaPredefiniti.Name = "RiallineaPredefiniti"
        Me.RiallineaPredefiniti.Size = New System.Drawing.Size(225, 30)
        Me.RiallineaPredefiniti.TabIndex = 1
        Me.RiallineaPredefiniti.Text = "Riallinea secondo i prezzi predefiniti"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 258)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(460, 18)
        '
        'LabelArticoli
        '
        Me.LabelArticoli.Location = New System.Drawing.Point(10, 280)
        Me.LabelArticoli.Name = "LabelArticoli"
        Me.LabelArticoli.Size = New System.Drawing.Size(360, 18)
        '
        'Chiudi
        '
        Me.Chiudi.Location = New System.Drawing.Point(385, 280)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(85, 27)
        Me.Chiudi.TabIndex = 2
        Me.Chiudi.Text = "Chiudi"
        '
        'F_RiallineamentoPrezziArticoli
        '
        Me.ClientSize = New System.Drawing.Size(480, 316)
        Me.Controls.Add(Me.LabelSpiegazione)
        Me.Controls.Add(Me.PannelloAcquisto)
        Me.Controls.Add(Me.PannelloVendita1)
        Me.Controls.Add(Me.PannelloVendita2)
        Me.Controls.Add(Me.PannelloVendita3)
        Me.Controls.Add(Me.PannelloVendita4)
        Me.Controls.Add(Me.PannelloVendita5)
        Me.Controls.Add(Me.ReimpostaATuttiGliArticoli)
        Me.Controls.Add(Me.RiallineaPredefiniti)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LabelArticoli)
        Me.Controls.Add(Me.Chiudi)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_RiallineamentoPrezziArticoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix    -    Riallineamento prezzi articoli"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelSpiegazione As System.Windows.Forms.Label
    Friend WithEvents PannelloAcquisto As System.Windows.Forms.Panel
    Friend WithEvents LabelAcquisto As System.Windows.Forms.Label
    Friend WithEvents ImponibileAcquisto As System.Windows.Forms.RadioButton
    Friend WithEvents IvatoAcquisto As System.Windows.Forms.RadioButton
    Friend WithEvents PannelloVendita1 As System.Windows.Forms.Panel
    Friend WithEvents LabelVendita1 As System.Windows.Forms.Label
    Friend WithEvents ImponibileVendita1 As System.Windows.Forms.RadioButton
    Friend WithEvents IvatoVendita1 As System.Windows.Forms.RadioButton
    Friend WithEvents PannelloVendita2 As System.Windows.Forms.Panel
    Friend WithEvents LabelVendita2 As System.Windows.Forms.Label
    Friend WithEvents ImponibileVendita2 As System.Windows.Forms.RadioButton
    Friend WithEvents IvatoVendita2 As System.Windows.Forms.RadioButton
    Friend WithEvents PannelloVendita3 As System.Windows.Forms.Panel
    Friend WithEvents LabelVendita3 As System.Windows.Forms.Label
    Friend WithEvents ImponibileVendita3 As System.Windows.Forms.RadioButton
    Friend WithEvents IvatoVendita3 As System.Windows.Forms.RadioButton
    Friend WithEvents PannelloVendita4 As System.Windows.Forms.Panel
    Friend WithEvents LabelVendita4 As System.Windows.Forms.Label
    Friend WithEvents ImponibileVendita4 As System.Windows.Forms.RadioButton
    Friend WithEvents IvatoVendita4 As System.Windows.Forms.RadioButton
    Friend WithEvents PannelloVendita5 As System.Windows.Forms.Panel
    Friend WithEvents LabelVendita5 As System.Windows.Forms.Label
    Friend WithEvents ImponibileVendita5 As System.Windows.Forms.RadioButton
    Friend WithEvents IvatoVendita5 As System.Windows.Forms.RadioButton
    Friend WithEvents ReimpostaATuttiGliArticoli As System.Windows.Forms.Button
    Friend WithEvents RiallineaPredefiniti As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelArticoli As System.Windows.Forms.Label
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
