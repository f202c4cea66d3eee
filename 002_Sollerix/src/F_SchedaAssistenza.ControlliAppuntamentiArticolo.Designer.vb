Partial Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Friend WithEvents Fatturato As System.Windows.Forms.CheckBox
    Friend WithEvents DocumentoDiRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCheckImpostazioni As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDocumentoDiRiferimento As System.Windows.Forms.Label
    Friend WithEvents StampaModuloDiUscita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaSchedaIntervento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaAccettazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaSchedaRiparazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxIncaricato As System.Windows.Forms.GroupBox
    Friend WithEvents ConfiguraIncaricati As System.Windows.Forms.Button
    Friend WithEvents Incaricato As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDurataIntervento As System.Windows.Forms.GroupBox
    Friend WithEvents DurataIntervento As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxGrigliaCalendarioAppuntamenti As System.Windows.Forms.GroupBox
    Friend WithEvents GrigliaTemp As System.Windows.Forms.DataGridView
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LabelZonaDestinazione As System.Windows.Forms.Label
    Friend WithEvents ZonaDestinazione As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxInformazioniArticolo As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAccessoriArticolo As System.Windows.Forms.Label
    Friend WithEvents AccessoriArticolo As System.Windows.Forms.TextBox
    Friend WithEvents LabelSerialeArticolo As System.Windows.Forms.Label
    Friend WithEvents SerialeArticolo As System.Windows.Forms.TextBox
    Friend WithEvents ConfiguraModelloArticolo As System.Windows.Forms.Button
    Friend WithEvents LabelModelloArticolo As System.Windows.Forms.Label
    Friend WithEvents ModelloArticolo As System.Windows.Forms.ComboBox
    Friend WithEvents ConfiguraMarcaArticolo As System.Windows.Forms.Button
    Friend WithEvents LabelMarcaArticolo As System.Windows.Forms.Label
    Friend WithEvents MarcaArticolo As System.Windows.Forms.ComboBox
    Friend WithEvents ConfiguraDescrizioneArticolo As System.Windows.Forms.Button
    Friend WithEvents LabelDescrizioneArticolo As System.Windows.Forms.Label
    Friend WithEvents DescrizioneArticolo As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabelNoteArticolo As System.Windows.Forms.Label
    Friend WithEvents NoteArticolo As System.Windows.Forms.TextBox
    Friend WithEvents TotaleImponibile As System.Windows.Forms.TextBox
End Class
