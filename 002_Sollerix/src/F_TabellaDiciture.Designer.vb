<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaDiciture
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaDicitureDocumenti"
        Me.TitoloTabella = "Tabella Diciture documenti"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaDiciture"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.Dicitura = New System.Windows.Forms.TextBox()
        Campo("Dicitura", Me.Dicitura, "Dicitura", 90)
        Me.Attiva = New System.Windows.Forms.CheckBox()
        Campo("Attiva", Me.Attiva, "Attiva")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Dicitura As System.Windows.Forms.TextBox
    Friend WithEvents Attiva As System.Windows.Forms.CheckBox
End Class
