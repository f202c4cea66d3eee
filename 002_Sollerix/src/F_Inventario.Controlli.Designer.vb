Partial Class F_Inventario
    Inherits System.Windows.Forms.Form


    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Annotazioni As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents NumeroInventario As System.Windows.Forms.TextBox
    Friend WithEvents DataInventario As System.Windows.Forms.TextBox
    Friend WithEvents DataRiferimentoInventario As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents IndiceSelezione As System.Windows.Forms.TextBox
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelNumeroArticoli As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents InserimentoVeloceQta As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Valore As System.Windows.Forms.TextBox
    Friend WithEvents CalcolaValoreInventario As System.Windows.Forms.Button
    Friend WithEvents InserimentoVelocePrezzo As System.Windows.Forms.Button
    Friend WithEvents ImpostaQtaAZero As System.Windows.Forms.Button
    Friend WithEvents PulisciCampiSpese As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxTipoCalcolo As System.Windows.Forms.GroupBox
    Friend WithEvents PrezzoMedio As System.Windows.Forms.RadioButton
    Friend WithEvents PrezzoDaListino As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxMagazzino As System.Windows.Forms.GroupBox
    Friend WithEvents CodiceMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Magazzino As System.Windows.Forms.ComboBox
    Friend WithEvents LabelMagazzino As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancellaInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents ImmagineStampa0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineStampa1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCancella0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCancella1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents RiallineaMagazzino As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiallineaPrezzi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineRiallineaMagazzino0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRiallineaMagazzino1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRiallineaPrezzi0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRiallineaPrezzi1 As System.Windows.Forms.PictureBox
    Friend WithEvents Indietro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Avanti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelAnnotazioni As System.Windows.Forms.Label
End Class
