<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_StampaEtichette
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
        Me.LabelCampo1 = New System.Windows.Forms.Label()
        Me.Campo1 = New System.Windows.Forms.TextBox()
        Me.GrigliaStampaEtichette = New System.Windows.Forms.DataGridView()
        Me.LabelEtichetteDaStampare = New System.Windows.Forms.Label()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Svuota = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        CType(Me.GrigliaStampaEtichette, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.LabelCampo1.Location = New System.Drawing.Point(12, 15)
        Me.LabelCampo1.Size = New System.Drawing.Size(150, 20)
        Me.LabelCampo1.Text = "Intestazione etichette:"
        Me.Campo1.Location = New System.Drawing.Point(165, 12)
        Me.Campo1.Name = "Campo1"
        Me.Campo1.Size = New System.Drawing.Size(400, 23)
        '
        Me.GrigliaStampaEtichette.AllowUserToAddRows = True
        Me.GrigliaStampaEtichette.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaStampaEtichette.Location = New System.Drawing.Point(12, 45)
        Me.GrigliaStampaEtichette.Name = "GrigliaStampaEtichette"
        Me.GrigliaStampaEtichette.RowHeadersVisible = False
        Me.GrigliaStampaEtichette.Size = New System.Drawing.Size(860, 400)
        '
        Me.LabelEtichetteDaStampare.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelEtichetteDaStampare.Location = New System.Drawing.Point(12, 458)
        Me.LabelEtichetteDaStampare.Name = "LabelEtichetteDaStampare"
        Me.LabelEtichetteDaStampare.Size = New System.Drawing.Size(400, 20)
        Me.LabelEtichetteDaStampare.Text = "0 Etichette da stampare"
        '
        Me.Stampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Stampa.Location = New System.Drawing.Point(582, 452)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(90, 28)
        Me.Stampa.Text = "Stampa"
        Me.Svuota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Svuota.Location = New System.Drawing.Point(682, 452)
        Me.Svuota.Name = "Svuota"
        Me.Svuota.Size = New System.Drawing.Size(90, 28)
        Me.Svuota.Text = "Svuota"
        Me.Chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chiudi.Location = New System.Drawing.Point(782, 452)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 28)
        Me.Chiudi.Text = "Chiudi"
        '
        Me.ClientSize = New System.Drawing.Size(884, 492)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelCampo1, Me.Campo1, Me.GrigliaStampaEtichette, Me.LabelEtichetteDaStampare, Me.Stampa, Me.Svuota, Me.Chiudi})
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_StampaEtichette"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Etichette"
        CType(Me.GrigliaStampaEtichette, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Campo1 As System.Windows.Forms.TextBox
    Friend WithEvents GrigliaStampaEtichette As System.Windows.Forms.DataGridView
    Friend WithEvents LabelEtichetteDaStampare As System.Windows.Forms.Label
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Svuota As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
End Class
