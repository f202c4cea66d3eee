<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaBanche
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaBanche"
        Me.TitoloTabella = "Tabella Banche"
        Me.OrdinaPer = "Codice"
        Me.Name = "F_TabellaBanche"
        Me.CodiceBanca = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.CodiceBanca, "Codice")
        Me.Banca = New System.Windows.Forms.TextBox()
        Campo("Banca", Me.Banca, "Banca")
        Me.Agenzia = New System.Windows.Forms.TextBox()
        Campo("Agenzia", Me.Agenzia, "Agenzia")
        Me.Iban = New System.Windows.Forms.TextBox()
        Campo("Iban", Me.Iban, "IBAN")
        Me.Bic = New System.Windows.Forms.TextBox()
        Campo("Bic", Me.Bic, "BIC")
        Me.Conto = New System.Windows.Forms.TextBox()
        Campo("Conto", Me.Conto, "Conto")
        Me.SIA = New System.Windows.Forms.TextBox()
        Campo("SIA", Me.SIA, "Codice SIA")
        Me.Attiva = New System.Windows.Forms.CheckBox()
        Campo("Attiva", Me.Attiva, "Attiva")
        Me.Predefinita = New System.Windows.Forms.CheckBox()
        Campo("Predefinita", Me.Predefinita, "Predefinita")
    End Sub

    Friend WithEvents CodiceBanca As System.Windows.Forms.TextBox
    Friend WithEvents Banca As System.Windows.Forms.TextBox
    Friend WithEvents Agenzia As System.Windows.Forms.TextBox
    Friend WithEvents Iban As System.Windows.Forms.TextBox
    Friend WithEvents Bic As System.Windows.Forms.TextBox
    Friend WithEvents Conto As System.Windows.Forms.TextBox
    Friend WithEvents SIA As System.Windows.Forms.TextBox
    Friend WithEvents Attiva As System.Windows.Forms.CheckBox
    Friend WithEvents Predefinita As System.Windows.Forms.CheckBox
End Class
