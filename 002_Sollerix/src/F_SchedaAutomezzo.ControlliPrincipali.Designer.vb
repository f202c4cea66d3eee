Partial Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Indice As System.Windows.Forms.ComboBox
    Friend WithEvents Tipologia As System.Windows.Forms.ComboBox
    Friend WithEvents Descrizione As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumeroTelaio As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxManutenzioni As System.Windows.Forms.GroupBox
    Friend WithEvents DataImmatricolazione As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Note As System.Windows.Forms.TextBox
    Friend WithEvents TipoManutenzione As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents Imponibile As System.Windows.Forms.TextBox
    Friend WithEvents DocumentoDiRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents Autofficina As System.Windows.Forms.TextBox
    Friend WithEvents DescrizioneManutenzione As System.Windows.Forms.TextBox
    Friend WithEvents Data As System.Windows.Forms.TextBox
    Friend WithEvents Km As System.Windows.Forms.TextBox
    Friend WithEvents ResetCampi As System.Windows.Forms.Button
    Friend WithEvents Inserisci As System.Windows.Forms.Button
    Friend WithEvents ImportoBollo As System.Windows.Forms.TextBox
    Friend WithEvents Attivo As System.Windows.Forms.CheckBox
    Friend WithEvents Targa As System.Windows.Forms.TextBox
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents IndiceManutenzione As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GrigliaRiepilogo As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GrigliaAssicurazione As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
End Class
