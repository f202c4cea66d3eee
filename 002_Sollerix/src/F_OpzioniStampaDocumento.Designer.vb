<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_OpzioniStampaDocumento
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
        Me.LabelDocumento = New System.Windows.Forms.Label()
        Me.NonStamparePrezziSingoli = New System.Windows.Forms.CheckBox()
        Me.NonStampareTotali = New System.Windows.Forms.CheckBox()
        Me.LabelCondizioni = New System.Windows.Forms.Label()
        Me.CondizioniDaAllegare = New System.Windows.Forms.ComboBox()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Annulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelDocumento
        '
        Me.LabelDocumento.Location = New System.Drawing.Point(10, 12)
        Me.LabelDocumento.Name = "LabelDocumento"
        Me.LabelDocumento.Size = New System.Drawing.Size(440, 20)
        Me.LabelDocumento.Text = ""
        Me.LabelDocumento.AutoSize = False
        Me.Controls.Add(Me.LabelDocumento)
        '
        'NonStamparePrezziSingoli
        '
        Me.NonStamparePrezziSingoli.Location = New System.Drawing.Point(10, 40)
        Me.NonStamparePrezziSingoli.Name = "NonStamparePrezziSingoli"
        Me.NonStamparePrezziSingoli.Size = New System.Drawing.Size(440, 22)
        Me.NonStamparePrezziSingoli.TabIndex = 0
        Me.NonStamparePrezziSingoli.Text = "Non stampare i prezzi delle singole righe"
        Me.Controls.Add(Me.NonStamparePrezziSingoli)
        '
        'NonStampareTotali
        '
        Me.NonStampareTotali.Location = New System.Drawing.Point(10, 66)
        Me.NonStampareTotali.Name = "NonStampareTotali"
        Me.NonStampareTotali.Size = New System.Drawing.Size(440, 22)
        Me.NonStampareTotali.TabIndex = 1
        Me.NonStampareTotali.Text = "Non stampare i totali del documento"
        Me.Controls.Add(Me.NonStampareTotali)
        '
        'LabelCondizioni
        '
        Me.LabelCondizioni.Location = New System.Drawing.Point(10, 100)
        Me.LabelCondizioni.Name = "LabelCondizioni"
        Me.LabelCondizioni.Size = New System.Drawing.Size(250, 20)
        Me.LabelCondizioni.Text = "Condizioni da allegare in stampa (A4):"
        Me.LabelCondizioni.AutoSize = False
        Me.Controls.Add(Me.LabelCondizioni)
        '
        'CondizioniDaAllegare
        '
        Me.CondizioniDaAllegare.Location = New System.Drawing.Point(10, 122)
        Me.CondizioniDaAllegare.Name = "CondizioniDaAllegare"
        Me.CondizioniDaAllegare.Size = New System.Drawing.Size(440, 23)
        Me.CondizioniDaAllegare.TabIndex = 2
        Me.CondizioniDaAllegare.Text = ""
        Me.CondizioniDaAllegare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.CondizioniDaAllegare)
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(260, 212)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(90, 28)
        Me.Conferma.TabIndex = 3
        Me.Conferma.Text = "Conferma"
        Me.Controls.Add(Me.Conferma)
        '
        'Annulla
        '
        Me.Annulla.Location = New System.Drawing.Point(360, 212)
        Me.Annulla.Name = "Annulla"
        Me.Annulla.Size = New System.Drawing.Size(90, 28)
        Me.Annulla.TabIndex = 4
        Me.Annulla.Text = "Annulla"
        Me.Controls.Add(Me.Annulla)
        '
        'F_OpzioniStampaDocumento
        '
        Me.ClientSize = New System.Drawing.Size(460, 250)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_OpzioniStampaDocumento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni di stampa del documento"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents LabelDocumento As System.Windows.Forms.Label
    Friend WithEvents NonStamparePrezziSingoli As System.Windows.Forms.CheckBox
    Friend WithEvents NonStampareTotali As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCondizioni As System.Windows.Forms.Label
    Friend WithEvents CondizioniDaAllegare As System.Windows.Forms.ComboBox
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Annulla As System.Windows.Forms.Button
End Class
