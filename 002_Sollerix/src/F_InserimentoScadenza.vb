' Designer-managed half of a partial Windows Forms class: it builds the form through
' InitializeComponent, declares every control as a Friend WithEvents field so other code in the
' class can attach handlers with Handles clauses, and releases the designer's component container
' on disposal. It also holds five private Boolean flags. Being Private fields of a partial class,
' they are shared by all parts of this class, so handlers written elsewhere in it can read and set
' them. The fields must be populated by InitializeComponent before any handler or caller touches a
' control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_InserimentoScadenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field starts as Nothing, so any work that reads or writes a control must come
    ''' after InitializeComponent returns, never before it in this constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees that the base Form disposal still runs even if disposing
        ' the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched. The Nothing check covers a form whose designer
            ' registered no components in the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and disposes the child controls,
            ' so the controls declared below need no separate cleanup here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses. Assigning a
    ''' different control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Anagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents Data As System.Windows.Forms.TextBox
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Dare As System.Windows.Forms.TextBox
    Friend WithEvents Riferimento As System.Windows.Forms.TextBox
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Inserisci As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Indice As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Avere As System.Windows.Forms.TextBox
    Friend WithEvents Insoluta As System.Windows.Forms.RadioButton
    Friend WithEvents Aperta As System.Windows.Forms.RadioButton
    Friend WithEvents Saldata As System.Windows.Forms.RadioButton
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxPagamenti As System.Windows.Forms.GroupBox
    Friend WithEvents ImportoPagamento As System.Windows.Forms.TextBox
    Friend WithEvents DescrizionePagamento As System.Windows.Forms.TextBox
    Friend WithEvents DataPagamento As System.Windows.Forms.TextBox
    Friend WithEvents InserisciPagamento As System.Windows.Forms.Button
    Friend WithEvents PulsantePerImmagine As System.Windows.Forms.Button
    Friend WithEvents IndicePagamento As System.Windows.Forms.TextBox
    Friend WithEvents AbilitaDare As System.Windows.Forms.RadioButton
    Friend WithEvents AbilitaAvere As System.Windows.Forms.RadioButton
    Friend WithEvents Residuo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Pagato As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Nascosta As System.Windows.Forms.RadioButton
    Friend WithEvents Visibile As System.Windows.Forms.RadioButton
    Friend WithEvents Pagamento As System.Windows.Forms.ComboBox
    Friend WithEvents CodicePagamento As System.Windows.Forms.TextBox
    Friend WithEvents CodiceBanca As System.Windows.Forms.ComboBox
    Friend WithEvents Banca As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxImporti As System.Windows.Forms.GroupBox
    Friend WithEvents DataSaldo As System.Windows.Forms.TextBox
    Friend WithEvents Note As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelIva As System.Windows.Forms.Label
    Friend WithEvents MetodoDiPagamento As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxMetodoDiPagamento As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxResiduoPagato As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDareAvere As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ResetCampiCommessa As System.Windows.Forms.Button
    Friend WithEvents IndiceCommessa As System.Windows.Forms.ComboBox
    Friend WithEvents AnnotazioniCommessa As System.Windows.Forms.TextBox
    Friend WithEvents DescrizioneCommessa As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceCommessa As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxCommessa As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents IndiceDocumento As System.Windows.Forms.TextBox
    Friend WithEvents LabelIndice As System.Windows.Forms.Label
    Friend WithEvents LabelDataScadenza As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelPagamento As System.Windows.Forms.Label
    Friend WithEvents LabelRiferimento As System.Windows.Forms.Label
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents LabelAnagrafica As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents IBANFornitore As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field and Label2 use the unqualified TextBox and Label types, which resolve through the
    ''' project-level import of System.Windows.Forms. They are the same types as the fully qualified
    ''' declarations above.
    ''' </summary>
    Friend WithEvents BancaFornitore As TextBox
    Friend WithEvents Label2 As Label

    ''' <summary>
    ''' All five flags start as False on each new form instance, and nothing in this part of the
    ''' class sets them. They are per-instance state, so two open copies of the form never share
    ''' values.
    ''' </summary>
    Private NonAggiornareAnagrafica As Boolean
    Private Modificato As Boolean
    Private RegistrazioneCompletata As Boolean
    Private NonCaricareCodicePagamento As Boolean
    Private NonAggiornareCommessa As Boolean
End Class
