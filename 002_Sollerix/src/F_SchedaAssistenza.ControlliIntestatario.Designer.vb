Partial Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelCodiceAnagrafica As System.Windows.Forms.Label
    Friend WithEvents CapTrovato As System.Windows.Forms.TextBox
    Friend WithEvents LabelNazione As System.Windows.Forms.Label
    Friend WithEvents LabelProvincia As System.Windows.Forms.Label
    Friend WithEvents LabelComune As System.Windows.Forms.Label
    Friend WithEvents LabelCap As System.Windows.Forms.Label
    Friend WithEvents AnnullaIncolla As System.Windows.Forms.PictureBox
    Friend WithEvents CopiaInDestinazione As System.Windows.Forms.Button
    Friend WithEvents LabelCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents ResetCampiAnagrafica As System.Windows.Forms.Button
    Friend WithEvents LabelPartitaIva As System.Windows.Forms.Label
    Friend WithEvents ApriSchedaAnagrafica As System.Windows.Forms.Button
    Friend WithEvents IncollaAnagrafica As System.Windows.Forms.Button
    Friend WithEvents LabelPEC As System.Windows.Forms.Label
    Friend WithEvents LabelCodiceUfficio As System.Windows.Forms.Label
    Friend WithEvents LabelCampoAltro As System.Windows.Forms.Label
    Friend WithEvents Comune As System.Windows.Forms.TextBox
    Friend WithEvents Provincia As System.Windows.Forms.TextBox
    Friend WithEvents Stato As System.Windows.Forms.TextBox
    Friend WithEvents ComuneTrovato As System.Windows.Forms.TextBox
    Friend WithEvents ProvinciaTrovata As System.Windows.Forms.TextBox
    Friend WithEvents Altro As System.Windows.Forms.TextBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents Cap As System.Windows.Forms.TextBox
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents CodiceUfficio As System.Windows.Forms.TextBox
    Friend WithEvents PEC As System.Windows.Forms.TextBox
    Friend WithEvents CodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxAggiornaAnagrafica As System.Windows.Forms.GroupBox
    Friend WithEvents AggiornaAnagraficaSi As System.Windows.Forms.RadioButton
    Friend WithEvents AggiornaAnagraficaNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelIndirizzo As System.Windows.Forms.Label
    Friend WithEvents Indirizzo As System.Windows.Forms.TextBox
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
End Class
