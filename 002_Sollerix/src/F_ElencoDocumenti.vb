' Designer-generated partial class for a Windows Forms window that lists documents and filters
' them by article, invoiced status, reason, carrier, destination and other criteria. The
' constructor builds the controls through InitializeComponent. Dispose releases the designer's
' component container before the base form cleans up. The single private Boolean flag lets code on
' this form skip one combo box's selection-change handling.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' container throws.
        Try
            ' The container is released only on explicit disposal. When disposing is False,
            ' managed objects are left alone, and the Nothing check covers a form whose designer
            ' created no container.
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
    ''' WithEvents lets event handlers on this form attach to these controls with Handles clauses.
    ''' Friend makes the controls reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ComboRiferimentoDocumento As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents LabelDescrizioneArticolo As Label
    Friend WithEvents LabelCodiceArticolo As Label
    Friend WithEvents DescrizioneArticolo As TextBox
    Friend WithEvents CodiceArticolo As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ResetCorpoDocumento As Button
    Friend WithEvents Tutti As RadioButton
    Friend WithEvents SoloFatturati As RadioButton
    Friend WithEvents SoloNonFatturati As RadioButton
    Friend WithEvents Label11 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents GroupBoxFatturato As GroupBox
    Friend WithEvents LabelCausale As Label
    Friend WithEvents Causale As ComboBox
    Friend WithEvents LabelAltro As Label
    Friend WithEvents Altro As ComboBox
    Friend WithEvents ElencoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatiAccompagnatoriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelCodiceDestinazione As Label
    Friend WithEvents CodiceDestinazione As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CodiceVettore As ComboBox
    Friend WithEvents Vettore As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CercaAnagrafica As Button

    '-------------------------------------------------------------------------------------
    ' ELENCO DOCUMENTI
    '--------------------------------------------------------------------------------------
#Region "DEFINIZIONI ELENCO DOCUMENTI"
    Private NonFareSelectChangeCodiceDocumento As Boolean   'E' false di default, ma se nei parametri di default c'è il documento da aprire allora non parte il SelectChange della combo
#End Region

End Class
