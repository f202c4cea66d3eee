<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaCommesse
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaCommesse"
        Me.TitoloTabella = "Tabella Commesse"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaCommesse"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Campo("Descrizione", Me.Descrizione, "Descrizione")
        Me.Annotazioni = New System.Windows.Forms.TextBox()
        Campo("Annotazioni", Me.Annotazioni, "Annotazioni", 90)
        Me.Attiva = New System.Windows.Forms.CheckBox()
        Campo("Attiva", Me.Attiva, "Attiva")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Annotazioni As System.Windows.Forms.TextBox
    Friend WithEvents Attiva As System.Windows.Forms.CheckBox
End Class
