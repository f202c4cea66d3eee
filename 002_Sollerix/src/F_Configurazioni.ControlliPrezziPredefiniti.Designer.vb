Partial Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    Friend WithEvents NomeCodiceIdentificativoArticoloSeriale As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PermessiPrimaNota As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiElencoClientiFornitori As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ClientDiPostaPredefinito As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileAcquisto As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoAcquisto As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoAcquisto As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoAcquistoIvato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita1 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita1 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita1Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita2 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita2 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita2Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita3 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita3 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita3Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita4 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita4 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita4Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita5 As System.Windows.Forms.PictureBox
End Class
