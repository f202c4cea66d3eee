<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaIva
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaIva"
        Me.TitoloTabella = "Tabella Aliquote Iva"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaIva"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.Valore = New System.Windows.Forms.TextBox()
        Campo("Valore", Me.Valore, "Aliquota %")
        Me.DicituraInStampa = New System.Windows.Forms.TextBox()
        Campo("DicituraInStampa", Me.DicituraInStampa, "Dicitura in stampa")
        Me.Annotazioni = New System.Windows.Forms.TextBox()
        Campo("Annotazioni", Me.Annotazioni, "Annotazioni")
        Me.Classe = New System.Windows.Forms.TextBox()
        Campo("Classe", Me.Classe, "Natura / classe")
        Me.Detraibilita = New System.Windows.Forms.TextBox()
        Campo("Detraibilita", Me.Detraibilita, "Detraibilità %")
        Me.Attiva = New System.Windows.Forms.CheckBox()
        Campo("Attiva", Me.Attiva, "Attiva")
        Me.Predefinita = New System.Windows.Forms.CheckBox()
        Campo("Predefinita", Me.Predefinita, "Predefinita")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Valore As System.Windows.Forms.TextBox
    Friend WithEvents DicituraInStampa As System.Windows.Forms.TextBox
    Friend WithEvents Annotazioni As System.Windows.Forms.TextBox
    Friend WithEvents Classe As System.Windows.Forms.TextBox
    Friend WithEvents Detraibilita As System.Windows.Forms.TextBox
    Friend WithEvents Attiva As System.Windows.Forms.CheckBox
    Friend WithEvents Predefinita As System.Windows.Forms.CheckBox
End Class
