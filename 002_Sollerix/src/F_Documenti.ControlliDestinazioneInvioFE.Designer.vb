Partial Class F_Documenti
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelNoteDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelTelefonoDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelStatoDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelProvinciaDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelComuneDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelCapDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSocialeDestinazione As System.Windows.Forms.Label
    Friend WithEvents LabelIndirizzoDestinazione As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCommessa As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCodiceCommessa As System.Windows.Forms.Label
    Friend WithEvents LabelAnnotazioniCommessa As System.Windows.Forms.Label
    Friend WithEvents InviaFatturaElettronica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineInviaFatturaElettronica1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineInviaFatturaElettronica0 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxStatoInvioFE As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStatoFE As System.Windows.Forms.Label
    Friend WithEvents LabelProgressivoFE As System.Windows.Forms.Label
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelProgressivoInvioFEInviato As System.Windows.Forms.Label
    Friend WithEvents GroupBox42 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ApriRiferimenti As System.Windows.Forms.CheckBox
    Friend WithEvents ComboRiferimentoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxDatiAggiuntiviParametriPagamento As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox43 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GiorniPosticipaDicembre As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox44 As System.Windows.Forms.GroupBox
    Friend WithEvents RateDiDicembre As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox45 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GiorniPosticipaAgosto As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox46 As System.Windows.Forms.GroupBox
    Friend WithEvents RateDiAgosto As System.Windows.Forms.ComboBox
    Friend WithEvents CercaAnagrafica As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UtentePrivato As System.Windows.Forms.RadioButton
    Friend WithEvents PubblicaAmministrazione As System.Windows.Forms.RadioButton
    Friend WithEvents AziendaPrivata As System.Windows.Forms.RadioButton
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Nome As System.Windows.Forms.TextBox
    Friend WithEvents Cognome As System.Windows.Forms.TextBox
    Friend WithEvents LabelNome As System.Windows.Forms.Label
    Friend WithEvents LabelCognome As System.Windows.Forms.Label
    Friend WithEvents CaricaAnagraficaGiaPresente As System.Windows.Forms.PictureBox
    Friend WithEvents ImportaRigheDaExcelXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
