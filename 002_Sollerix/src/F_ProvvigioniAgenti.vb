' Declares the designer half of a Windows form. The constructor builds the controls through
' InitializeComponent, and each control is held in a WithEvents field so that handlers elsewhere
' in the partial class can attach to its events. Dispose releases the component container before
' disposing the base form.
Imports System.Data.Odbc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_ProvvigioniAgenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any code uses the control fields below, because until
    ''' then they are Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and the
            ' Nothing check covers a form whose container was never created.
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
    ''' WithEvents lets Handles clauses bind to these fields, and reassigning a field moves its
    ''' handlers to the new control.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCodiceFiscale As System.Windows.Forms.Label
    Friend WithEvents LabelPartitaIva As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CodiceFiscale As System.Windows.Forms.TextBox
    Friend WithEvents RagioneSociale As System.Windows.Forms.ComboBox
    Friend WithEvents PartitaIva As System.Windows.Forms.TextBox
    Friend WithEvents IndiceAnagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceAnagrafica As System.Windows.Forms.TextBox
    Friend WithEvents ResetRagioneSociale As System.Windows.Forms.Button
    Friend WithEvents LabelProvincia As System.Windows.Forms.Label
    Friend WithEvents LabelComune As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaElencoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DettagliataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim makes this flag private to the form, and it is False until code sets it.
    ''' </summary>
    Dim NonAggiornareDettaglio As Boolean
    ''' <summary>
    ''' Public, so a caller can set it from outside the form; it holds Nothing until assigned.
    ''' </summary>
    Public TipoStampa As String

End Class
