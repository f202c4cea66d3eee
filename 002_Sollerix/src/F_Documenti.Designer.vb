Partial Class F_Documenti
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelNumeroDocumento As System.Windows.Forms.Label
    Friend WithEvents DataDocumento As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxRiferimento As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRiferimento As System.Windows.Forms.Label
    Friend WithEvents NumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Riferimento As System.Windows.Forms.TextBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents CodiceDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumento As System.Windows.Forms.TextBox
    Friend WithEvents SerieDocumento As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents ComuniTrovati As System.Windows.Forms.ListBox
    Friend WithEvents ProvinciaTrovata As System.Windows.Forms.TextBox
    Friend WithEvents CapTrovato As System.Windows.Forms.TextBox
    Friend WithEvents ComuneTrovato As System.Windows.Forms.TextBox
    Friend WithEvents InfoAnagrafica As System.Windows.Forms.Label
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents Provincia As System.Windows.Forms.TextBox
    Friend WithEvents Comune As System.Windows.Forms.TextBox
    Friend WithEvents Cap As System.Windows.Forms.TextBox
    Friend WithEvents Indirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Pagamento As System.Windows.Forms.ComboBox
    Friend WithEvents CodicePagamento As System.Windows.Forms.TextBox
    Friend WithEvents CodiceBanca As System.Windows.Forms.ComboBox
    Friend WithEvents Bic As System.Windows.Forms.TextBox
    Friend WithEvents Iban As System.Windows.Forms.TextBox
    Friend WithEvents Agenzia As System.Windows.Forms.TextBox
    Friend WithEvents Banca As System.Windows.Forms.TextBox
    Friend WithEvents TabBancaPagamento As System.Windows.Forms.TabControl
    Friend WithEvents TabPagePagamento As System.Windows.Forms.TabPage
End Class
