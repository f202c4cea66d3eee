' Designer half of a Windows Forms form for a warehouse item screen. The constructor runs
' InitializeComponent, and Dispose releases the designer's component container before the base
' form. The WithEvents menu fields let methods bind to their Click events with Handles clauses.
' The Boolean flags are form-level state that the form's methods read and set between events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is the designer's setup routine, so none of the control fields below
    ''' should be used before it returns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, and managed objects must
            ' not be touched. components stays Nothing if the designer created no non-visual
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base form release its own handle and child
            ' controls the same way.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a new object to a field moves its Handles bindings
    ''' to that object, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents UtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificaListiniIvaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancellaArticoliVisualizzatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificaStatoArticoliVisualizzatiInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonAttivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimentazioneGiacenzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonMovimentareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScortaMinimaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostaQuantitàDiRiordinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InserisciInTuttiIMagazziniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaListinoPrezzi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoArticolo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoloArticoliNonUtilizzatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuttiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InTXTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Etichette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InCSVcompletaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this field is a ToolStripSeparator, not a clickable item.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ControllaCoerenzeScontiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Variabili utilizzate da più punti"

    ''' <summary>
    ''' At class level Dim makes a Private field. Each of these flags starts as False in a new form
    ''' instance until some method sets it.
    ''' </summary>
    Dim LoadEffettuato As Boolean

    Dim NoGrigliaClick As Boolean

    Dim TroppiArticoli As Boolean

    Dim NonFareSelectedIndexChangedMagazzini As Boolean

#End Region

End Class
