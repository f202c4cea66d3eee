Partial Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatoIntervento As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ConfiguraStatiInterventi As System.Windows.Forms.Button
    Friend WithEvents GroupBoxInterventoRiparazioneRichiesta As System.Windows.Forms.GroupBox
    Friend WithEvents LabelInterventoRiparazioneRichiesta As System.Windows.Forms.Label
    Friend WithEvents InterventoRiparazioneRichiesta As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxInterventoRiparazioneEffettuata As System.Windows.Forms.GroupBox
    Friend WithEvents LabelInterventoRiparazioneEffettuata As System.Windows.Forms.Label
    Friend WithEvents InterventoRiparazioneEffettuata As System.Windows.Forms.TextBox
    Friend WithEvents RigheAssistenza As Sollerix.DataGridViewEnterChangeCellAndNotRow
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents TimerColonnaDescrizione As System.Windows.Forms.Timer
    Friend WithEvents TimerColonnaQta As System.Windows.Forms.Timer
    Friend WithEvents TimerGrigliaArticoli As System.Windows.Forms.Timer
    Friend WithEvents IvaInclusa As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As Windows.Forms.GroupBox
    Friend WithEvents InfoArticoloNonDisponibile As System.Windows.Forms.Label
    Friend WithEvents InfoRighe As System.Windows.Forms.Label
    Friend WithEvents ApriMagazzino As System.Windows.Forms.Button
    Friend WithEvents GroupBoxMagazzino As Windows.Forms.GroupBox
    Friend WithEvents LabelMagazzino As Windows.Forms.Label
    Friend WithEvents Magazzino As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox28 As Windows.Forms.GroupBox
    Friend WithEvents TimerArticoloNonDisponibile As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxArticoli As Windows.Forms.GroupBox
    Friend WithEvents GroupBox32 As Windows.Forms.GroupBox
    Friend WithEvents NascondiPrezzoDiAcquisto As System.Windows.Forms.CheckBox
    Friend WithEvents Label99 As Windows.Forms.Label
    Friend WithEvents CercaInQualunqueParte As Windows.Forms.RadioButton
    Friend WithEvents CercaIniziali As Windows.Forms.RadioButton
    Friend WithEvents GroupBoxColori As Windows.Forms.GroupBox
    Friend WithEvents ColoreSoldi As Windows.Forms.Panel
    Friend WithEvents ColoreSelezioneSezione As Windows.Forms.Panel
    Friend WithEvents ColorePIvaErrata As Windows.Forms.Panel
    Friend WithEvents ColoreRossoRitenuta As Windows.Forms.Panel
    Friend WithEvents ColorePagatoParzialmente As Windows.Forms.Panel
    Friend WithEvents ColoreInfo As Windows.Forms.Panel
    Friend WithEvents ColoreIva As Windows.Forms.Panel
    Friend WithEvents CodiceArticolo As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents DescrizioneRic As System.Windows.Forms.TextBox
    Friend WithEvents CodiceRic As System.Windows.Forms.TextBox
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents GrigliaArticoli As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label

End Class
