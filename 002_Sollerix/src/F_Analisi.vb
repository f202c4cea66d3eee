' Designer side of a Windows form that declares six combo boxes and a private flag. The
' constructor builds the controls through InitializeComponent. Dispose releases the designer
' container before the base form's own cleanup.
Imports Sollerix.ReportClass
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterHelper
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Sollerix.LibM

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Analisi
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo di eliminazione per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when components is Nothing, and also during finalization, when disposing is
            ' False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers with Handles clauses attach to these combo boxes.
    ''' </summary>
    Friend WithEvents Campo6Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo5Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo4Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo3Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2Anagrafiche As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1Anagrafiche As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Starts as False until some code sets it.
    ''' </summary>
    Private NonAggiornareGrigliaEGrafico As Boolean

End Class
