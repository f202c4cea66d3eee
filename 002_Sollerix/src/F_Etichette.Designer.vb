<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Etichette
    Inherits System.Windows.Forms.Form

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

    Private Sub InitializeComponent()
        Me.LabelDestinatario = New System.Windows.Forms.Label()
        Me.RagioneSociale = New System.Windows.Forms.TextBox()
        Me.Riga1 = New System.Windows.Forms.TextBox()
        Me.Riga2 = New System.Windows.Forms.TextBox()
        Me.Riga3 = New System.Windows.Forms.TextBox()
        Me.StampaNoteEtichettaPacco = New System.Windows.Forms.CheckBox()
        Me.StampaLogoMittente = New System.Windows.Forms.CheckBox()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.LabelDestinatario.Location = New System.Drawing.Point(12, 10)
        Me.LabelDestinatario.Size = New System.Drawing.Size(400, 20)
        Me.LabelDestinatario.Text = "Destinatario:"
        Me.RagioneSociale.Location = New System.Drawing.Point(12, 32)
        Me.RagioneSociale.Name = "RagioneSociale"
        Me.RagioneSociale.Size = New System.Drawing.Size(400, 23)
        Me.Riga1.Location = New System.Drawing.Point(12, 60)
        Me.Riga1.Name = "Riga1"
        Me.Riga1.Size = New System.Drawing.Size(400, 23)
        Me.Riga2.Location = New System.Drawing.Point(12, 88)
        Me.Riga2.Name = "Riga2"
        Me.Riga2.Size = New System.Drawing.Size(400, 23)
        Me.Riga3.Location = New System.Drawing.Point(12, 116)
        Me.Riga3.Name = "Riga3"
        Me.Riga3.Size = New System.Drawing.Size(400, 23)
        '
        Me.StampaNoteEtichettaPacco.Location = New System.Drawing.Point(12, 146)
        Me.StampaNoteEtichettaPacco.Name = "StampaNoteEtichettaPacco"
        Me.StampaNoteEtichettaPacco.Size = New System.Drawing.Size(200, 22)
        Me.StampaNoteEtichettaPacco.Text = "Stampa note"
        Me.StampaLogoMittente.Location = New System.Drawing.Point(220, 146)
        Me.StampaLogoMittente.Name = "StampaLogoMittente"
        Me.StampaLogoMittente.Size = New System.Drawing.Size(192, 22)
        Me.StampaLogoMittente.Text = "Stampa logo mittente"
        '
        Me.Stampa.Location = New System.Drawing.Point(222, 178)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(90, 28)
        Me.Stampa.Text = "Stampa"
        Me.Chiudi.Location = New System.Drawing.Point(322, 178)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.Text = "Chiudi"
        '
        Me.ClientSize = New System.Drawing.Size(426, 218)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelDestinatario, Me.RagioneSociale, Me.Riga1, Me.Riga2, Me.Riga3, Me.StampaNoteEtichettaPacco, Me.StampaLogoMittente, Me.Stampa, Me.Chiudi})
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Etichette"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Etichetta pacco"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelDestinatario As System.Windows.Forms.Label
    Friend WithEvents RagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents Riga1 As System.Windows.Forms.TextBox
    Friend WithEvents Riga2 As System.Windows.Forms.TextBox
    Friend WithEvents Riga3 As System.Windows.Forms.TextBox
    Friend WithEvents StampaNoteEtichettaPacco As System.Windows.Forms.CheckBox
    Friend WithEvents StampaLogoMittente As System.Windows.Forms.CheckBox
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
