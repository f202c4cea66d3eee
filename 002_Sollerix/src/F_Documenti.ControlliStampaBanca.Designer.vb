Partial Class F_Documenti
    Inherits System.Windows.Forms.Form

#Region "Dims"
    Friend WithEvents ImmagineAllegati0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRicerca1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRicerca0 As System.Windows.Forms.PictureBox
    Friend WithEvents StampaDirettaDocumento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaDocumento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzaAnteprima As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineStampa0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineStampa1 As System.Windows.Forms.PictureBox
    Friend WithEvents Esporta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaPdf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineEsporta0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineEsporta1 As System.Windows.Forms.PictureBox
    Friend WithEvents InviaEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents UtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaEtichetteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcolaGuadagnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBloccaDocumento As System.Windows.Forms.GroupBox
    Friend WithEvents DocumentoBloccato As System.Windows.Forms.CheckBox
    Friend WithEvents ImmagineLucchettoAperto As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineLucchettoChiuso As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StampaFoglioAdesivoPerPaccoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpzioniStampaDocumentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControlVarie As System.Windows.Forms.TabControl
    Friend WithEvents TabPageVarie As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBanca As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBancaCliente As System.Windows.Forms.TabPage
    Friend WithEvents CancellaDatiBanca As System.Windows.Forms.Button
    Friend WithEvents LabelCodiceBanca As System.Windows.Forms.Label
    Friend WithEvents LabelBicBanca As System.Windows.Forms.Label
    Friend WithEvents LabelIbanBanca As System.Windows.Forms.Label
    Friend WithEvents LabelAgenziaBanca As System.Windows.Forms.Label
    Friend WithEvents LabelBancaBanca As System.Windows.Forms.Label
    Friend WithEvents CancellaDatiBancaCliente As System.Windows.Forms.Button
    Friend WithEvents LabelNoteBancaCliente As System.Windows.Forms.Label
    Friend WithEvents LabelBicBancaCliente As System.Windows.Forms.Label
    Friend WithEvents LabelIbanBancaCliente As System.Windows.Forms.Label
    Friend WithEvents LabelAgenziaBancaCliente As System.Windows.Forms.Label
    Friend WithEvents LabelDescrizioneBancaCliente As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents ScadenzeAutomatiche As System.Windows.Forms.RadioButton
    Friend WithEvents CreaScadenzeAutomaticamente As System.Windows.Forms.Button
    Friend WithEvents ScadenzeManuali As System.Windows.Forms.RadioButton
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
#End Region
End Class
