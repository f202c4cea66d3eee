<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MagazzinoUtility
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
        Me.LabelListino = New System.Windows.Forms.Label()
        Me.Listino = New System.Windows.Forms.ComboBox()
        Me.LabelVariazione = New System.Windows.Forms.Label()
        Me.Variazione = New System.Windows.Forms.TextBox()
        Me.LabelCodiceIva = New System.Windows.Forms.Label()
        Me.CodiceIva = New System.Windows.Forms.ComboBox()
        Me.LabelArticoli = New System.Windows.Forms.Label()
        Me.Applica = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.LabelListino.Location = New System.Drawing.Point(12, 15)
        Me.LabelListino.Size = New System.Drawing.Size(150, 20)
        Me.LabelListino.Text = "Listino da variare:"
        Me.Listino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Listino.Items.AddRange(New Object() {"", "Acquisto", "Vendita1", "Vendita2", "Vendita3", "Vendita4", "Vendita5", "Tutti"})
        Me.Listino.Location = New System.Drawing.Point(170, 12)
        Me.Listino.Name = "Listino"
        Me.Listino.Size = New System.Drawing.Size(150, 23)
        '
        Me.LabelVariazione.Location = New System.Drawing.Point(12, 47)
        Me.LabelVariazione.Size = New System.Drawing.Size(150, 20)
        Me.LabelVariazione.Text = "Variazione prezzo %:"
        Me.Variazione.Location = New System.Drawing.Point(170, 44)
        Me.Variazione.Name = "Variazione"
        Me.Variazione.Size = New System.Drawing.Size(80, 23)
        '
        Me.LabelCodiceIva.Location = New System.Drawing.Point(12, 79)
        Me.LabelCodiceIva.Size = New System.Drawing.Size(150, 20)
        Me.LabelCodiceIva.Text = "Nuovo codice Iva:"
        Me.CodiceIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceIva.Location = New System.Drawing.Point(170, 76)
        Me.CodiceIva.Name = "CodiceIva"
        Me.CodiceIva.Size = New System.Drawing.Size(150, 23)
        '
        Me.LabelArticoli.Location = New System.Drawing.Point(12, 112)
        Me.LabelArticoli.Name = "LabelArticoli"
        Me.LabelArticoli.Size = New System.Drawing.Size(310, 20)
        '
        Me.Applica.Location = New System.Drawing.Point(130, 142)
        Me.Applica.Name = "Applica"
        Me.Applica.Size = New System.Drawing.Size(90, 28)
        Me.Applica.Text = "Applica"
        Me.Chiudi.Location = New System.Drawing.Point(230, 142)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.Text = "Chiudi"
        '
        Me.ClientSize = New System.Drawing.Size(336, 182)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelListino, Me.Listino, Me.LabelVariazione, Me.Variazione, Me.LabelCodiceIva, Me.CodiceIva, Me.LabelArticoli, Me.Applica, Me.Chiudi})
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_MagazzinoUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modifica Listini / Iva"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelListino As System.Windows.Forms.Label
    Friend WithEvents Listino As System.Windows.Forms.ComboBox
    Friend WithEvents LabelVariazione As System.Windows.Forms.Label
    Friend WithEvents Variazione As System.Windows.Forms.TextBox
    Friend WithEvents LabelCodiceIva As System.Windows.Forms.Label
    Friend WithEvents CodiceIva As System.Windows.Forms.ComboBox
    Friend WithEvents LabelArticoli As System.Windows.Forms.Label
    Friend WithEvents Applica As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
