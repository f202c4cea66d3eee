Partial Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImmagineIvatoAcquisto As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineNoPredefinito As System.Windows.Forms.PictureBox
    Friend WithEvents ImmaginePredefinito As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita1 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita1 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita1Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita2 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita2 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita2Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita3 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita3 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita3Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita4 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita4 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita4Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ImmagineImponibileVendita5 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIvatoVendita5 As System.Windows.Forms.PictureBox
    Friend WithEvents PredefinitoVendita5 As System.Windows.Forms.RadioButton
    Friend WithEvents PredefinitoVendita5Ivato As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Fornitore As System.Windows.Forms.ComboBox
    Friend WithEvents IndiceFornitore As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceFornitore As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxFornitori As System.Windows.Forms.GroupBox
    Friend WithEvents CancellaTuttiFornitori As System.Windows.Forms.Button
    Friend WithEvents InserisciFornitore As System.Windows.Forms.Button
End Class
