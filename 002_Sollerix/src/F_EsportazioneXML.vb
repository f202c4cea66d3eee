<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' CodiceCommessaConvenzione, CancellaTuttoConvenzione and GrigliaConvenzione form a group of
    ''' one text box, one button and one grid. Unlike the Ricezione and Fatture groups below, it
    ''' declares no CIG or CUP text box.
    ''' </summary>
    Friend WithEvents CodiceCommessaConvenzione As System.Windows.Forms.TextBox
    Friend WithEvents CancellaTuttoConvenzione As System.Windows.Forms.Button
    Friend WithEvents GrigliaConvenzione As System.Windows.Forms.DataGridView
    Friend WithEvents CodiceCIGRicezione As System.Windows.Forms.TextBox
    Friend WithEvents CodiceCUPRicezione As System.Windows.Forms.TextBox
    Friend WithEvents CodiceCommessaRicezione As System.Windows.Forms.TextBox
    Friend WithEvents CancellaTuttoRicezione As System.Windows.Forms.Button
    Friend WithEvents GrigliaRicezione As System.Windows.Forms.DataGridView
    Friend WithEvents CodiceCIGFatture As System.Windows.Forms.TextBox
    Friend WithEvents CodiceCUPFatture As System.Windows.Forms.TextBox
    Friend WithEvents CodiceCommessaFatture As System.Windows.Forms.TextBox
    Friend WithEvents CancellaTuttoFatture As System.Windows.Forms.Button
    Friend WithEvents GrigliaFatture As System.Windows.Forms.DataGridView
    Friend WithEvents Messaggi As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The five Numero text boxes line up with the five Data text boxes and the five Inserisci
    ''' buttons further down. Because each is a plain TextBox, nothing in its type limits the entry
    ''' to digits.
    ''' </summary>
    Friend WithEvents NumeroOrdine As System.Windows.Forms.TextBox
    Friend WithEvents NumeroContratto As System.Windows.Forms.TextBox
    Friend WithEvents NumeroConvenzione As System.Windows.Forms.TextBox
    Friend WithEvents NumeroRicezione As System.Windows.Forms.TextBox
    Friend WithEvents NumeroFatture As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. WithEvents makes Handles
    ''' clauses follow the field: assigning another control to it moves those handlers onto the new
    ''' instance.
    ''' </summary>
    Friend WithEvents ApriAssociazioni As System.Windows.Forms.Button
    ''' <summary>
    ''' These five reference dates are plain TextBoxes too: free text that may be empty or
    ''' unparsable.
    ''' </summary>
    Friend WithEvents DataOrdini As System.Windows.Forms.TextBox
    Friend WithEvents DataContratto As System.Windows.Forms.TextBox
    Friend WithEvents DataConvenzione As System.Windows.Forms.TextBox
    Friend WithEvents DataRicezione As System.Windows.Forms.TextBox
    Friend WithEvents DataFatture As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RiferimentoAmministrazione As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Art73, like the other CheckBoxes here, reports a plain True or False through Checked. It can
    ''' show an indeterminate state only when ThreeState is turned on.
    ''' </summary>
    Friend WithEvents Art73 As System.Windows.Forms.CheckBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' On an OpenFileDialog, FileName is meaningful only after ShowDialog returns DialogResult.OK.
    ''' On Cancel it can still hold an earlier or default value.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AllegaFile As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Invia As System.Windows.Forms.Button
    ''' <summary>
    ''' PECDestinatario is free text, so the declared type imposes no address format.
    ''' </summary>
    Friend WithEvents PECDestinatario As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When nothing is chosen in a ComboBox, SelectedIndex is -1 and SelectedItem is Nothing. Code
    ''' reading TipoDocumento must allow for that before it uses the selection.
    ''' </summary>
    Friend WithEvents TipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The four CessionarioStabileOrganizzazione fields are kept as text, so values such as
    ''' CapCessionarioStabileOrganizzazione keep any leading zeros exactly as typed.
    ''' </summary>
    Friend WithEvents ComuneCessionarioStabileOrganizzazione As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents NazioneCessionarioStabileOrganizzazione As System.Windows.Forms.TextBox
    Friend WithEvents CapCessionarioStabileOrganizzazione As System.Windows.Forms.TextBox
    Friend WithEvents IndirizzoCessionarioStabileOrganizzazione As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' ProgressBar.Value must stay within Minimum..Maximum, which default to 0..100. For example,
    ''' setting 101 against the defaults throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Chiudi is a ToolStripMenuItem inside MenuStrip2, so it raises Click like a button does.
    ''' </summary>
    Friend WithEvents Chiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMenuTitolo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents VisualizzaErrori As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CodiceCessionario As System.Windows.Forms.TextBox
    Friend WithEvents InviaEmailPerVisione As System.Windows.Forms.CheckBox
    Friend WithEvents ImportaDDT As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' TabControl4 declares two pages, TabPage15 and TabPage16. Controls on a page that is not
    ''' selected still exist, and their values can be read.
    ''' </summary>
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' InfoStabile, InfoCausalePagamento and InformazioniNature are PictureBoxes declared
    ''' WithEvents. Their events, such as Click, can therefore be bound with Handles like those of
    ''' any button.
    ''' </summary>
    Friend WithEvents InfoStabile As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelAllegato As System.Windows.Forms.Label
    Friend WithEvents ProvinciaCessionario As System.Windows.Forms.TextBox
    Friend WithEvents ImmaginePallino As System.Windows.Forms.PictureBox
    Friend WithEvents GrigliaErrori As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Causale As System.Windows.Forms.TextBox
    Friend WithEvents CodiceCausalePagamentoRitenuta As System.Windows.Forms.ComboBox
    Friend WithEvents InfoCausalePagamento As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The Inserisci buttons are listed in the same order as the Numero and Data text boxes:
    ''' Ordini, Contratto, Convenzione, Ricezione, Fatture.
    ''' </summary>
    Friend WithEvents InserisciOrdini As System.Windows.Forms.Button
    Friend WithEvents InserisciContratto As System.Windows.Forms.Button
    Friend WithEvents InserisciConvenzione As System.Windows.Forms.Button
    Friend WithEvents InserisciRicezione As System.Windows.Forms.Button
    Friend WithEvents InserisciFatture As System.Windows.Forms.Button
    ''' <summary>
    ''' Disabling a GroupBox also disables every control inside it. Toggling this one in a single
    ''' step can therefore switch off the whole AltriDatiGestionali set of fields.
    ''' </summary>
    Friend WithEvents GroupBoxAltriDatiGestionali As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RiferimentoData is another free-text date, like the five reference dates above, and can just
    ''' as well be empty or unparsable.
    ''' </summary>
    Friend WithEvents RiferimentoData As System.Windows.Forms.TextBox
    Friend WithEvents RiferimentoTesto As System.Windows.Forms.TextBox
    Friend WithEvents RiferimentoNumero As System.Windows.Forms.TextBox
    Friend WithEvents TipoDato As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumeroLineaAltriDatiGestionali and LineaAltriDatiGestionali are two independent ComboBoxes.
    ''' Nothing in their declarations keeps their selections in step.
    ''' </summary>
    Friend WithEvents NumeroLineaAltriDatiGestionali As System.Windows.Forms.ComboBox
    Friend WithEvents LineaAltriDatiGestionali As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents AbilitaSezioneAltriDatiGestionali As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents NonEsportareCodiciArticolo As System.Windows.Forms.CheckBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents EsportaRigheDescrittive As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' EtichettaCodiceArticoloCliente is free text, so it may be left empty.
    ''' </summary>
    Friend WithEvents EtichettaCodiceArticoloCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents CodiceCausalePagamentoEnasarco As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NonEsportareImportoBollo As System.Windows.Forms.CheckBox
    Friend WithEvents InformazioniNature As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Panel1 is a plain container. Controls placed in it share its Visible and Enabled state.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents EmailPresaVisione As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level declares a Private field, so these flags can be set only from code inside
    ''' F_EsportazioneXML. As Boolean fields they start False on every new instance of the form, so
    ''' opening the form again never carries a flag over from an earlier export.
    ''' </summary>
    Dim NonEseguireVerificaPulsanteAssociazioni As Boolean 'Variabile utilizzata per sapere se il comando associa file è stato premuto
    ''' <summary>
    ''' As a field rather than a local variable, this flag keeps its value from one event handler to
    ''' the next while the same form instance is open.
    ''' </summary>
    Dim InvioTramiteWebService As Boolean 'Variabile che indica che l'invio è stato effettuato tramite Web Service
    ''' <summary>
    ''' Starts False on each new form instance and stays as last set for the life of that instance,
    ''' unless code of this class clears it.
    ''' </summary>
    Dim ErroreCreazioneXML As Boolean

    ''' <summary>
    ''' Also starts False on each new form instance, until code of this class sets it.
    ''' </summary>
    Dim FatturaContoTerzi As Boolean

End Class
