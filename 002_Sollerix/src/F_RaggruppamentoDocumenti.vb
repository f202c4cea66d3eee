' Declares the designer-side half of a Windows Forms form. The constructor builds the form by
' calling InitializeComponent, and Dispose releases the designer's component container before the
' base form cleans up. The Friend WithEvents fields expose the controls, so Handles clauses
' elsewhere in the partial class can attach event handlers to them. Two private fields hold
' form-level state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control fields below have no initializers and stay Nothing until assigned, so the
    ''' constructor relies on InitializeComponent before anything touches them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when no designer component needed the container. Managed
            ' objects are released only on an explicit dispose (disposing True), not from
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still disposes even if releasing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CodiceUfficio As TextBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents LabelCausale As Label
    Friend WithEvents Causale As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LabelTelefonoDestinazione As Label
    Friend WithEvents LabelStatoDestinazione As Label
    Friend WithEvents LabelDestinazione As Label
    Friend WithEvents LabelProvinciaDestinazione As Label
    Friend WithEvents RagioneSocialeDestinazione As TextBox
    Friend WithEvents LabelComuneDestinazione As Label
    Friend WithEvents LabelCapDestinazione As Label
    Friend WithEvents ResetDestinazione As Button
    Friend WithEvents ProvinciaDestinazione As TextBox
    Friend WithEvents LabelIndirizzoDestinazione As Label
    Friend WithEvents IndirizzoDestinazione As TextBox
    Friend WithEvents ComuneDestinazione As TextBox
    Friend WithEvents CapDestinazione As TextBox
    Friend WithEvents StatoDestinazione As TextBox
    Friend WithEvents TelefonoDestinazione As TextBox
    Friend WithEvents CaricaSoloPagamentiConfigurati As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Tipologia As ComboBox
    Friend WithEvents Button1 As Button
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents RiportaDescrizioneIntervento As CheckBox
    Friend WithEvents ProponiMesePrecedente As CheckBox
    Friend WithEvents LabelInserisciTutti As LinkLabel

    ''' <summary>
    ''' Dim at class level makes this Private, and it starts as Nothing.
    ''' </summary>
    Dim IndiceTMP As String

    ''' <summary>
    ''' Starts as False when the form is constructed.
    ''' </summary>
    Private NonEffettuareSelectedIndexChangedTipologia As Boolean

End Class
