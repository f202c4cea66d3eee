Imports System.Security
Imports System.Xml.Serialization
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Globalization.DateTimeFormatInfo
Imports System.Math
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports Ionic.Zip
Imports System.Drawing.Drawing2D
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Friend WithEvents fields let any method in this class hook their events with a Handles
    ''' clause. Assigning a new instance to one of these fields moves those handlers to the new
    ''' object, and assigning Nothing detaches them. Friend makes each control reachable from
    ''' anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents TimerNews As System.Windows.Forms.Timer
    ''' <summary>
    ''' A GroupBox passes its Enabled and Visible state down to every child. While it is disabled or
    ''' hidden, each control inside reports Enabled or Visible as False, whatever was assigned to
    ''' that control itself.
    ''' </summary>
    Friend WithEvents GroupBoxInfoNews As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Assigning News.Text from code raises TextChanged just as typing does. Any handler bound to
    ''' this box therefore also runs when the text is filled programmatically.
    ''' </summary>
    Friend WithEvents News As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A LinkLabel opens nothing by itself. Clicking it only raises LinkClicked, so any navigation
    ''' has to happen in a handler for that event.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' PerformClick raises Click only when the button can be selected, so calling it on a disabled
    ''' or hidden button does nothing.
    ''' </summary>
    Friend WithEvents Step2CreazioneAutomaticaDati As System.Windows.Forms.Button
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread through the message loop. A Tick
    ''' handler can touch these controls directly, and a second Tick cannot start while one is still
    ''' running.
    ''' </summary>
    Friend WithEvents TimerWF As System.Windows.Forms.Timer
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so code there must not read or write the controls of
    ''' this form. ProgressChanged and RunWorkerCompleted come back on the UI thread when
    ''' RunWorkerAsync is called from it. Calling RunWorkerAsync again while the worker is busy
    ''' throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents BackgroundWorkerCaricaDati As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' A Windows Forms Timer does nothing until Start is called or Enabled is set to True, and its
    ''' Interval is in milliseconds. Calling Stop inside its own Tick handler makes it fire only
    ''' once.
    ''' </summary>
    Friend WithEvents TimerTooltipCloud As System.Windows.Forms.Timer
    ''' <summary>
    ''' Interval must be at least 1. Assigning 0 or a negative number throws
    ''' ArgumentOutOfRangeException, so a computed delay has to be kept at 1 or above before it is
    ''' set.
    ''' </summary>
    Friend WithEvents TimerConnessioneDBCloudAttiva As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxAggiornamento As System.Windows.Forms.GroupBox
    Friend WithEvents ScaricaVersioneNEW As System.Windows.Forms.Button
    Friend WithEvents LabelAggiornamentoNEW As System.Windows.Forms.Label
    Friend WithEvents GroupBoxMagazzino As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndexChanged fires for changes made in code as well as by the user. That includes
    ''' SelectedIndex becoming -1 after the items are cleared or the data source is replaced, so a
    ''' handler has to cope with having no selection.
    ''' </summary>
    Friend WithEvents Magazzino As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Nothing in these declarations ties CodiceMagazzino to Magazzino. Each ComboBox keeps its own
    ''' items and its own selection, and changing one raises events only on that one.
    ''' </summary>
    Friend WithEvents CodiceMagazzino As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A PictureBox cannot take keyboard focus, so users reach it only with the mouse, through
    ''' events such as Click.
    ''' </summary>
    Friend WithEvents ImmagineAggiungiMagazzino As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxRinnovoCodiceRimozionePubblicita As System.Windows.Forms.GroupBox
    Friend WithEvents AggiornaSistuazioneCodiceRimozionePubblicita As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' WebBrowser hosts an ActiveX control, so it works only on an STA thread such as the Windows
    ''' Forms UI thread. Navigate returns at once. The page is ready only when DocumentCompleted
    ''' fires, and that can happen more than once for a page with frames.
    ''' </summary>
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' WebBrowser2 keeps its own document, history and events. Navigating one of the two browsers
    ''' does not touch the other.
    ''' </summary>
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents GroupBoxLogoAziendale As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' If an image is put here with Image.FromFile, its file stays locked until that Image is
    ''' disposed. Assigning a new Image does not dispose the previous one.
    ''' </summary>
    Friend WithEvents LogoAziendale As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file. On Cancel, FileName
    ''' keeps whatever it held before, so code must test the returned result rather than FileName.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBoxSmartphone As System.Windows.Forms.GroupBox
    Friend WithEvents ImmagineBannerSmartphone As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field is a TabControl even though its name says Panel. Code that walks it should expect
    ''' TabPage children such as TabPageHome and TabPageDocumenti.
    ''' </summary>
    Friend WithEvents PanelInfo As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Setting Visible on a TabPage does not hide its tab. To hide a page it has to be removed from
    ''' PanelInfo.TabPages, then inserted again at the wanted index to show it.
    ''' </summary>
    Friend WithEvents TabPageInfoSoftware As System.Windows.Forms.TabPage
    Friend WithEvents TabPageDocumenti As System.Windows.Forms.TabPage
    Friend WithEvents TabPageScadenze As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSottoscorta As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxInfoSottoScorta As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Once a DataGridView is bound through DataSource, calling Rows.Add or Rows.Remove on it
    ''' throws InvalidOperationException, so changes must go through the source. Columns are
    ''' generated from the source unless AutoGenerateColumns is False.
    ''' </summary>
    Friend WithEvents GrigliaSottoScorta As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxInfoScadenze As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' A cell's Value is an Object. For a database NULL coming from a bound table it holds
    ''' DBNull.Value, and CStr or CDate on DBNull.Value throws InvalidCastException, so the value
    ''' has to be checked first.
    ''' </summary>
    Friend WithEvents GrigliaScadenze As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CreaOrdine As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DeselTutti As System.Windows.Forms.LinkLabel
    Friend WithEvents SelTutti As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBoxInfoDocumenti As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GrigliaUltimiDocumenti As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxAvvisi As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The grid itself does not follow a link in a DataGridViewLinkColumn. A click on the link text
    ''' raises the grid's CellContentClick, with ColumnIndex set to that column.
    ''' </summary>
    Friend WithEvents GrigliaAvvisi As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These two column fields are WithEvents, so Handles clauses can bind to them. The column
    ''' types differ: MessaggioAvviso is a link column and Avviso is a plain text column.
    ''' </summary>
    Friend WithEvents MessaggioAvviso As System.Windows.Forms.DataGridViewLinkColumn
    ''' <summary>
    ''' A DataGridViewTextBoxColumn shows each cell value converted to text. The user can edit it
    ''' unless the column, the row or the grid is ReadOnly.
    ''' </summary>
    Friend WithEvents Avviso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkLabelCreaNuovoDocumento As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPageMemo As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CreaMemo As System.Windows.Forms.LinkLabel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GrigliaMemo As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' RadioButtons in the same container with AutoCheck on uncheck each other automatically. A
    ''' switch raises CheckedChanged twice: once on the button turning off and once on the one
    ''' turning on. A handler that reloads data should act only when its sender's Checked is True,
    ''' or the reload runs twice.
    ''' </summary>
    Friend WithEvents SoloMemoEseguite As System.Windows.Forms.RadioButton
    Friend WithEvents SoloMemoDaEseguire As System.Windows.Forms.RadioButton
    Friend WithEvents TutteMemo As System.Windows.Forms.RadioButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ImmagineAllegato As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAllegatoBianca As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAllegatoBianca2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TextBox.Text is never Nothing; an empty box gives "". CInt on "" or on letters throws
    ''' InvalidCastException, while Integer.TryParse returns False and leaves the result at 0.
    ''' </summary>
    Friend WithEvents NumeroDocumentiDaCreareAutomaticamente As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CDate and Date.Parse read the text with the current culture, so the same string can give
    ''' different dates, or fail, on machines with other regional settings. For example, "03/04" is
    ''' the third of April under an Italian culture but March the fourth under US English.
    ''' </summary>
    Friend WithEvents DataInizioInserimentoDocumenti As System.Windows.Forms.TextBox
    Friend WithEvents Step3CreazioneAutomaticaDati As System.Windows.Forms.Button
    Friend WithEvents Step1CreazioneAutomaticaDati As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents NumeroDiScadenzeDaLasciareAperte As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents DataFineInserimentoDocumenti As System.Windows.Forms.TextBox
    ''' <summary>
    ''' With ThreeState enabled, the Indeterminate state also reports Checked as True. Only
    ''' CheckState tells Checked and Indeterminate apart.
    ''' </summary>
    Friend WithEvents AggiungiDocumenti As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageAutomezzi As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelScadenzaAutomezziAziendali As System.Windows.Forms.Label
    Friend WithEvents GrigliaScadenzeAutomezziAziendali As System.Windows.Forms.DataGridView
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' Every image in an ImageList is drawn at ImageSize, which is 16 by 16 pixels unless changed.
    ''' Reading Images with an index past Count - 1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' A ToolStripMenuItem raises Click whether it is chosen with the mouse or the keyboard. An
    ''' item that also has DropDownItems still raises Click when its header is clicked.
    ''' </summary>
    Friend WithEvents Home As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenditeAcquisti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoDocumento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoricoDocumenti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientiFornitori As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovaAnagrafica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoAnagrafiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoArticolo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Magazzin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Produzione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Inventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Finanza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Statistiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrimaNota As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scadenzario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Analisi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Aiuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColoreLegendaAnnoInCorso As System.Windows.Forms.Panel
    Friend WithEvents LegendaAnnoPrecedente As System.Windows.Forms.Label
    Friend WithEvents LegendaAnnoInCorso As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents LogOperazioni As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator cannot be selected and raises no Click. It only divides the items
    ''' around it.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Value must stay between Minimum and Maximum, which are 0 and 100 by default. Assigning a
    ''' value outside that range throws ArgumentOutOfRangeException, so a computed figure such as
    ''' 101 from rounding has to be clamped first.
    ''' </summary>
    Friend WithEvents ProgressBarMenu As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents InviateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RicevuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EsportDatiInXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContatoreFEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerProgressBarEsportazione As System.Windows.Forms.Timer
    Friend WithEvents DiarioPresenze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarioAppuntamenti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestioneAutomezziAziendali As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaEtichette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchedaAutomezzo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoAutomezzi As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TerminaSessione and TerminaSessione2 are separate Buttons, each with its own Click event.
    ''' One method can serve both by naming both events in a single Handles clause.
    ''' </summary>
    Friend WithEvents TerminaSessione As System.Windows.Forms.Button
    Friend WithEvents ESollerix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoAnnuncioESollerix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IMieiAnnunciESollerix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnunciWebESollerix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformazioniESollerix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReimpostaSezioniPredefinite As System.Windows.Forms.PictureBox
    Friend WithEvents CondizioniAllegate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerFormBenvenuto As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxGenerico As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents LabelTitoloBannerGenerico As System.Windows.Forms.Label
    Friend WithEvents LabelTestoBannerGenerico As System.Windows.Forms.Label
    Friend WithEvents LabelNewsBannerGenerico As System.Windows.Forms.Label
    Friend WithEvents ImportazioneFE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttivazioneServizioFE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IlPortaleDelCommercialista As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Enasarco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzaFileXMLFatturaElettronicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OriginaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompattaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminaSessioneConBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminaSessione2 As System.Windows.Forms.Button
    ''' <summary>
    ''' When nothing is selected, SelectedIndex is -1 and SelectedItem is Nothing. Code reading the
    ''' user's choice must check for that first.
    ''' </summary>
    Friend WithEvents ElencoBackupManuali As System.Windows.Forms.ListBox
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AcquistaAssistenzaTelefonica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InformazioniAssistenza As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Panel that is drawn in its Paint event shows changes only after Invalidate or Refresh is
    ''' called on it.
    ''' </summary>
    Friend WithEvents PanelAppuntamento As System.Windows.Forms.Panel
    Friend WithEvents ConservaDocumentiXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxSuggerisci As System.Windows.Forms.GroupBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents LabelTitoloSuggerimenti As System.Windows.Forms.Label
    Friend WithEvents LabelTestoSuggerimenti As System.Windows.Forms.Label
    Friend WithEvents InviaSuggerimenti As System.Windows.Forms.PictureBox
    Friend WithEvents EstrattoContoClientiFornitori As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxAmbienteTESTFE As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CompattazioneDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxNotificheFE As System.Windows.Forms.GroupBox
    Friend WithEvents GrigliaNotificheFE As System.Windows.Forms.DataGridView
    Friend WithEvents TimerNotificheFE As System.Windows.Forms.Timer
    Friend WithEvents PanelIntervento As System.Windows.Forms.Panel
    Friend WithEvents GestioneInterventi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImmagineCalendarioSenzaInterventi As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCalendarioConInterventi As System.Windows.Forms.PictureBox
    Friend WithEvents SchedaInterventoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchedaRiparazioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StoricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgrammazioneInterventiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OrdiniNSOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RicevutiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InformazioniSulServizioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttivaServizioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrigliaOrdiniNSOTemp As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Items holds Object values and displays the ToString result of each one. A custom object
    ''' added here shows its type name unless ToString is overridden or DisplayMember is set.
    ''' </summary>
    Friend WithEvents NotificheNSO As System.Windows.Forms.ListBox
    Friend WithEvents NotificheFEAutomatiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoWinvoice As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents ImmagineCalendarioSenzaInterventiSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineCalendarioConInterventiSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineStrumentiSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmaginePresenzeSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineOpzioniSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineMagazzinoSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineInterventiSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineFinanzaSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineDocumentiSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineContattiSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineBancoSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineAutomezziSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineIconaAiutoSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxStartSoftwareRivenditore As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With DropDownStyle set to DropDown, the user can type text that is not in Items.
    ''' SelectedIndex can then be -1 while Text is not empty. DropDownList accepts only listed
    ''' items.
    ''' </summary>
    Friend WithEvents VersioneSoftwareRivenditore As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelDatiRivenditore As System.Windows.Forms.Label
    Friend WithEvents LabelRagioneSocialeRivenditore As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    ''' <summary>
    ''' PowerPacks shapes are not controls. LineaSeparazioneAreaDatiRivenditore draws only while it
    ''' belongs to a ShapeContainer, and that container sits on a parent control like any other
    ''' child.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' A LineShape is drawn from (X1, Y1) to (X2, Y2) in the coordinates of its ShapeContainer, so
    ''' moving that container moves the line with it.
    ''' </summary>
    Friend WithEvents LineaSeparazioneAreaDatiRivenditore As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LicenzaVersioniRivenditori As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelConnessioneAdInternetNonPresente As System.Windows.Forms.Label
    Friend WithEvents ImmagineLicenzaNonAttivaSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents ImmagineLicenzaAttivaSoftwareRivenditore As System.Windows.Forms.PictureBox
    Friend WithEvents LabelInformazioniSoftwareRivenditore As System.Windows.Forms.Label
    Friend WithEvents MessaggioPubblicoPrivato As System.Windows.Forms.Label
    Friend WithEvents GroupBoxMessaggi As System.Windows.Forms.GroupBox
    Friend WithEvents LabelConnessioneAdInternetNonPresente2 As System.Windows.Forms.Label
    Friend WithEvents ImmagineConnessioneAdInternetNonPresente As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelLicenzaInScadenzaSoftwareRivenditore As System.Windows.Forms.Label
    Friend WithEvents ManualeFatturazioneElettronicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoXBill As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatisticheOrioraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDescrizione As System.Windows.Forms.Label
    Friend WithEvents LabelCodice As System.Windows.Forms.Label
    Friend WithEvents CercaIniziali As System.Windows.Forms.RadioButton
    Friend WithEvents Descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Codice As System.Windows.Forms.TextBox
    Friend WithEvents CercaEsatta As System.Windows.Forms.RadioButton
    Friend WithEvents CercaInQualunqueParte As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxCampiRinominabili As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCampo4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items can be filled directly or through DataSource, but not both. Once DataSource is set,
    ''' changing Items throws ArgumentException.
    ''' </summary>
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCampo3 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo2 As System.Windows.Forms.Label
    Friend WithEvents LabelCampo1 As System.Windows.Forms.Label
    Friend WithEvents Campo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Campo1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents CreazioneMultiplaDocumenti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvioMultiploFattureXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicazioneDocumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LucidatriceLPL80108ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LucidatriceLPL80108StoricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Every Boolean field below starts as False, every Integer at 0, the Double at 0 and every
    ''' String as Nothing, until code assigns them. A guard flag that is never set back to False
    ''' keeps blocking whatever it guards.
    ''' </summary>
    Private NewsCaricata As Boolean
    ''' <summary>
    ''' Form.Activated fires every time this form regains focus, including when a modal dialog it
    ''' opened closes. A flag that skips work in Activated therefore covers every such activation
    ''' until it is set back.
    ''' </summary>
    Private NonEseguireActivatePerAzzeramentoArchivio As Boolean
    ''' <summary>
    ''' These three Integers start at 0, the index of the first row. If one is written back to
    ''' DataGridView.FirstDisplayedScrollingRowIndex, it must be below the grid's current row count,
    ''' or the setter throws ArgumentOutOfRangeException. For example, a saved 40 fails after a
    ''' reload that leaves 25 rows.
    ''' </summary>
    Private PrimaRigaVisualizzataScadenze As Integer
    Private PrimaRigaVisualizzataUltimiDocumenti As Integer
    Private PrimaRigaVisualizzataMemo As Integer
    Private NonEseguireDisegnaBordiPanel As Boolean
    Private NonEseguireDisegnaBordiPanelAggiornamentoNecessario As Boolean
    ''' <summary>
    ''' Both counters start at 0. Code that counts up to NumeroDiLampeggiAggiornamento has to reset
    ''' NumeroLampeggioAggiornamento before each new run, or the count continues from the previous
    ''' value.
    ''' </summary>
    Private NumeroDiLampeggiAggiornamento As Integer
    Private NumeroLampeggioAggiornamento As Integer
    ''' <summary>
    ''' A flag that silences a ComboBox handler while code changes the selection has to be cleared
    ''' in a Finally block. Otherwise an exception between setting and clearing it leaves the
    ''' handler silenced afterwards.
    ''' </summary>
    Private NonEseguireSelectedIndexChangedMagazzino As Boolean
    ''' <summary>
    ''' Controls can raise events such as SelectedIndexChanged and CheckedChanged while their
    ''' initial values are being set, before Load finishes. A Boolean that is still False at that
    ''' stage can tell those events apart from later user actions.
    ''' </summary>
    Private PaginaCaricata As Boolean
    ''' <summary>
    ''' A double click on a control raises Click for the first press and DoubleClick for the second.
    ''' Work bound to both events runs for both unless something tells them apart.
    ''' </summary>
    Private NonFareDoppioClickSelezioneLogoAziendale As Boolean
    ''' <summary>
    ''' Starts as False. Code that reads it before anything assigns it cannot tell a check that has
    ''' not run yet from one that set it to False.
    ''' </summary>
    Private ConnessioneAdInternetNonRilevata As Boolean


