Partial Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Tutti As System.Windows.Forms.RadioButton
    Friend WithEvents SoloNonAttivi As System.Windows.Forms.RadioButton
    Friend WithEvents SoloAttivi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Campo9 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo8 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo7 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents Web As System.Windows.Forms.TextBox
    Friend WithEvents Email As System.Windows.Forms.TextBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.TextBox
    Friend WithEvents Cap As System.Windows.Forms.TextBox
    Friend WithEvents Comune As System.Windows.Forms.TextBox
    Friend WithEvents Stato As System.Windows.Forms.ComboBox
    Friend WithEvents Cognome As System.Windows.Forms.TextBox
    Friend WithEvents Nome As System.Windows.Forms.TextBox
End Class
