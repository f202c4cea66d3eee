' Partial Windows Forms class that declares a window's menu commands, picture boxes, labels, group
' boxes and progress bar as WithEvents fields, together with seven private Boolean flags. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before passing control to the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each flag starts as False, the default for a Boolean field; New and Dispose neither read nor
    ''' change them.
    ''' </summary>
    Private Modificato As Boolean
    Private RegistrazioneCompletata As Boolean
    Private FareSelectionChangeDescrizione As Boolean
    Private NoMSGConfermaOperazione As Boolean
    Private NoGrigliaClick As Boolean
    Private NoGrigliaAssicurazioneClick As Boolean
    Private NoGrigliaBolloClick As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because until it assigns the control fields they hold
    ''' Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            ' When disposing is False, managed components must not be touched, and components may
            ' be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new object to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Allegati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Salva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cancella As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Nuovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineAllegati0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAllegati1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineStampa0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineStampa1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCancella0 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCancella1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAllegati As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
