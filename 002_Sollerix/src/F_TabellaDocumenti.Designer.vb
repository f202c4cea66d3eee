<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaDocumenti
    Inherits F_TabellaBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NomeTabella = "TabellaTipiDiDocumenti"
        Me.TitoloTabella = "Tabella Documenti"
        Me.OrdinaPer = "Ordinamento"
        Me.Name = "F_TabellaDocumenti"
        Me.Codice = New System.Windows.Forms.TextBox()
        Campo("Codice", Me.Codice, "Codice")
        Me.Documento = New System.Windows.Forms.TextBox()
        Campo("Documento", Me.Documento, "Documento")
        Me.Serie = New System.Windows.Forms.TextBox()
        Campo("Serie", Me.Serie, "Serie")
        Me.Gruppo = New System.Windows.Forms.TextBox()
        Campo("Gruppo", Me.Gruppo, "Gruppo")
        Me.ModelloDocumento = New System.Windows.Forms.TextBox()
        Campo("ModelloDocumento", Me.ModelloDocumento, "Modello")
        Me.ReportStampa = New System.Windows.Forms.TextBox()
        Campo("ReportStampa", Me.ReportStampa, "Report di stampa")
        Me.FormatoStampa = New System.Windows.Forms.ComboBox()
        Me.FormatoStampa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatoStampa.Items.AddRange(New Object() {"", "A4 - Completo", "A5 - Semplificato doppio", "A5 - Semplificato"})
        Campo("FormatoStampa", Me.FormatoStampa, "Formato di stampa")
        Me.RegistroIva = New System.Windows.Forms.ComboBox()
        Me.RegistroIva.Items.AddRange(New Object() {"", "Vendite", "Acquisti", "Corrispettivi"})
        Campo("RegistroIva", Me.RegistroIva, "Registro Iva")
        Me.TipoDocumentoFatturaElettronica = New System.Windows.Forms.TextBox()
        Campo("TipoDocumentoFatturaElettronica", Me.TipoDocumentoFatturaElettronica, "Tipo documento FE")
        Me.SezionaleProgressivoFE = New System.Windows.Forms.TextBox()
        Campo("SezionaleProgressivoFE", Me.SezionaleProgressivoFE, "Sezionale progressivo FE")
        Me.Ordinamento = New System.Windows.Forms.TextBox()
        Campo("Ordinamento", Me.Ordinamento, "Ordinamento")
        Me.OrdinamentoIngresso = New System.Windows.Forms.TextBox()
        Campo("OrdinamentoIngresso", Me.OrdinamentoIngresso, "Ordinamento ingresso")
        Me.Attivo = New System.Windows.Forms.CheckBox()
        Campo("Attivo", Me.Attivo, "Attivo")
        Me.Predefinito = New System.Windows.Forms.CheckBox()
        Campo("Predefinito", Me.Predefinito, "Predefinito")
    End Sub

    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Documento As System.Windows.Forms.TextBox
    Friend WithEvents Serie As System.Windows.Forms.TextBox
    Friend WithEvents Gruppo As System.Windows.Forms.TextBox
    Friend WithEvents ModelloDocumento As System.Windows.Forms.TextBox
    Friend WithEvents ReportStampa As System.Windows.Forms.TextBox
    Friend WithEvents FormatoStampa As System.Windows.Forms.ComboBox
    Friend WithEvents RegistroIva As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumentoFatturaElettronica As System.Windows.Forms.TextBox
    Friend WithEvents SezionaleProgressivoFE As System.Windows.Forms.TextBox
    Friend WithEvents Ordinamento As System.Windows.Forms.TextBox
    Friend WithEvents OrdinamentoIngresso As System.Windows.Forms.TextBox
    Friend WithEvents Attivo As System.Windows.Forms.CheckBox
    Friend WithEvents Predefinito As System.Windows.Forms.CheckBox
End Class
