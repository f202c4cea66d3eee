Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents ScontoVendita3TEXT As System.Windows.Forms.TextBox
    Friend WithEvents LabelListinoVendita2ScontoTEXT As System.Windows.Forms.Label
    Friend WithEvents ScontoVendita2TEXT As System.Windows.Forms.TextBox
    Friend WithEvents LabelListinoVendita1ScontoTEXT As System.Windows.Forms.Label
    Friend WithEvents ScontoVendita1TEXT As System.Windows.Forms.TextBox
    Friend WithEvents LabelListinoAcquistoScontoTEXT As System.Windows.Forms.Label
    Friend WithEvents ScontoAcquistoTEXT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ScontoFornitoreTEXT As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents GiacenzaFisica As System.Windows.Forms.TextBox

#Region "Funzioni"

    ''' <summary>
    ''' Returns True unless a check fails. Checks run in order, and the first failure shows a
    ''' message, puts the focus on that field, returns False and skips the remaining checks.
    ''' </summary>
    Public Function ControllaCampi() As Boolean

        'Verifica del controllo dei campi e sui dati nella form.

        On Error Resume Next

        ' Set before any check so that every path that does not fail returns True. Because of On
        ' Error Resume Next, a check that raises an error is passed over and does not count as a
        ' failure.
        ControllaCampi = True

        'Verifico la valorizzazione dei campi obbligatori.
        If Codice.Text = "" Then
            MsgBox("Attenzione, il codice deve essere valorizzato!", MsgBoxStyle.Critical)
            Codice.Focus()
            ControllaCampi = False
            Exit Function
        End If

        'Verifico la valorizzazione dei campi obbligatori.
        If Descrizione.Text = "" Then
            MsgBox("Attenzione, la descrizione deve essere valorizzata!", MsgBoxStyle.Critical)
            Descrizione.Focus()
            ControllaCampi = False
            Exit Function
        End If

        'Verifico la valorizzazione dei campi obbligatori.
        If UMCampoCalcolato.Text <> "" And ConvertiInNumero(ValoreCampoCalcolato.Text) = 0 Then
            MsgBox("Attenzione, valorizzare il correttamente il campo calcolato!", MsgBoxStyle.Critical)
            ValoreCampoCalcolato.Focus()
            ControllaCampi = False
            Exit Function
        End If

        'Verifico la valorizzazione dei campi obbligatori.
        If UMCampoCalcolato.Text = "" And ConvertiInNumero(ValoreCampoCalcolato.Text) <> 0 Then
            MsgBox("Attenzione, valorizzare l'unità di misura del campo calcolato!", MsgBoxStyle.Critical)
            UMCampoCalcolato.DroppedDown = True
            ControllaCampi = False
            Exit Function
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Returns True only when the window may close: the user chose Yes and the save went through,
    ''' or the user chose No. Cancel leaves the default False.
    ''' </summary>
    Public Function VerificaModificato() As Boolean

        'Chiedo se salvare le modifiche apportate all'articolo.

        NoAggiornaActivate = True

        ' Set before the message box because closing the box activates the window again. While the
        ' flag is True, Activated does not reload the item, so the unsaved edits stay on screen.
        Select Case MsgBox("Salvare le modifiche apportate?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)

            Case MsgBoxResult.Yes

                ' Stops the save routine from showing its own confirmation while it runs from
                ' here. The flag is reset straight after the call.
                NoMSGConfermaOperazione = True
                SalvaArticolo_Click("", AcceptButton)
                NoMSGConfermaOperazione = False

                ' If the save stopped, for example because ControllaCampi failed, the result is
                ' False and the window stays open with the edits kept.
                If RegistrazioneCompletata = True Then
                    VerificaModificato = True
                Else
                    VerificaModificato = False
                End If

            Case MsgBoxResult.No

                VerificaModificato = True

            ' Nothing is assigned, so the result stays False and the caller does not close.
            Case MsgBoxResult.Cancel

        End Select

    End Function

#End Region

#Region "GestioneForm"

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click

        'Richiamo la routine di chiusura della form principale.

        If Modificato = True Then
            NoAggiornaActivate = True
            ' The window closes only when there are no changes or VerificaModificato allows it.
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        Me.Close()

    End Sub

    Private Sub F_SchedaArticolo_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        'Da utilizzare se si modifica un articolo richiamandolo direttamente dall'anagrafica della M.O.L..
        If NoAggiornaActivate = False Then
            CaricaArticolo("Codice")
        End If

        'Se la form di magazzino è aperta allora disabilito la ricerca dell'articolo (pulsante in alto a sinistra).
        If VerificaFormAperto("F_Magazzino") = True Then
            Ricerca.Enabled = False
        Else
            Ricerca.Enabled = True
        End If

        Codice.Focus()

    End Sub

    Private Sub F_SchedaArticolo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Routine alla chiusura della form.

        On Error Resume Next

        'Scrivo i valori significativi per la variabile sull'ultima sessione.
        ScriviVarInteger("F_SchedaArticolo_UltimoPrezzoImponibile", UltimoPrezzoImponibile.Checked.GetHashCode())
        ' Boolean.GetHashCode gives 1 for True and 0 for False, so the choice is stored as 1 or 0.
        ' Load reads it back.
        ScriviVarInteger("F_SchedaArticolo_UltimoPrezzoIvaInclusa", UltimoPrezzoIvaInclusa.Checked.GetHashCode())

        'Chiudo la form di anteprima se ancora aperta.
        F_AnteprimaDiStampa.Close()

        'Azzero la variabile "ApertoConInvio" per evitare che si riapra al premere un tasto qualunque all'interna dell'archivio successivamente.
        g_AperturaConInvio = False

        'Se la form di magazzino risulta aperta allora ordino di aggiornare la griglia degli articoli.
        If F_Magazzino.Visible = True And (ArticoloCancellato = True Or ArticoloCreato = True Or ArticoloModificato = True Or g_ModificatoMovimentoArticolo = True) Then
            F_Magazzino.AggiornaGrigliaArticoli()
            g_AggiornaF_MagazzinoInActivated = True
        End If

        'Aggiorno la lista dei sotto scorta della finestra principale, che sotto Mono non riceve Activated alla chiusura della scheda.
        If AggiornareContenutiGroupBoxInfoAvvio And F_PrimoAvvio.Visible Then F_PrimoAvvio.CaricaContenutiGroupBoxInfo()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The combo lists and suppliers are filled before the item is loaded, and the grids are
    ''' refreshed after it. Keep this order when adding steps.
    ''' </summary>
    Private Sub F_SchedaArticolo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'La F_SchedaArticolo comprende anche alcune impostazioni del database quali Gestione Lotti, Gestione Seriali, ecc..

        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Me.Text = "Sollerix    -    Scheda Articolo"

        Select Case g_TipoDatabaseUtilizzato

            Case "Access"

                ' The company name comes from the database file name without its extension, shown
                ' in quotes. For example, a file named Ditta.mdb shows "Ditta". Other database
                ' types leave the title unchanged.
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)

            Case "SQLServerLocale"

                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)

            Case Else

        End Select

        'XBILL VERSIONE CON PIU' MAGAZZINI. LE VERSIONI WINVOICE E XBILL CON UN SOLO MAGAZZINO NON USANO LE TIPOLOGIE DI ARTICOLO.
        'Disabilità l'intero groupbox delle tipologie articolo per le versioni di Xbill che non prevedono l'uso dei magazzini (versioni senza MoltepliciMagazzini).
        If 0 = 1 And g_VersioneWinvoice = "Light" Then
            Me.GroupBoxTipologiaArticolo.Enabled = False
        End If

        If 0 = 1 And g_VersioneXBill = "Light" Then
            Me.GroupBoxTipologiaArticolo.Enabled = False
        End If

        'Imposto il font e le risorse della griglia.
        Me.GrigliaCodiciABarre.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaCodiciABarre.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaCodiciABarre.DefaultCellStyle.ForeColor = Color.Black

        Me.GrigliaCodiciFatturaPA.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaCodiciFatturaPA.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaCodiciFatturaPA.DefaultCellStyle.ForeColor = Color.Black

        Me.GrigliaFornitori.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaFornitori.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaFornitori.DefaultCellStyle.ForeColor = Color.Black

        Me.GrigliaUltimiAcquisti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaUltimiAcquisti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaUltimiAcquisti.DefaultCellStyle.ForeColor = Color.Black

        Me.GrigliaMagazzini.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaMagazzini.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaMagazzini.DefaultCellStyle.ForeColor = Color.Black

        'Imposto una descrizione del bottone in ToolTip.
        Dim MiniInfoPopupToolTip As New ToolTip()
        MiniInfoPopupToolTip.SetToolTip(Me.CancellaTuttiCodiciABarre, "Cancella tutti i codici a barre associati all'articolo")
        MiniInfoPopupToolTip.SetToolTip(Me.SelezionaImmagineArticolo, "Seleziona immagine da associare all'articolo")
        MiniInfoPopupToolTip.SetToolTip(Me.CancellaImmagineArticolo, "Cancella immagine associata all'articolo")
        MiniInfoPopupToolTip.SetToolTip(Me.Produci, "Produci articolo")

        MiniInfoPopupToolTip.SetToolTip(Me.UltimoPrezzoImponibile, "Visualizza ultimo prezzo iva esclusa")
        MiniInfoPopupToolTip.SetToolTip(Me.UltimoPrezzoIvaInclusa, "Visualizza ultimo prezzo iva inclusa")

        MiniInfoPopupToolTip.SetToolTip(Me.ModificaQuantitaManualmente, "Modifica giacenza manualmente")

        'Visualizzo oppure nasconto alcuni oggetti relativi all'impegnato e disponibilità.
        Me.Label11.Visible = g_GestioneImpegnato
        Me.Impegnati.Visible = g_GestioneImpegnato
        Me.Label52.Visible = g_GestioneImpegnato
        Me.GiacenzaFisica.Visible = g_GestioneImpegnato

        If g_GestioneImpegnato = True Then

            Me.Label10.Text = "Disponibilità:"
            Me.Label46.Text = "/ Disponibilità /"

        Else

            Me.Label10.Text = "Giacenza:"
            Me.Label46.Text = "/    Giacenza    /"

        End If

        'Permessi (solo utenti di tipo "Standard").
        If g_Utente <> "Amministratore" Then
            If g_PermessiStampaEtichette = False Then : Me.Etichette.Visible = False : End If
        End If

        Me.Campo5.BackColor = g_ColoreAgente

        If g_EsistenzaAgenti = False Then
            Me.Label56.Enabled = False
            Me.Campo5.Enabled = False
        End If

        ' The wait cursor stays on until the end of Load.
        Me.Cursor = Cursors.WaitCursor

        'Assegno i nomi a tutti i 4 campi liberi.
        Me.LabelCampo1.Text = g_NomeCampo1Articolo
        Me.LabelCampo2.Text = g_NomeCampo2Articolo
        Me.LabelCampo3.Text = g_NomeCampo3Articolo
        Me.LabelCampo4.Text = g_NomeCampo4Articolo

        'Controllo se il magazzino da listini pred. sia attivo.
        If g_PredefinitoAcquisto = True Then
            Me.PredefinitoAcquisto.Checked = True
        Else
            Me.PredefinitoAcquisto.Checked = False
        End If

        If g_PredefinitoAcquistoIvato = True Then
            Me.PredefinitoAcquistoIvato.Checked = True
        Else
            Me.PredefinitoAcquistoIvato.Checked = False
        End If

        If g_PredefinitoVendita1 = True Then
            Me.PredefinitoVendita1.Checked = True
        Else
            Me.PredefinitoVendita1.Checked = False
        End If

        If g_PredefinitoVendita1Ivato = True Then
            Me.PredefinitoVendita1Ivato.Checked = True
        Else
            Me.PredefinitoVendita1Ivato.Checked = False
        End If

        If g_PredefinitoVendita2 = True Then
            Me.PredefinitoVendita2.Checked = True
        Else
            Me.PredefinitoVendita2.Checked = False
        End If

        If g_PredefinitoVendita2Ivato = True Then
            Me.PredefinitoVendita2Ivato.Checked = True
        Else
            Me.PredefinitoVendita2Ivato.Checked = False
        End If

        If g_PredefinitoVendita3 = True Then
            Me.PredefinitoVendita3.Checked = True
        Else
            Me.PredefinitoVendita3.Checked = False
        End If

        If g_PredefinitoVendita3Ivato = True Then
            Me.PredefinitoVendita3Ivato.Checked = True
        Else
            Me.PredefinitoVendita3Ivato.Checked = False
        End If

        If g_PredefinitoVendita4 = True Then
            Me.PredefinitoVendita4.Checked = True
        Else
            Me.PredefinitoVendita4.Checked = False
        End If

        If g_PredefinitoVendita4Ivato = True Then
            Me.PredefinitoVendita4Ivato.Checked = True
        Else
            Me.PredefinitoVendita4Ivato.Checked = False
        End If

        If g_PredefinitoVendita5 = True Then
            Me.PredefinitoVendita5.Checked = True
        Else
            Me.PredefinitoVendita5.Checked = False
        End If

        If g_PredefinitoVendita5Ivato = True Then
            Me.PredefinitoVendita5Ivato.Checked = True
        Else
            Me.PredefinitoVendita5Ivato.Checked = False
        End If

        'Assegno il nome alla label del codice identificativo.
        If g_NomeCodiceIdentificativoArticolo = "Seriale" Then
            Me.LabelSerialiDisponibili.Text = "Seriali disponibili:"
        End If

        If g_NomeCodiceIdentificativoArticolo = "Matricola" Then
            Me.LabelSerialiDisponibili.Text = "Matricole disponibili:"
        End If

        If g_NomeCodiceIdentificativoArticolo = "IMEI" Then
            Me.LabelSerialiDisponibili.Text = "IMEI disponibili:"
        End If

        'Permessi (solo utenti di tipo "Standard").
        If g_Utente <> "Amministratore" Then
            If g_PermessiMagazzino = True Then
                Me.Ricerca.Enabled = True
            Else
                Me.Ricerca.Enabled = False
            End If
        End If

        'XBLOCK: Se l'opzione è abilitata e non si è collegati all'archivio locale in SQLServer blocco la gestione dell'immagine.
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            Me.GroupBoxImmagine.Enabled = False
        End If

        'Porto a zero le variabili utilizzate per la
        'duplicazione dei componenti dell'articolo composto.
        g_DuplicaAncheComponentiArticoloComposto = False
        g_IndiceArticoloCompostoDaCuiCopiareComponenti = 0

        'Disabilito il focus su questi oggetti.
        Me.Articolo.TabStop = False
        Me.ArticoloComposto.TabStop = False

        'Disabilito gli oggetti inseriti all'interno del groupbox sotto elencati se non ci sono documenti con la gestione lotti abilitata.
        If g_NessunDocumentoConGestioneLotti = True Then
            Me.GroupBoxLotti.Enabled = False
        End If

        'XBILL VERSIONE CON PIU' MAGAZZINI.
        If 0 = 1 And g_VersioneWinvoice = "Light" Then
            Me.GroupBoxLotti.Enabled = False
        End If

        If 0 = 1 And g_VersioneXBill = "Light" Then
            Me.GroupBoxLotti.Enabled = False
        End If

        'Ripristino gli stati dei vari pulsanti.
        Me.UltimoPrezzoImponibile.Checked = Converti10(LeggiVarInteger("F_SchedaArticolo_UltimoPrezzoImponibile"))
        Me.UltimoPrezzoIvaInclusa.Checked = Converti10(LeggiVarInteger("F_SchedaArticolo_UltimoPrezzoIvaInclusa"))
        ' If both options read as unchecked, the tax-excluded one is turned on so that one display
        ' is always selected.
        If Me.UltimoPrezzoImponibile.Checked = False And Me.UltimoPrezzoIvaInclusa.Checked = False Then : Me.UltimoPrezzoImponibile.Checked = True : End If

        'Personalizzo il colore della label della tipologia articoo.
        ColoraTipologiaArticolo()

        'Richiamo la routine che carica i vari ComboBox.

        CaricaComboCodiceIva()

        CaricaUM()

        'Richiamo la routine che carica l'articolo in oggetto.
        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        CaricaCampo5()

        CaricaFornitori()

        ReimpostaATuttiGliArticoli.Visible = False

        'Se carico l'articolo da una query select da ricerca contestuale.
        If g_IndiceArticolo <> 0 Then
            PulisciCampi()
            Me.Indice.Text = g_IndiceArticolo
            CaricaArticolo("Indice")
            g_IndiceArticolo = 0
        End If

        'Se carico l'articolo da una query select da ricerca contestuale.
        If g_CodiceArticolo <> "" Then
            PulisciCampi()
            Me.Codice.Text = g_CodiceArticolo
            CaricaArticolo("Codice")
            g_CodiceArticolo = ""
        End If

        'Aggiorno le griglie.
        AggiornaGrigliaCodiciABarre()
        AggiornaGrigliaCodiciFatturaPA()
        AggiornaGrigliaFornitori()
        AggiornaGrigliaMagazzini()

        'Gestione dimensionamento griglia dei seriali.
        DimensionaGrigliaSerialiDisponibili()

        ' The all-warehouses control uses its own colour only when more than one warehouse exists.
        ' Otherwise it is shown in grey.
        If g_EsistenzaPiuMagazzini = True Then
            Me.InTuttiIMagazzini.BackColor = Color.FromArgb(162, 162, 128)
            Me.PanelInTuttiIMagazzini.BackColor = Color.FromArgb(162, 162, 128)
            Me.Label45.BackColor = Color.FromArgb(162, 162, 128)
        Else
            Me.InTuttiIMagazzini.BackColor = Color.LightGray
            Me.PanelInTuttiIMagazzini.BackColor = Color.LightGray
            Me.Label45.BackColor = Color.Silver
        End If

        'Carico la label del magazzino.
        Me.TextBoxMagazzinoInUso.Text = g_DescrizioneMagazzino

        Me.Cursor = Cursors.Default

    End Sub

