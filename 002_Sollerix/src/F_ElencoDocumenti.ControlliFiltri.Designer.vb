Partial Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelNumeroDocumenti As System.Windows.Forms.Label
    Friend WithEvents CodiceDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Al As System.Windows.Forms.TextBox
    Friend WithEvents Dal As System.Windows.Forms.TextBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents ResetRagioneSociale As System.Windows.Forms.Button
    Friend WithEvents ResetDate As System.Windows.Forms.Button
    Friend WithEvents ResetDocumenti As System.Windows.Forms.Button
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Doc As System.Windows.Forms.ComboBox
    Friend WithEvents NumeroRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents Riferimento As System.Windows.Forms.TextBox
    Friend WithEvents DalRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents ResetRiferimento As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxAgente As System.Windows.Forms.GroupBox
    Friend WithEvents PercentualeProvvigioneAgente As System.Windows.Forms.Label
    Friend WithEvents CodiceAgente As System.Windows.Forms.ComboBox
    Friend WithEvents Agente As System.Windows.Forms.ComboBox
    Friend WithEvents RagioneSocialeDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents StatoDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents ProvinciaDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents ComuneDestinazione As System.Windows.Forms.TextBox
End Class
