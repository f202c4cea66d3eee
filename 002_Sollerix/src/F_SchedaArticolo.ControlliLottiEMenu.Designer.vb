Partial Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    Friend WithEvents QtaDaSpostare As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents DataSpostamento As System.Windows.Forms.TextBox
    Friend WithEvents LabelSpostaArticolo As System.Windows.Forms.Label
    Friend WithEvents CodiceMagazzinoArrivo As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceMagazzinoPartenza As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxLotti As System.Windows.Forms.GroupBox
    Friend WithEvents GrigliaLotti As System.Windows.Forms.DataGridView
    Friend WithEvents NumeroLotto As System.Windows.Forms.TextBox
    Friend WithEvents LottoAttivo As System.Windows.Forms.CheckBox
    Friend WithEvents ScadenzaLotto As System.Windows.Forms.TextBox
    Friend WithEvents InserisciLotto As System.Windows.Forms.Button

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents IndiceSelezione As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents UltimoPrezzoVendita As System.Windows.Forms.TextBox
    Friend WithEvents UltimoPrezzoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents UltimoPrezzoImponibile As System.Windows.Forms.RadioButton
    Friend WithEvents UltimoPrezzoIvaInclusa As System.Windows.Forms.RadioButton
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents EscludiDaStampaListino As System.Windows.Forms.CheckBox
    Friend WithEvents ModificaQuantitaManualmente As System.Windows.Forms.Button
    Friend WithEvents GeneraBarCode As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Campo5 As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Allegati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaArticolo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancellaArticolo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoArticolo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineAllegati0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAllegati1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCancella0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCancella1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAllegati As System.Windows.Forms.PictureBox
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents Ricerca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineRicerca0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineRicerca1 As System.Windows.Forms.PictureBox
    Friend WithEvents DuplicaArticolo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineDuplica0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineDuplica1 As System.Windows.Forms.PictureBox
    Friend WithEvents Movimenti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineMovimenti0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineMovimenti1 As System.Windows.Forms.PictureBox
    Friend WithEvents PubblicaInAnnuncio As System.Windows.Forms.ToolStripMenuItem
End Class
