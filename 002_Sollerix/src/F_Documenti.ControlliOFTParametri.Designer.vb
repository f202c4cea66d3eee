Partial Class F_Documenti
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataDocumentoRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents RiferimentoDocumento As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents StampaTuttiRiferimenti As System.Windows.Forms.RadioButton
    Friend WithEvents StampaUltimoRiferimento As System.Windows.Forms.RadioButton
    Friend WithEvents NonStampareRiferimenti As System.Windows.Forms.RadioButton
    Friend WithEvents LabelAgentiDisabilitato As System.Windows.Forms.Label
    Friend WithEvents PanelOFT As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxOggettoOFT As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCopriOggettoOFT As System.Windows.Forms.Label
    Friend WithEvents OggettoOFT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents PulsanteCancellaRigaOFT As System.Windows.Forms.Button
    Friend WithEvents PulsanteAggiungiRigaOFT As System.Windows.Forms.Button
    Friend WithEvents GrigliaOFT As System.Windows.Forms.DataGridView
    Friend WithEvents ScrollBarRigheOFT As System.Windows.Forms.VScrollBar
    Friend WithEvents GroupBoxTotaliRiga As System.Windows.Forms.GroupBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents LabelPrezzoUnitario As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents QtaOFT As System.Windows.Forms.TextBox
    Friend WithEvents CodiceIvaOFT As System.Windows.Forms.ComboBox
    Friend WithEvents PrezzoUnitarioOFT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents TotaleOFT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxAnnotazioniOFT As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCopriAnnotazioniOFT As System.Windows.Forms.Label
    Friend WithEvents AnnotazioniOFT As System.Windows.Forms.TextBox

    Friend WithEvents ModelloX As System.Windows.Forms.CheckBox
    Friend WithEvents ColoreSelezioneSezione As System.Windows.Forms.Panel
    Friend WithEvents ModelloDocumento As System.Windows.Forms.TextBox
    Friend WithEvents IvaInclusa As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPrezziIvaInclusaOFT As System.Windows.Forms.Label
    Friend WithEvents GroupBoxParametriDocumento As System.Windows.Forms.GroupBox
    Friend WithEvents OrdinaAFornitore As System.Windows.Forms.CheckBox
    Friend WithEvents OrdinaPerCliente As System.Windows.Forms.CheckBox
    Friend WithEvents Impegna As System.Windows.Forms.CheckBox
    Friend WithEvents Carica As System.Windows.Forms.CheckBox
    Friend WithEvents Scarica As System.Windows.Forms.CheckBox
    Friend WithEvents Evaso As System.Windows.Forms.CheckBox
    Friend WithEvents Agenti As System.Windows.Forms.CheckBox
    Friend WithEvents ProponiDataEOraInizioTrasporto As System.Windows.Forms.Button
    Friend WithEvents TempoRegistrazione As System.Windows.Forms.Label
    Friend WithEvents CreaCreditoDebito As System.Windows.Forms.TextBox
    Friend WithEvents DaTerzi As System.Windows.Forms.CheckBox
    Friend WithEvents TipologiaParametriDocumento As System.Windows.Forms.TextBox
    Friend WithEvents CreaAutomaticamenteAnagraficaArticolo As System.Windows.Forms.CheckBox
    Friend WithEvents Seriali As System.Windows.Forms.CheckBox
End Class
