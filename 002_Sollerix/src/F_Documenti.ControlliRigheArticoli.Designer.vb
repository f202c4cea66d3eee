Partial Class F_Documenti
    Inherits System.Windows.Forms.Form

    Friend WithEvents DescrizioneBollo As System.Windows.Forms.ComboBox
    Friend WithEvents ImportoSottraiAggiungi As System.Windows.Forms.TextBox
    Friend WithEvents DescrizioneSottraiAggiungi As System.Windows.Forms.ComboBox
    Friend WithEvents IvaSpese As System.Windows.Forms.ComboBox
    Friend WithEvents ApriPagamento As System.Windows.Forms.Button
    Friend WithEvents LabelStatoPagamento As System.Windows.Forms.Label
    Friend WithEvents Righe As Sollerix.DataGridViewEnterChangeCellAndNotRow
    Friend WithEvents ReimpostaLarghezzaColonne As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents SelezionaRitenute As System.Windows.Forms.Button
    Friend WithEvents DeselezionaRitenute As System.Windows.Forms.Button
    Friend WithEvents GroupBoxArticoli As System.Windows.Forms.GroupBox
    Friend WithEvents InfoRighe As System.Windows.Forms.Label
    Friend WithEvents GroupBoxListinoInUso As System.Windows.Forms.GroupBox
    Friend WithEvents ListinoVendita5 As System.Windows.Forms.Button
    Friend WithEvents ListinoVendita4 As System.Windows.Forms.Button
    Friend WithEvents ListinoVendita3 As System.Windows.Forms.Button
    Friend WithEvents ListinoVendita2 As System.Windows.Forms.Button
    Friend WithEvents ListinoVendita1 As System.Windows.Forms.Button
    Friend WithEvents ListinoAcquisto As System.Windows.Forms.Button
    Friend WithEvents GrigliaArticoli As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents DescrizioneRic As System.Windows.Forms.TextBox
    Friend WithEvents CodiceRic As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents ApriMagazzino As System.Windows.Forms.Button
    Friend WithEvents TimerColonnaDescrizione As System.Windows.Forms.Timer
    Friend WithEvents AggiungiArticolo As System.Windows.Forms.Button
    Friend WithEvents InserisciArticolo As System.Windows.Forms.Button
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents QtaInserimentoArticoloInGriglia As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents DeselezionaEvaso As System.Windows.Forms.Button
    Friend WithEvents SelezionaEvaso As System.Windows.Forms.Button
End Class
