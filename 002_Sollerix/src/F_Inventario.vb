' Declares the controls and state fields of a Windows Forms window and releases its components
' when the form is disposed. The WithEvents control fields let handlers declared with Handles
' elsewhere in the class attach to their events. The constructor calls InitializeComponent, so the
' controls exist before any other method of the form touches them.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.SqlCommand
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class still releases its resources even if disposing
        ' the component container throws.
        Try
            ' Components are disposed only on an explicit Dispose call, where disposing is True,
            ' and only when the container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases the window handle and its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-based
    ''' event handlers to the new instance.
    ''' </summary>
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCodiceAggiuntivo As System.Windows.Forms.Label
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents CodiceAggiuntivo As System.Windows.Forms.TextBox
    Friend WithEvents CercaIniziali As System.Windows.Forms.RadioButton
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents CercaEsatta As System.Windows.Forms.RadioButton
    Friend WithEvents CercaInQualunqueParte As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TipoInventario As System.Windows.Forms.TextBox
    Friend WithEvents CodiceInventario As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents InformazioneEsportazione As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents DelimitatorePuntoeVirgola As System.Windows.Forms.RadioButton
    Friend WithEvents DelimitatoreTab As System.Windows.Forms.RadioButton
    Friend WithEvents Esporta As System.Windows.Forms.Button
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoCompletoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoloArticoliConQtà0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValoreArticoliMaggioriDiZero As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox

    'PROPRIETà UTILIZZATE PER GESTIRE LA GRIGLIA
    Private Modificato As Boolean
    ''' <summary>
    ''' Private grid-state flag shared by the class's methods; it starts as False.
    ''' </summary>
    Private RegistrazioneCompletata As Boolean
    ''' <summary>
    ''' Declared with Dim at class level, so it is Private; the column is created by the field
    ''' initializer, before the constructor body runs.
    ''' </summary>
    Dim ColumnDescrizione As New System.Windows.Forms.DataGridViewTextBoxColumn
    Private PrimaRigaVisualizzata As Integer
    Private RigaSelezionata As Integer
    ''' <summary>
    ''' Public, so code outside the form can set this filter flag; it defaults to False.
    ''' </summary>
    Public StampaSoloQtaMaggioriDiZero As Boolean

    ''' <summary>
    ''' InitializeComponent must run first; until it does, the control fields are Nothing and any
    ''' use of them would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