#Region "DICHIARAZIONE COLONNE LINK DATAGRID I DataGridViewTextBoxColumn"

#End Region

    Private CliccatoSuX As Boolean
    Private EseguiAggiornaSituazioneGroupBoxMenuInActivated As Boolean
    ''' <summary>
    ''' This is a String, not a Boolean. It starts as Nothing, and in Visual Basic the = operator
    ''' treats Nothing as equal to "". Comparisons with = therefore see an unassigned value as an
    ''' empty string, while a call to a String method on it throws NullReferenceException.
    ''' </summary>
    Private VisualizzaContrattoDiLicenza As String
    Private CliccatoSuPredefinito As Boolean
    ''' <summary>
    ''' String.IsNullOrEmpty treats Nothing and "" alike, and it does not throw on Nothing.
    ''' </summary>
    Private TestoLavagnaTMP As String
    ''' <summary>
    ''' Starts at 0. Any ratio that divides by this value before it is assigned divides by zero.
    ''' With Double values that gives Infinity or NaN instead of throwing.
    ''' </summary>
    Private ValoreMassimoGrafico As Double
    ''' <summary>
    ''' Uri.TryCreate returns False for Nothing, for "" or for text that is not an absolute address.
    ''' New Uri throws for the same input, so a String like this one has to be checked before it is
    ''' turned into an address.
    ''' </summary>
    Private LinkLabelNewsBannerGenerico As String
    Private LinkInformazioniAssistenza As String
    ''' <summary>
    ''' This is a String, not a Boolean. The same Nothing and "" rules apply as for
    ''' VisualizzaContrattoDiLicenza.
    ''' </summary>
    Private AcquistoAssistenzaTelefonicaAbilitato As String
    ''' <summary>
    ''' This is the only Public field in this list, so code outside this class can set it, such as
    ''' another form holding a reference to this one. It starts as False.
    ''' </summary>
    Public EseguiControlloPresenzaAppuntamentoOdiernoInActivated As Boolean
    ''' <summary>
    ''' Starts at 0 and only goes back to 0 when code assigns it. A retry limit checked against it
    ''' will not reset between attempts unless that assignment happens.
    ''' </summary>
    Private NumeroTentativiAggiornamentoNotifiche As Integer

End Class
