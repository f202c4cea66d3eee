Imports System.IO

Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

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
            MsgBox("Attenzione, il codice deve essere valorizzato!", 16)
            Codice.Focus()
            ControllaCampi = False
            Exit Function
        End If

        'Verifico la valorizzazione dei campi obbligatori.
        If Descrizione.Text = "" Then
            MsgBox("Attenzione, la descrizione deve essere valorizzata!", 16)
            Descrizione.Focus()
            ControllaCampi = False
            Exit Function
        End If

        'Verifico la valorizzazione dei campi obbligatori.
        If UMCampoCalcolato.Text <> "" And ConvertiInNumero(ValoreCampoCalcolato.Text) = 0 Then
            MsgBox("Attenzione, valorizzare il correttamente il campo calcolato!", 16)
            ValoreCampoCalcolato.Focus()
            ControllaCampi = False
            Exit Function
        End If

        'Verifico la valorizzazione dei campi obbligatori.
        If UMCampoCalcolato.Text = "" And ConvertiInNumero(ValoreCampoCalcolato.Text) <> 0 Then
            MsgBox("Attenzione, valorizzare l'unità di misura del campo calcolato!", 16)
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

End Class
