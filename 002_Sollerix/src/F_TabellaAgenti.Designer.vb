<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaAgenti
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaAgenti"
        Me.TitoloTabella = "Tabella Agenti"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaAgenti"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.Agente = New System.Windows.Forms.TextBox()
        Campo("Agente", Me.Agente, "Agente")
        Me.PercentualeProvvigione = New System.Windows.Forms.TextBox()
        Campo("PercentualeProvvigione", Me.PercentualeProvvigione, "Provvigione %")
        Me.TipoProvvigione = New System.Windows.Forms.ComboBox()
        Me.TipoProvvigione.Items.AddRange(New Object() {"Su fatturato", "Al saldo del documento"})
        Campo("TipoProvvigione", Me.TipoProvvigione, "Tipo provvigione")
        Me.Attivo = New System.Windows.Forms.CheckBox()
        Campo("Attivo", Me.Attivo, "Attivo")
        Me.Predefinito = New System.Windows.Forms.CheckBox()
        Campo("Predefinito", Me.Predefinito, "Predefinito")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Agente As System.Windows.Forms.TextBox
    Friend WithEvents PercentualeProvvigione As System.Windows.Forms.TextBox
    Friend WithEvents TipoProvvigione As System.Windows.Forms.ComboBox
    Friend WithEvents Attivo As System.Windows.Forms.CheckBox
    Friend WithEvents Predefinito As System.Windows.Forms.CheckBox
End Class
