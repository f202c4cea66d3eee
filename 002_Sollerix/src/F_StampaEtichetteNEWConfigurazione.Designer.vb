<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_StampaEtichetteNEWConfigurazione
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

    ' Label and box pairs stacked in one column, 28 pixels apart.
    Private Sub Riga(ByVal Etichetta As String, ByVal Campo As System.Windows.Forms.Control, ByVal N As Integer)
        Dim L As New System.Windows.Forms.Label
        L.Text = Etichetta
        L.Location = New System.Drawing.Point(12, 15 + N * 28)
        L.Size = New System.Drawing.Size(140, 20)
        Campo.Location = New System.Drawing.Point(160, 12 + N * 28)
        Campo.Size = New System.Drawing.Size(260, 23)
        Me.Controls.Add(L)
        Me.Controls.Add(Campo)
    End Sub

    Private Sub InitializeComponent()
        Me.Indice = New System.Windows.Forms.TextBox()
        Me.NomeEtichetta = New System.Windows.Forms.ComboBox()
        Me.Larghezza = New System.Windows.Forms.TextBox()
        Me.Altezza = New System.Windows.Forms.TextBox()
        Me.DimensioneCarattere = New System.Windows.Forms.TextBox()
        Me.TipoCodice = New System.Windows.Forms.ComboBox()
        Me.Riga1 = New System.Windows.Forms.TextBox()
        Me.Riga2 = New System.Windows.Forms.TextBox()
        Me.Riga3 = New System.Windows.Forms.TextBox()
        Me.Riga4 = New System.Windows.Forms.TextBox()
        Me.Riga5 = New System.Windows.Forms.TextBox()
        Me.CodiceABarre = New System.Windows.Forms.TextBox()
        Me.NumeroEtichetteDaStampare = New System.Windows.Forms.TextBox()
        Me.Salva = New System.Windows.Forms.Button()
        Me.Cancella = New System.Windows.Forms.Button()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.Indice.Name = "Indice"
        Me.Indice.Visible = False
        Me.NomeEtichetta.Name = "NomeEtichetta"
        Me.Larghezza.Name = "Larghezza"
        Me.Altezza.Name = "Altezza"
        Me.DimensioneCarattere.Name = "DimensioneCarattere"
        Me.TipoCodice.Name = "TipoCodice"
        Me.TipoCodice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoCodice.Items.AddRange(New Object() {"Nessuno", "EAN13", "Testo"})
        Me.Riga1.Name = "Riga1"
        Me.Riga2.Name = "Riga2"
        Me.Riga3.Name = "Riga3"
        Me.Riga4.Name = "Riga4"
        Me.Riga5.Name = "Riga5"
        Me.CodiceABarre.Name = "CodiceABarre"
        Me.NumeroEtichetteDaStampare.Name = "NumeroEtichetteDaStampare"
        Me.Controls.Add(Me.Indice)
        Riga("Nome etichetta:", Me.NomeEtichetta, 0)
        Riga("Larghezza (mm):", Me.Larghezza, 1)
        Riga("Altezza (mm):", Me.Altezza, 2)
        Riga("Carattere (pt):", Me.DimensioneCarattere, 3)
        Riga("Codice a barre:", Me.TipoCodice, 4)
        Riga("Riga 1:", Me.Riga1, 5)
        Riga("Riga 2:", Me.Riga2, 6)
        Riga("Riga 3:", Me.Riga3, 7)
        Riga("Riga 4:", Me.Riga4, 8)
        Riga("Riga 5:", Me.Riga5, 9)
        Riga("Codice:", Me.CodiceABarre, 10)
        Riga("N° etichette:", Me.NumeroEtichetteDaStampare, 11)
        '
        Me.Salva.Location = New System.Drawing.Point(12, 356)
        Me.Salva.Size = New System.Drawing.Size(95, 28)
        Me.Salva.Name = "Salva"
        Me.Salva.Text = "Salva"
        Me.Cancella.Location = New System.Drawing.Point(113, 356)
        Me.Cancella.Size = New System.Drawing.Size(95, 28)
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Text = "Cancella"
        Me.Stampa.Location = New System.Drawing.Point(224, 356)
        Me.Stampa.Size = New System.Drawing.Size(95, 28)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Text = "Stampa prova"
        Me.Chiudi.Location = New System.Drawing.Point(325, 356)
        Me.Chiudi.Size = New System.Drawing.Size(95, 28)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Text = "Chiudi"
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Salva, Me.Cancella, Me.Stampa, Me.Chiudi})
        '
        Me.ClientSize = New System.Drawing.Size(434, 396)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "F_StampaEtichetteNEWConfigurazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurazione etichette"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents NomeEtichetta As System.Windows.Forms.ComboBox
    Friend WithEvents Larghezza As System.Windows.Forms.TextBox
    Friend WithEvents Altezza As System.Windows.Forms.TextBox
    Friend WithEvents DimensioneCarattere As System.Windows.Forms.TextBox
    Friend WithEvents TipoCodice As System.Windows.Forms.ComboBox
    Friend WithEvents Riga1 As System.Windows.Forms.TextBox
    Friend WithEvents Riga2 As System.Windows.Forms.TextBox
    Friend WithEvents Riga3 As System.Windows.Forms.TextBox
    Friend WithEvents Riga4 As System.Windows.Forms.TextBox
    Friend WithEvents Riga5 As System.Windows.Forms.TextBox
    Friend WithEvents CodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents NumeroEtichetteDaStampare As System.Windows.Forms.TextBox
    Friend WithEvents Salva As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
