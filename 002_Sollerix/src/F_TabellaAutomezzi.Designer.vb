<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaAutomezzi
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaAutomezzi"
        Me.TitoloTabella = "Tabella Automezzi"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaAutomezzi"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.Descrizione = New System.Windows.Forms.TextBox()
        Campo("Descrizione", Me.Descrizione, "Descrizione")
        Me.Modello = New System.Windows.Forms.TextBox()
        Campo("Modello", Me.Modello, "Modello")
        Me.Targa = New System.Windows.Forms.TextBox()
        Campo("Targa", Me.Targa, "Targa")
        Me.Proprietario = New System.Windows.Forms.TextBox()
        Campo("Proprietario", Me.Proprietario, "Proprietario")
        Me.Attivo = New System.Windows.Forms.CheckBox()
        Campo("Attivo", Me.Attivo, "Attivo")
        Me.Predefinito = New System.Windows.Forms.CheckBox()
        Campo("Predefinito", Me.Predefinito, "Predefinito")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Modello As System.Windows.Forms.TextBox
    Friend WithEvents Targa As System.Windows.Forms.TextBox
    Friend WithEvents Proprietario As System.Windows.Forms.TextBox
    Friend WithEvents Attivo As System.Windows.Forms.CheckBox
    Friend WithEvents Predefinito As System.Windows.Forms.CheckBox
End Class
