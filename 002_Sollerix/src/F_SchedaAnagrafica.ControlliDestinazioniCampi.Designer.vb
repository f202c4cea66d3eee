Partial Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumeroRea As System.Windows.Forms.TextBox
    Friend WithEvents Pagamento As System.Windows.Forms.ComboBox
    Friend WithEvents CodicePagamento As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Listino As System.Windows.Forms.ComboBox
    Friend WithEvents Sconto2 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1 As System.Windows.Forms.TextBox
    Friend WithEvents ColorePIvaErrata As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents CodiceIva As System.Windows.Forms.ComboBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents StatoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents IndirizzoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents NoteDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents CapDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TelefonoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents ComuneDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents ProvinciaDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LabelCampo9 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo8 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo7 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo6 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo5 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents Campo9 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo8 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo7 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox
End Class
