' Declares a designer-generated Windows Forms window for an article record: five picture-box and
' path text-box pairs for images, with a delete button and a WebBrowser per extra image slot, plus
' contact checkboxes, price and type fields, and a menu with new, save, delete and close items.
' The constructor builds the controls, three private Boolean flags hold per-form state, and
' Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_E_SchedaArticolo
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets methods marked with Handles attach to them, and assigning
    ''' a new control to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TramiteEmail As System.Windows.Forms.CheckBox
    Friend WithEvents TramiteTelefono As System.Windows.Forms.CheckBox
    Friend WithEvents PercorsoImmagine As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ColoreInfo As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The image slots are told apart by a numeric suffix from 2 to 5, and the first slot's
    ''' controls carry no suffix.
    ''' </summary>
    Friend WithEvents WebBrowserCancellazioneImmagineArticolo As System.Windows.Forms.WebBrowser
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TipoVendita As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TipoAttivita As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ContinuaConLaCreazioneAnnuncio As System.Windows.Forms.Button
    Friend WithEvents Riga3 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Facebook As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Prezzo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents AnteprimaOfferta As System.Windows.Forms.PictureBox
    Friend WithEvents ClickRicevuti As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ImmagineArticolo4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineArticolo3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineArticolo2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each PercorsoImmagine text box shares its suffix with the ImmagineArticolo picture box and
    ''' CancellaImmagineArticolo button of the same slot.
    ''' </summary>
    Friend WithEvents PercorsoImmagine5 As System.Windows.Forms.TextBox
    Friend WithEvents PercorsoImmagine4 As System.Windows.Forms.TextBox
    Friend WithEvents ImmagineArticolo5 As System.Windows.Forms.PictureBox
    Friend WithEvents PercorsoImmagine3 As System.Windows.Forms.TextBox
    Friend WithEvents PercorsoImmagine2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CancellaImmagineArticolo2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents CancellaImmagineArticolo5 As System.Windows.Forms.Button
    Friend WithEvents CancellaImmagineArticolo3 As System.Windows.Forms.Button
    Friend WithEvents CancellaImmagineArticolo4 As System.Windows.Forms.Button
    Friend WithEvents WebBrowserCancellazioneImmagineArticolo5 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserCancellazioneImmagineArticolo4 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserCancellazioneImmagineArticolo3 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserCancellazioneImmagineArticolo2 As System.Windows.Forms.WebBrowser
    Friend WithEvents ImmagineNoImagePiccolo As System.Windows.Forms.PictureBox
    Friend WithEvents Riga4 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Salva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cancella As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Nuovo As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These flags start as False on every new form instance, because VB initialises Boolean fields
    ''' to False until code assigns them.
    ''' </summary>
    Private Modificato As Boolean
    Private RegistrazioneCompletata As Boolean
    Private NoMSGConfermaOperazione As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, since the WithEvents control fields stay Nothing until
    ''' it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' The container is released only on explicit disposal, and it is skipped when
            ' components is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base form release its own window handle and child
            ' controls in the same way.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
