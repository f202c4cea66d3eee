<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaUM
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaUM"
        Me.TitoloTabella = "Tabella Unità di misura"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaUM"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.UM = New System.Windows.Forms.TextBox()
        Campo("UM", Me.UM, "Unità di misura")
        Me.Annotazioni = New System.Windows.Forms.TextBox()
        Campo("Annotazioni", Me.Annotazioni, "Descrizione")
        Me.Attiva = New System.Windows.Forms.CheckBox()
        Campo("Attiva", Me.Attiva, "Attiva")
        Me.Predefinita = New System.Windows.Forms.CheckBox()
        Campo("Predefinita", Me.Predefinita, "Predefinita")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents UM As System.Windows.Forms.TextBox
    Friend WithEvents Annotazioni As System.Windows.Forms.TextBox
    Friend WithEvents Attiva As System.Windows.Forms.CheckBox
    Friend WithEvents Predefinita As System.Windows.Forms.CheckBox
End Class
