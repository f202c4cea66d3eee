Partial Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents InserisciArticolo As System.Windows.Forms.Button
    Friend WithEvents AggiungiArticolo As System.Windows.Forms.Button
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents QtaInserimentoArticoloInGriglia As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents ComboPrezziIvaInclusa As System.Windows.Forms.ComboBox
    Friend WithEvents VisualizzaMagazziniInRighe As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Listino As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFatturato As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TotaleDocumento As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxAvanzamentoRiparazione As System.Windows.Forms.GroupBox
    Friend WithEvents AvanzamentoRiparazione As System.Windows.Forms.TrackBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelAvanzamentoRiparazione As System.Windows.Forms.Label
    Friend WithEvents ConfiguraStatiAvanzamento As System.Windows.Forms.Button
    Friend WithEvents ComboStatiAvanzamento As System.Windows.Forms.ComboBox
    Friend WithEvents TrasformaDocumento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxTrasformaIn As System.Windows.Forms.GroupBox
    Friend WithEvents ChiudiGeneraDocumento As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DocTrasforma As System.Windows.Forms.ComboBox
    Friend WithEvents ImpostaComeFatturato As System.Windows.Forms.CheckBox
    Friend WithEvents GruppoNumerazioneTrasforma As System.Windows.Forms.TextBox
    Friend WithEvents Trasforma As System.Windows.Forms.Button
    Friend WithEvents SerieDocumentoTrasforma As System.Windows.Forms.TextBox
    Friend WithEvents NumeroDocumentoTrasforma As System.Windows.Forms.TextBox
    Friend WithEvents DataDocumentoTrasforma As System.Windows.Forms.TextBox
    Friend WithEvents CodiceDocumentoTrasforma As System.Windows.Forms.ComboBox
    Friend WithEvents TipoDocumentoTrasforma As System.Windows.Forms.TextBox
    Friend WithEvents ImmagineGeneraDocumento0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineGeneraDocumento1 As System.Windows.Forms.PictureBox
    Friend WithEvents NonMovimentareMagazzino As System.Windows.Forms.CheckBox
End Class
