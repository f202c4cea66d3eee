Partial Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxArchivioInCloud As System.Windows.Forms.GroupBox
    Friend WithEvents StatoDataBaseInCloud As System.Windows.Forms.Label
    Friend WithEvents LabelPasswordCloud As System.Windows.Forms.Label
    Friend WithEvents LabelCloudCode As System.Windows.Forms.Label
    Friend WithEvents PasswordAccessoCloud As System.Windows.Forms.TextBox
    Friend WithEvents CloudCode As System.Windows.Forms.ComboBox
    Friend WithEvents Connetti As System.Windows.Forms.Button
    Friend WithEvents SbloccaPasswordCloud As System.Windows.Forms.Label
    Friend WithEvents OttieniCloudCode As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimerChiudiFormTestConnessioneSQL As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ConnettiSQLLocale As System.Windows.Forms.Button
    Friend WithEvents StatoDataBaseSQLLocale As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDatiConnessioneSQLServerLocale As System.Windows.Forms.GroupBox
    Friend WithEvents IndirizzoSQLLocale As System.Windows.Forms.TextBox
    Friend WithEvents UtenteSQLLocale As System.Windows.Forms.TextBox
    Friend WithEvents PortaSQLLocale As System.Windows.Forms.TextBox
    Friend WithEvents PasswordSQLLocale As System.Windows.Forms.TextBox
    Friend WithEvents NomeDatabaseSQLLocale As System.Windows.Forms.TextBox
    Friend WithEvents LabelPasswordSQLLocale As System.Windows.Forms.Label
    Friend WithEvents LabelUtenteSQLLocale As System.Windows.Forms.Label
    Friend WithEvents LabelIndirizzoSQLLocale As System.Windows.Forms.Label
    Friend WithEvents LabelPortaSQLLocale As System.Windows.Forms.Label
    Friend WithEvents LabelNomeDatabaseSQLLocale As System.Windows.Forms.Label
    Friend WithEvents LabelSbloccaCampiSQLServerLocale As System.Windows.Forms.Label
    Friend WithEvents TimerTestConnessioneSQLLocale As System.Windows.Forms.Timer
    Friend WithEvents ApriCartellaDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OttimizzazioneDatabaseCloudSQL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OttimizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents RinnovaOraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InserisciManualmentePercorsoDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InserisciManualmentePercorsoBackup As System.Windows.Forms.ToolStripMenuItem
End Class