#End Region

    ' Set by SalvaArticolo_Click: which branch the last save took, and whether it went through.
    Private ArticoloCreato As Boolean
    Private ArticoloModificato As Boolean
    Private RegistrazioneCompletata As Boolean
    ' True while VerificaModificato saves, so the save does not ask for confirmation again.
    Private NoMSGConfermaOperazione As Boolean

    ''' <summary>
    ''' Loads one item of TabellaArticoli into the card, looked up by Indice.Text (CercaPer =
    ''' "Indice") or by Codice.Text ("Codice"). When no row matches, the fields stay as they are.
    ''' The writing twin is SalvaArticolo_Click: every column it stores is shown here again.
    ''' </summary>
    Public Sub CaricaArticolo(ByVal CercaPer As String)

        Dim Comando As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader

        If CercaPer = "Codice" Then
            If Trim(Codice.Text) = "" Then Exit Sub
            Comando.CommandText = "Select * from TabellaArticoli where Codice = ?"
            Comando.Parameters.AddWithValue("Codice", Codice.Text)
        Else
            If Val(Indice.Text) = 0 Then Exit Sub
            Comando.CommandText = "Select * from TabellaArticoli where Indice = ?"
            Comando.Parameters.AddWithValue("Indice", CLng(Val(Indice.Text)))
        End If
        Comando.Connection = ConnessioneDB

        Reader = Comando.ExecuteReader

        If Reader.HasRows = False Then
            Reader.Close()
            Exit Sub
        End If

        Reader.Read()

        Me.Cursor = Cursors.WaitCursor

        ' The type radio buttons go first: Indice_TextChanged and AbilitaArticoloComposto read them.
        Select Case LeggiTesto(Reader("Tipologia"))
            Case "ArticoloCompostoKit"
                ArticoloComposto.Checked = True
                ArticoloCompostoKit.Checked = True
            Case "ArticoloCompostoProduzione"
                ArticoloComposto.Checked = True
                ArticoloCompostoProduzione.Checked = True
            Case Else
                Articolo.Checked = True
        End Select
        NonMovimentaMagazzino.Checked = LeggiNumero(Reader("NonMovimentaMagazzino")) <> 0

        Indice.Text = Reader("Indice")
        Codice.Text = LeggiTesto(Reader("Codice"))
        Descrizione.Text = LeggiTesto(Reader("Descrizione"))
        UM.Text = LeggiTesto(Reader("UM"))
        CodiceIva.Text = LeggiTesto(Reader("CodiceIva"))
        If IsDBNull(Reader("ValoreIva")) Then
            ValoreIva.Text = ""
        Else
            ValoreIva.Text = Reader("ValoreIva")
        End If
        Note.Text = LeggiTesto(Reader("Note"))

        PrezzoAcquisto.Text = TestoPrezzo(Reader("PrezzoAcquisto"))
        PrezzoVendita1.Text = TestoPrezzo(Reader("PrezzoVendita1"))
        PrezzoVendita2.Text = TestoPrezzo(Reader("PrezzoVendita2"))
        PrezzoVendita3.Text = TestoPrezzo(Reader("PrezzoVendita3"))
        PrezzoVendita4.Text = TestoPrezzo(Reader("PrezzoVendita4"))
        PrezzoVendita5.Text = TestoPrezzo(Reader("PrezzoVendita5"))
        PrezzoAcquistoIvaInclusa.Text = TestoPrezzo(Reader("PrezzoAcquistoIvaInclusa"))
        PrezzoVendita1IvaInclusa.Text = TestoPrezzo(Reader("PrezzoVendita1IvaInclusa"))
        PrezzoVendita2IvaInclusa.Text = TestoPrezzo(Reader("PrezzoVendita2IvaInclusa"))
        PrezzoVendita3IvaInclusa.Text = TestoPrezzo(Reader("PrezzoVendita3IvaInclusa"))
        PrezzoVendita4IvaInclusa.Text = TestoPrezzo(Reader("PrezzoVendita4IvaInclusa"))
        PrezzoVendita5IvaInclusa.Text = TestoPrezzo(Reader("PrezzoVendita5IvaInclusa"))

        Campo1.Text = LeggiTesto(Reader("Campo1"))
        Campo2.Text = LeggiTesto(Reader("Campo2"))
        Campo3.Text = LeggiTesto(Reader("Campo3"))
        Campo4.Text = LeggiTesto(Reader("Campo4"))
        Campo5.Text = LeggiTesto(Reader("Campo5"))

        RicaricoVendita1.Text = TestoNumero(Reader("RicaricoVendita1"))
        RicaricoVendita2.Text = TestoNumero(Reader("RicaricoVendita2"))
        RicaricoVendita3.Text = TestoNumero(Reader("RicaricoVendita3"))
        RicaricoVendita4.Text = TestoNumero(Reader("RicaricoVendita4"))
        RicaricoVendita5.Text = TestoNumero(Reader("RicaricoVendita5"))

        Sconto1Acquisto.Text = TestoNumero(Reader("Sconto1Acquisto"))
        Sconto2Acquisto.Text = TestoNumero(Reader("Sconto2Acquisto"))
        Sconto1Vendita1.Text = TestoNumero(Reader("Sconto1Vendita1"))
        Sconto1Vendita2.Text = TestoNumero(Reader("Sconto1Vendita2"))
        Sconto1Vendita3.Text = TestoNumero(Reader("Sconto1Vendita3"))
        Sconto1Vendita4.Text = TestoNumero(Reader("Sconto1Vendita4"))
        Sconto1Vendita5.Text = TestoNumero(Reader("Sconto1Vendita5"))
        Sconto2Vendita1.Text = TestoNumero(Reader("Sconto2Vendita1"))
        Sconto2Vendita2.Text = TestoNumero(Reader("Sconto2Vendita2"))
        Sconto2Vendita3.Text = TestoNumero(Reader("Sconto2Vendita3"))
        Sconto2Vendita4.Text = TestoNumero(Reader("Sconto2Vendita4"))
        Sconto2Vendita5.Text = TestoNumero(Reader("Sconto2Vendita5"))
        ScontoAcquistoTEXT.Text = LeggiTesto(Reader("ScontoAcquistoTEXT"))
        ScontoVendita1TEXT.Text = LeggiTesto(Reader("ScontoVendita1TEXT"))
        ScontoVendita2TEXT.Text = LeggiTesto(Reader("ScontoVendita2TEXT"))
        ScontoVendita3TEXT.Text = LeggiTesto(Reader("ScontoVendita3TEXT"))
        ScontoVendita4TEXT.Text = LeggiTesto(Reader("ScontoVendita4TEXT"))
        ScontoVendita5TEXT.Text = LeggiTesto(Reader("ScontoVendita5TEXT"))

        ScortaMinima.Text = TestoNumero(Reader("ScortaMinima"))
        QuantitaRiordino.Text = TestoNumero(Reader("QuantitaRiordino"))

        ArticoloAttivo.Checked = LeggiNumero(Reader("ArticoloAttivo")) <> 0
        AggiornaSoloPrezzoFornitore.Checked = LeggiNumero(Reader("AggiornaSoloPrezzoFornitore")) <> 0
        InTuttiIMagazzini.Checked = LeggiNumero(Reader("InTuttiIMagazzini")) <> 0
        EscludiDaStampaListino.Checked = LeggiNumero(Reader("EscludiDaStampaListino")) <> 0

        ' Radio buttons of one container exclude each other, so only the True ones are set.
        If LeggiNumero(Reader("PredefinitoAcquisto")) <> 0 Then PredefinitoAcquisto.Checked = True
        If LeggiNumero(Reader("PredefinitoAcquistoIvato")) <> 0 Then PredefinitoAcquistoIvato.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita1")) <> 0 Then PredefinitoVendita1.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita1Ivato")) <> 0 Then PredefinitoVendita1Ivato.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita2")) <> 0 Then PredefinitoVendita2.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita2Ivato")) <> 0 Then PredefinitoVendita2Ivato.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita3")) <> 0 Then PredefinitoVendita3.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita3Ivato")) <> 0 Then PredefinitoVendita3Ivato.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita4")) <> 0 Then PredefinitoVendita4.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita4Ivato")) <> 0 Then PredefinitoVendita4Ivato.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita5")) <> 0 Then PredefinitoVendita5.Checked = True
        If LeggiNumero(Reader("PredefinitoVendita5Ivato")) <> 0 Then PredefinitoVendita5Ivato.Checked = True

        UMCampoCalcolato.Text = LeggiTesto(Reader("UMCampoCalcolato"))
        ValoreCampoCalcolato.Text = TestoNumero(Reader("ValoreCampoCalcolato"))
        DicituraAggiuntivaCampoCalcolato.Text = LeggiTesto(Reader("DicituraAggiuntivaCampoCalcolato"))

        Reader.Close()
        Comando.Dispose()

        ' Stock, picture, grids and the other views of the loaded item.
        CalcolaSaldiArticolo()
        CaricaImmagine(Val(Indice.Text))
        CaricaImmaginiPrezziPredefiniti()
        ColoraTipologiaArticolo()
        CaricaUltimoPrezzo()
        AggiornaGrigliaCodiciABarre()
        AggiornaGrigliaCodiciFatturaPA()
        AggiornaGrigliaFornitori()
        AggiornaGrigliaMagazzini()
        AggiornaGrigliaLotti()
        CaricaSerialiDisponibili()
        AggiornaLabelAllegati()
        ReimpostaATuttiGliArticoli.Visible = ControllaSeNecessarioEseguireRiallineamentoPrezzi("Articolo")

        Me.Cursor = Cursors.Default

        ' Filling the boxes fires their TextChanged handlers; a freshly loaded item is unchanged.
        Modificato = False

    End Sub

    ' A NULL text column reads as an empty string.
    Private Function LeggiTesto(ByVal Valore As Object) As String
        If IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

    ' A NULL numeric column reads as 0.
    Private Function LeggiNumero(ByVal Valore As Object) As Double
        If IsDBNull(Valore) Then Return 0
        Return CDbl(Valore)
    End Function

    ' Prices are stored as NULL when zero and shown empty; otherwise with g_DecimaliPrezzo decimals.
    Private Function TestoPrezzo(ByVal Valore As Object) As String
        If IsDBNull(Valore) Then Return ""
        Return FormatNumber(Valore, g_DecimaliPrezzo)
    End Function

    ' Discounts, markups and quantities: NULL or zero shows empty.
    Private Function TestoNumero(ByVal Valore As Object) As String
        If IsDBNull(Valore) Then Return ""
        If CDbl(Valore) = 0 Then Return ""
        Return CStr(Valore)
    End Function

End Class
