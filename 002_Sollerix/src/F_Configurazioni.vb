<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The WithEvents fields that follow are Friend, so other code in the same assembly can read
    ''' them and even replace the controls they hold. Because the class is Partial, these
    ''' declarations join the other parts of F_Configurazioni into one class, and a method in any
    ''' part can handle their events with a Handles clause. Assigning a new control to one of these
    ''' fields moves such handlers from the old control to the new one, and assigning Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents Label66 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is always a String, so any use of this code as a number needs a conversion, and that
    ''' conversion can fail on input such as letters. CodiceRigaRivalsaINPS has the same limit.
    ''' </summary>
    Friend WithEvents CodiceRigaContributoCassaPrevidenziale As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents CodiceRigaRivalsaINPS As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 while no item is chosen, so code reading this choice
    ''' must handle that case before indexing into its items. TipoCassaINPSFatturaPA behaves the
    ''' same way.
    ''' </summary>
    Friend WithEvents TipoCassaFatturaPA As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    ''' <summary>
    ''' Only the selected TabPage is shown, yet controls placed on the hidden pages still exist and
    ''' keep their values, so settings on every page can be read or written at any time. TabControl3
    ''' works the same way.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents TipoCassaINPSFatturaPA As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including when code sets it, not only when
    ''' the user clicks. Any handler on this event therefore also runs while stored values are being
    ''' loaded into the form.
    ''' </summary>
    Friend WithEvents AbilitaMacro As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox disables every control inside it, whatever their own
    ''' Enabled value. Each child keeps its own setting and gets it back when the box is enabled
    ''' again. GroupBoxEnasarco and GroupBoxImpegnato work the same way.
    ''' </summary>
    Friend WithEvents GroupBoxMacro As System.Windows.Forms.GroupBox
    Friend WithEvents AbilitaRitenutaMacroINPS As System.Windows.Forms.CheckBox
    Friend WithEvents AbilitaRitenutaCassaMacro As System.Windows.Forms.CheckBox
    Friend WithEvents InserisciINPSMacro As System.Windows.Forms.CheckBox
    Friend WithEvents InserisciCassaMacro As System.Windows.Forms.CheckBox
    Friend WithEvents ApplicaRitenutaATutteLeRigheMacro As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents DisattivaeSollerix As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents TipoAttivita As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents TipoVendita As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents SelezionaImmagineFinePaginaA5 As System.Windows.Forms.Button
    Friend WithEvents PercorsoImmagineFinePaginaA5 As System.Windows.Forms.TextBox
    Friend WithEvents CancellaImmagineFinePaginaA5 As System.Windows.Forms.Button
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous one, and setting Image
    ''' to Nothing only clears what is shown.
    ''' </summary>
    Friend WithEvents ImmagineFinePaginaDocumentiA5 As System.Windows.Forms.PictureBox
    Friend WithEvents CopriImmagine As System.Windows.Forms.PictureBox
    Friend WithEvents CopriImmagineA5 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents PermessiCloudScadenzario As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiCloudArticoli As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiCloudAnagrafiche As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiCloudScadenzarioSoloConsultazione As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiAnalisi As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiDiarioPresenze As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiGestioneAutomezziAziendali As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents AggiornaAutomaticamentePrezziArticoliComposti As System.Windows.Forms.CheckBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents PEC As System.Windows.Forms.TextBox
    Friend WithEvents CodiceUfficio As System.Windows.Forms.TextBox
    Friend WithEvents PermessiStampaEtichette As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiConsultazioneCommesse As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiRitenuteDAcconto As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiSollecitiPagamenti As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GroupBoxComunicazioni As System.Windows.Forms.GroupBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents InviaMailAClienteRiparazioni As System.Windows.Forms.CheckBox
    Friend WithEvents PubblicaStatoRiparazione As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox47 As System.Windows.Forms.GroupBox
    Friend WithEvents AmministratoreCloud As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox49 As System.Windows.Forms.GroupBox
    Friend WithEvents PermessiCloudInterventi As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiCloudInterventiSoloConsultazione As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Clearing or refilling the Items of a ComboBox can move SelectedIndex and raise
    ''' SelectedIndexChanged, so code that rebuilds this list also runs any handler attached to that
    ''' event.
    ''' </summary>
    Friend WithEvents PermessiCloudInterventiIncaricato As System.Windows.Forms.ComboBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents ConfiguraIncaricati As System.Windows.Forms.Button
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents PermessiCloudFatturazioneElettronica As System.Windows.Forms.CheckBox
    Friend WithEvents PermessiInterventi As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' LineShape comes from the Visual Basic Power Packs and is not a Windows Forms Control; it is
    ''' drawn by the ShapeContainer that hosts it on the form.
    ''' </summary>
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PasswordFE As System.Windows.Forms.TextBox
    Friend WithEvents CodiceClienteFE As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents GroupBox50 As System.Windows.Forms.GroupBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    ''' <summary>
    ''' MaxLength on a TextBox, 32767 by default, limits only what the user types; text assigned
    ''' from code is not cut to that length.
    ''' </summary>
    Friend WithEvents ClausoleInterventi As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents EmailAziendaleRicevuteInterventi As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    ''' <summary>
    ''' With the default DropDown style a user can type a value that matches no item, so
    ''' SelectedIndex, not Text, tells whether a listed choice has been made.
    ''' </summary>
    Friend WithEvents PermessiCloudInterventiTipoVisualizzazioneCalendario As System.Windows.Forms.ComboBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxImpegnato As System.Windows.Forms.GroupBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents AbilitaGestioneImpegnato As System.Windows.Forms.CheckBox

#Region "Variabili Gestione Form"

    ''' <summary>
    ''' Boolean fields start as False when the form is constructed, so any check made before the
    ''' first assignment reads False. These fields are Private, so only code of F_Configurazioni can
    ''' change them.
    ''' </summary>
    Private Modificato As Boolean

    ''' <summary>
    ''' A Boolean can never be Nothing, so code cannot tell a flag that was never set from one that
    ''' was set to False.
    ''' </summary>
    Private RegistrazioneCompletata As Boolean
    ''' <summary>
    ''' Each No... flag is a separate field named after its own grid. Setting one has no effect on
    ''' NoGrigliaUtentiMobiliClick, NoGrigliaEnasarcoClick or the others.
    ''' </summary>
    Private NoGrigliaClick As Boolean
    Private NoGrigliaUtentiMobiliClick As Boolean
    Private NonCaricareEsempiFont As Boolean

    Private NoGrigliaEnasarcoClick As Boolean

    ''' <summary>
    ''' These flags are instance fields, so each open F_Configurazioni form keeps its own copy and
    ''' two forms never share a value.
    ''' </summary>
    Private AggiornaComboIncaricati As Boolean

#End Region

End Class
