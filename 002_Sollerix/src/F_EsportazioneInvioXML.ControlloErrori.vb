' Checks the invoice export form's fields against the length and format limits of the
' electronic-invoice XML, and collects every problem it finds instead of stopping at the first
' one. ControllaErrori empties the Messaggi box and rebuilds the error grid through
' DimensionaGrigliaErrori, then sends each failure to InserisciMessaggio. InserisciMessaggio
' writes the message to both places, and the grid's RowsAdded handler and the box's TextChanged
' handler respond by adding a bullet image and switching the status banner. The file also holds
' small helpers: one loads the customer's VAT and permanent establishment fields from the
' database, and others reshape strings for the XML output.
Imports Sollerix.ControllaIVAdaAnagrafica
Imports Sollerix.DatiAggiuntivi
Imports Ionic.Zip
Imports System.Security.Cryptography
Imports System.Net.Mail

Partial Public Class F_EsportazioneInvioXML
    Inherits Form

    Sub ControllaErrori()

        ' Clearing the box first makes Messaggi_TextChanged reset the banner to the grey "no
        ' errors" state, so the banner only turns red if at least one message is added below.
        Messaggi.Text = ""

        ' Rebuilding the grid throws away the rows from the previous run, so the grid holds only
        ' the messages produced by this call.
        DimensionaGrigliaErrori()

        'tutti i dati devono essere compatibili a quanto specificato nell'Xsd (pdf page 76 version 1.6.3)

        'se fattura conto terzi (nessuno controllo perchè il documento è nel formato di Sollerix)

        If FatturaContoTerzi.Checked Then

            ' A third-party invoice gets exactly one informational message, and every check after
            ' this block is skipped.
            InserisciMessaggio("- Fattura conto terzi: non è possibile effettuare il controllo sulla coerenza dei dati")

            GrigliaErrori.ClearSelection()

            Exit Sub

        End If

        'Dati Trasmissione

        'Identificativo SdI

        If TipoDiPulsanteCliccato = "Invio" Or g_InviaEsportaFattura = "Invia" Then

            ' The configured company code must be exactly 7 characters, and this is checked only
            ' when the invoice is being sent, not when it is only exported.
            If g_IdentificativoAziendaleFatturaElettronica = "" Or g_IdentificativoAziendaleFatturaElettronica.Length <> 7 Then
                InserisciMessaggio("- Codice SdI aziendale non inserito correttamente nelle configurazioni")
            End If

            ' Both the customer code and the encrypted password globals must be non-blank for
            ' sending, and values made only of spaces count as missing.
            If (Trim(g_CodiceCliente2CSolution) = "" Or Trim(g_PasswordCifrata2CSolution) = "") Then
                InserisciMessaggio("- Credenziali FE errate o mancanti")
            End If

        End If

        'tipo documento

        If Trim(TipoDocumento.Text) = "" Then InserisciMessaggio("- Tipo di documento mancante o non corretto")

        'PEC Destinatario

        If PECDestinatario.Text <> "" Then
            ' The PEC address is optional and is validated only when something has been typed in.
            If Not FormatoEmailCorretto(PECDestinatario.Text) Then InserisciMessaggio("- Indirizzo PEC destinatario non corretto")
        End If

        'Identificativo Paese trasmittente

        If Len(Trim(IDPaeseTrasmittente.Text)) <> 2 Then InserisciMessaggio("- Paese trasmittente non valido")

        'Identificativo codice trasmittente

        If Trim(IDCodiceTrasmittente.Text) = "" Then

            InserisciMessaggio("- Codice Fiscale aziendale non valorizzato (controllare nelle configurazioni di Sollerix)")

        Else

            ' The company code is accepted if it passes either the fiscal-code check or the
            ' VAT-number check, so the error appears only when both fail.
            If ControllaCF(Trim(IDCodiceTrasmittente.Text)) = False And ControllaPIVA(Trim(IDCodiceTrasmittente.Text)) = False Then
                InserisciMessaggio("- Codice Fiscale aziendale non corretto (controllare nelle configurazioni di Sollerix)")
            End If

        End If

        'formato trasmissione

        If Trim(FormatoTrasmissione.Text) = "" Then InserisciMessaggio("- Formato trasmissione non valorizzato")

        'codice destinatario trasmissione

        If Len(Trim(CodiceDestinatarioTrasmissione.Text)) <> CodiceDestinatarioTrasmissione.MaxLength Then
            ' The required length is taken from the text box's MaxLength, so changing that
            ' property in the designer also changes this rule.
            InserisciMessaggio("- Codice Destinatario non valido")
        End If

        'Dati Cedente

        'identificativo paese cedente

        If Len(Trim(IDPaeseCedente.Text)) <> 2 Then InserisciMessaggio("- Sigla paese cedente non valida (es. IT), modificare in ""Dati Aziendali""...")

        'identificativo fiscale cedente

        If (Len(Trim(IDCodiceCedente.Text)) < 1) Or (Len(Trim(IDCodiceCedente.Text)) > 28) Then InserisciMessaggio("- Identificativo fiscale cedente non valido, modificare in ""Dati Aziendali""...")

        ' The company name is required only for a legal entity, and first and last name only for a
        ' natural person. If neither option is checked, none of the name checks run.
        If PersonaGiuridica.Checked Then

            'ragione sociale cedente

            If Len(Trim(DenominazioneCedente.Text)) < 1 Or Len(Trim(DenominazioneCedente.Text)) > 80 Then InserisciMessaggio("- La ragione sociale del cedente non può esser vuota o più lunga di 80 caratteri, modificare in ""Dati Aziendali""...")

        End If

        'Nome e cognome cedente se persona fisica

        If PersonaFisica.Checked Then

            ' Each name part is trimmed and must be 1 to 80 characters long.
            If Len(Trim(NomeCedente.Text)) < 1 Or Len(Trim(NomeCedente.Text)) > 80 Then InserisciMessaggio("- Il nome del cedente non può esser vuoto o più lungo di 80 caratteri, modificare in ""Dati Aziendali""...")

            If Len(Trim(CognomeCedente.Text)) < 1 Or Len(Trim(CognomeCedente.Text)) > 80 Then InserisciMessaggio("- Il cognome del cedente non può esser vuoto o più lungo di 80 caratteri, modificare in ""Dati Aziendali""...")

        End If

        'regime fiscale cedente

        If RegimeFiscaleCedente.Text = "" Then InserisciMessaggio("- Regime fiscale del cedente non selezionato, modificare in ""Dati Aziendali""...")

        'indirizzo cedente

        If Len(Trim(IndirizzoCedente.Text)) < 1 Or Len(Trim(IndirizzoCedente.Text)) > 60 Then InserisciMessaggio("- L'indirizzo del cedente non può esser vuoto o più lungo di 60 caratteri, modificare in ""Dati Aziendali""...")

        'cap cedente

        If Len(Trim(CapCedente.Text)) <> 5 Then InserisciMessaggio("- Cap cedente non valorizzato, modificare in ""Dati Aziendali""...")

        'comune cedente

        If Len(Trim(ComuneCedente.Text)) < 1 Or Len(Trim(ComuneCedente.Text)) > 60 Then InserisciMessaggio("- Comune cedente non può esser vuoto o più lungo di 60 caratteri, modificare in ""Dati Aziendali""...")

        'identificativo paese cedente

        If Len(Trim(NazioneCedente.Text)) <> 2 Then InserisciMessaggio("- Sigla nazione cedente non è stata correttamente valorizzata (es. IT), modificare in ""Dati Aziendali""...")

        'cedente stabile organizzazione

        If IndirizzoStabileOrganizzazione.Text <> "" Then

            'indirizzo cedente stabile organizzazione

            If Len(Trim(IndirizzoStabileOrganizzazione.Text)) < 1 Or Len(Trim(IndirizzoStabileOrganizzazione.Text)) > 60 Then InserisciMessaggio("- L'indirizzo stabile organizzazione del cedente non può esser vuoto o più lungo di 60 caratteri, modificare in ""Dati Aziendali""...")

            'cap stabile cedente

            If Len(Trim(CapStabileOrganizzazione.Text)) <> 5 Then InserisciMessaggio("- Cap stabile organizzazione del cedente non valorizzato, modificare in ""Dati Aziendali""...")

            'comune cedente stabile organizzazione

            If Len(Trim(ComuneStabileOrganizzazione.Text)) < 1 Or Len(Trim(ComuneStabileOrganizzazione.Text)) > 60 Then InserisciMessaggio("- Comune stabile organizzazione cedente non può esser vuoto o più lungo di 60 caratteri, modificare in ""Dati Aziendali""...")

            'identificativo paese cedente

            If Len(Trim(NazioneStabileOrganizzazione.Text)) <> 2 Then InserisciMessaggio("- Sigla nazione stabile organizzazione cedente non è stata correttamente valorizzata (es. IT), modificare in ""Dati Aziendali""...")

        End If

        'Opzionali

        'Ufficio cedente se indicati

        If Ufficio.Text <> "" Then

            ' Entering an office code also makes the REA number required, and it enables the
            ' optional share capital check.
            If Len(Trim(Ufficio.Text)) <> 2 Then InserisciMessaggio("- L'ufficio del cedente non è stato correttamente valorizzato (es. RM, MI), modificare in ""Dati Aziendali""...")

            'numero rea

            If Len(Trim(NumeroREA.Text)) < 1 Or Len(Trim(NumeroREA.Text)) > 20 Then InserisciMessaggio("- Il REA non è stato correttamente valorizzato, modificare in ""Dati Aziendali""...")

            'capitale sociale

            If CapitaleSociale.Text <> "" Then

                ' The share capital must be 4 to 15 characters long and convert to a positive
                ' number. For example, "100" fails on length even though its value is positive.
                If Len(Trim(CapitaleSociale.Text)) < 4 Or Len(Trim(CapitaleSociale.Text)) > 15 Or ConvertiInNumero(CapitaleSociale.Text) <= 0 Then InserisciMessaggio("- Capitale sociale non valido, modificare in ""Dati Aziendali""...")

            End If

        End If

        'se rappresentante fiscale

        If Trim(DenominazioneRappresentanteFiscale.Text) <> "" Then

            'identificativo paese rappresentante fiscale

            If Len(Trim(IDPaeseRappresentanteFiscale.Text)) <> 2 Then InserisciMessaggio("- Sigla paese rappresentante fiscale non valida (es. IT), modificare in ""Dati Aziendali""...")

            'identificativo fiscale cedente

            If (Len(Trim(IDCodiceRappresentanteFiscale.Text)) < 1) Or (Len(Trim(IDCodiceRappresentanteFiscale.Text)) > 28) Then InserisciMessaggio("- Identificativo fiscale rappresentante legale non valido, modificare in ""Dati Aziendali""...")

            ' This whole block runs only when a fiscal representative's company name exists. For a
            ' natural-person representative, that name is not length-checked, but first and last
            ' name become required.
            If Not PersonaFisicaRappresentanteFiscale.Checked Then

                'ragione sociale rappresentante fiscale

                If Len(Trim(DenominazioneRappresentanteFiscale.Text)) < 1 Or Len(Trim(DenominazioneRappresentanteFiscale.Text)) > 80 Then InserisciMessaggio("- La ragione sociale del rappresentante fiscale non può esser vuota o più lunga di 80 caratteri, modificare in ""Dati Aziendali""...")

            End If

            'Nome e cognome rappresentante fiscale se persona fisica

            If PersonaFisicaRappresentanteFiscale.Checked Then

                ' These use the same 1 to 80 trimmed character limits as the seller's name fields.
                If Len(Trim(NomeRappresentanteFiscale.Text)) < 1 Or Len(Trim(NomeRappresentanteFiscale.Text)) > 80 Then InserisciMessaggio("- Il nome del rappresentante fiscale non può esser vuoto o più lungo di 80 caratteri, modificare in ""Dati Aziendali""...")

                If Len(Trim(CognomeRappresentanteFiscale.Text)) < 1 Or Len(Trim(CognomeRappresentanteFiscale.Text)) > 80 Then InserisciMessaggio("- Il cognome del rappresentante fiscale non può esser vuoto o più lungo di 80 caratteri, modificare in ""Dati Aziendali""...")

            End If

        End If

        'Dati Cessionario

        '    Dati Cessionario - condizionale (se l'informazione è disponibile)

        '    Sempre relativo ai dati anagrafici del cessionario in formato FPR12

        If Trim(CodiceFiscale.Text) <> "" Then

            ' Any customer fiscal code that is present must be 11 to 16 characters long after
            ' trimming.
            If Len(Trim(CodiceFiscale.Text)) < 11 Or Len(Trim(CodiceFiscale.Text)) > 16 Then InserisciMessaggio("- Codice fiscale del cliente non valido")

        End If

        'Dati del Cessionario - Condizionale (se l'informazione è disponibile)

        'Sempre valorizzato eccetto nel caso in cui sia utilizzato il blocco "DatiFatturaBodyDati" con la descrizione "FatturaSemplificata"

        If FatturaSemplificata.Checked = False Then

            'identificativo paese trasmittente

            If (Stato.Text <> "") Or (PartitaIva.Text <> "") Then  'se uno dei due compilato fa fede lui (campo per campo altrimenti sarebbe troppo faticoso)

                ' If either the country or the VAT number is filled in, the country must be a
                ' two-letter code.
                If Len(Trim(Stato.Text)) <> 2 Then InserisciMessaggio("- Sigla paese cliente non valida (es. IT)")

            End If

            'se privato non persona fisica (azienda)

            If Trim(CodiceFiscale.Text) = "" And Trim(PartitaIva.Text) = "" Then InserisciMessaggio("- Valorizzare almeno il codice fiscale del cliente")

            ' Company and private customers are checked separately. If neither option is checked,
            ' no name check runs.
            If AziendaPrivata.Checked Then

                'ragione sociale cliente
                If Len(Trim(RagioneSociale.Text)) < 1 Or Len(Trim(RagioneSociale.Text)) > 80 Then InserisciMessaggio("- La ragione sociale del cliente non può esser vuota o più lunga di 80 caratteri")

            End If

            'Nome e cognome cedente se persona fisica

            If UtentePrivato.Checked Then

                ' The customer's first and last name are each limited to 1 to 80 trimmed
                ' characters.
                If Len(Trim(Nome.Text)) < 1 Or Len(Trim(Nome.Text)) > 80 Then InserisciMessaggio("- Il nome del cliente non può esser vuoto o più lungo di 80 caratteri")

                If Len(Trim(Cognome.Text)) < 1 Or Len(Trim(Cognome.Text)) > 80 Then InserisciMessaggio("- Il cognome del cliente non può esser vuoto o più lungo di 80 caratteri")

            End If

            'indirizzo cliente

            If Len(Trim(Indirizzo.Text)) < 1 Or Len(Trim(Indirizzo.Text)) > 60 Then InserisciMessaggio("- L'indirizzo del cliente non può esser vuoto o più lungo di 60 caratteri")

            'cap cliente

            If Len(Trim(Cap.Text)) <> 5 Then InserisciMessaggio("- Cap del cliente non valorizzato")

            'comune cliente

            If Len(Trim(Comune.Text)) < 1 Or Len(Trim(Comune.Text)) > 60 Then InserisciMessaggio("- Comune del cliente non può esser vuoto o più lungo di 60 caratteri")

        End If

        'Dati ritenute

        'codice causale pagamento accantonamento

        If AbilitaRitenuta.Checked Then
            If Trim(CodiceCausalePagamentoRitenuta.Text) = "" Then
                ' The first three characters of the transmission format decide which form is named
                ' in the message, 770S for "FPA" and CU otherwise. Either way the missing causal
                ' code is reported.
                If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
                    InserisciMessaggio("- Valorizzare, tra i ""Dati Aziendali"", il codice della causale del pagamento ritenuta (modello 770S)")
                Else
                    InserisciMessaggio("- Valorizzare, tra i ""Dati Aziendali"", il codice della causale del pagamento ritenuta (modello CU)")
                End If
            End If
        End If

        'codice causale pagamento Enasarco

        If AbilitaEnasarco.Checked Then
            If Trim(CodiceCausalePagamentoEnasarco.Text) = "" Then
                ' This is the same format-based choice of message as for the withholding tax,
                ' applied to the Enasarco causal code.
                If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
                    InserisciMessaggio("- Valorizzare, tra i ""Dati Aziendali"", il codice della causale del pagamento Enasarco (modello 770S)")
                Else
                    InserisciMessaggio("- Valorizzare, tra i ""Dati Aziendali"", il codice della causale del pagamento Enasarco (modello CU)")
                End If
            End If
        End If

        'codice pagamento

        If CodicePagamento.Text <> "" Then

            ' The selected payment code must map to a non-empty "CodicePerFatturaPA" value in the
            ' payment table, or the XML would have no payment code to export.
            If FunzioniGenerali.TrovaDatiPagamentoDaCodice(CodicePagamento.Text, "CodicePerFatturaPA") = "" Then
                InserisciMessaggio("- Codice di esportazione non impostato per la tipologia di pagamento selezionata (controllare le impostazioni del pagamento in ""Tabella Pagamenti"")")
            End If

        End If

        ' A payment counts as missing when none is selected, or when manual schedules are used
        ' with neither RiBa nor bank transfer checked. This is reported only when withholding tax
        ' or Enasarco is enabled.
        If Pagamento.Text = "" Or (ScadenzeManuali.Checked And RiBaPagamentoManuale.Checked = False And BonificoPagamentoManuale.Checked = False) Then
            If AbilitaEnasarco.Checked Or AbilitaRitenuta.Checked Then
                InserisciMessaggio("- Nessuna tipologia di pagamento selezionata nel documento")
            End If
        End If

        '----------------------------------------------------------

        If Not ControllaSeAssociazioniEseguite() Then
            ' The link check between reference documents and invoice lines runs last, whatever the
            ' earlier results were.
            InserisciMessaggio("- Collegamenti tra i riferimenti inseriti e righe del documento non coerenti o mancanti.")
        End If

        '----------------------------------------------------------

        GrigliaErrori.ClearSelection()

    End Sub

    ''' <summary>
    ''' Returns True when every reference document can be tied to invoice lines. If no document type
    ''' appears more than once, no explicit links are required; otherwise every reference row needs
    ''' a matching link row.
    ''' </summary>
    Function ControllaSeAssociazioniEseguite() As Boolean

        ' These are loop indices for the reference grid and the link grid.
        Dim cont As Integer
        Dim cont2 As Integer

        ' Each counter counts how many reference rows have one document type in column 2. Types
        ' not listed in the Select Case are not counted.
        Dim ContatoreDDT As Integer = 0
        Dim ContatoreOrdini As Integer = 0
        Dim ContatoreContratti As Integer = 0
        Dim ContatoreConvenzioni As Integer = 0
        Dim ContatoreCoduPEC As Integer = 0
        Dim ContatoreFattureCollegate As Integer = 0
        ' This flag records whether the current reference row found a matching link row.
        Dim TrovatoPerCella2 As Boolean = False

        'non specificato alcun collegamento (nessun riferimento riportato scelto dal Cliente)

        If GrigliaRiferimentiDocumenti.RowCount <= 1 Then Return True

        '--------------------------------------------------------------------------------

        For cont = 0 To GrigliaRiferimentiDocumenti.RowCount - 1

            ' Column 2 of the reference grid holds the document type label that is compared below.
            Select Case GrigliaRiferimentiDocumenti.Rows(cont).Cells(2).FormattedValue

                Case "DDT"

                    ContatoreDDT = ContatoreDDT + 1

                Case "Ordine"

                    ContatoreOrdini = ContatoreOrdini + 1

                Case "Contratto"

                    ContatoreContratti = ContatoreContratti + 1

                Case "Convenzione"

                    ContatoreConvenzioni = ContatoreConvenzioni + 1

                Case "Ricezione"

                    ContatoreCoduPEC = ContatoreCoduPEC + 1

                Case "Fatture Collegate"

                    ContatoreFattureCollegate = ContatoreFattureCollegate + 1

            End Select

        Next

        ' If each type appears at most once, every reference can only apply to the invoice as a
        ' whole, so no links are checked.
        If ContatoreDDT <= 1 And ContatoreOrdini <= 1 And ContatoreContratti <= 1 And ContatoreConvenzioni <= 1 And ContatoreCoduPEC <= 1 And ContatoreFattureCollegate <= 1 Then

            Return True

        End If

        'se c'è un solo collegamento associato - ok - nulla da segnalare - il controllo avverrà in base alla quantità di righe disponibile della fattura

        '--------------------------------------------------------------------------------

        If GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount = 0 Then Return False

        '--------------------------------------------------------------------------------

        For cont = 0 To GrigliaRiferimentiDocumenti.RowCount - 1

            ' The flag is reset for each reference row, so a match found for an earlier row cannot
            ' count for this one.
            TrovatoPerCella2 = False

            ' A reference row matches when its type (column 2) and index (column 4) equal columns
            ' 0 and 1 of a link row. For example, two DDT rows with index 1 and index 2 need link
            ' rows ("DDT",1) and ("DDT",2).
            For cont2 = 0 To GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount - 1
                'in base al tipo di documento e numero indice esiste una corrispondenza?

                If GrigliaRiferimentiDocumenti.Rows(cont).Cells(2).FormattedValue = GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(cont2).Cells(0).FormattedValue And GrigliaRiferimentiDocumenti.Rows(cont).Cells(4).FormattedValue = GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(cont2).Cells(1).FormattedValue Then

                    ' One match is enough, so the inner search stops at the first match.
                    TrovatoPerCella2 = True
                    Exit For

                End If

            Next

            'se non trovato interrompi funzione
            If TrovatoPerCella2 = False Then Return False

        Next

        ' Reaching this point means every reference row, including single-type ones, found at
        ' least one link.
        Return True

    End Function

    ''' <summary>
    ''' Fills the customer's VAT code, VAT wording and permanent establishment fields from the
    ''' registry record whose index is in IndiceAnagrafica. It needs ConnessioneDB to be open
    ''' already.
    ''' </summary>
    Public Sub CaricaDatiVariAnagrafica()

        Dim Comando As OleDb.OleDbCommand
        Comando = New OleDb.OleDbCommand
        ' Val turns the index text into a number before it is put into the query, so non-numeric
        ' text becomes 0 and looks up index 0.
        Comando.CommandText = "Select CodiceIva, DicituraIva, IndirizzoStabileOrganizzazione, CapStabileOrganizzazione, ComuneStabileOrganizzazione, NazioneStabileOrganizzazione from TabellaAnagrafiche WHERE Indice = " & Val(IndiceAnagrafica.Text) & ""
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader
        Lettore = Comando.ExecuteReader()

        ' The fields are blanked before reading, so a missing record leaves them empty instead of
        ' keeping the previous customer's values.
        IndirizzoCessionarioStabileOrganizzazione.Text = ""
        CapCessionarioStabileOrganizzazione.Text = ""
        ComuneCessionarioStabileOrganizzazione.Text = ""
        NazioneCessionarioStabileOrganizzazione.Text = ""
        CodiceIvaAnagrafica.Text = ""
        DicituraIvaAnagrafica.Text = ""

        ' Only the first row returned is used.
        If Lettore.HasRows Then

            Lettore.Read()

            ' A NULL column becomes an empty string. The country, VAT code and VAT wording are
            ' converted to upper case, but the address fields are copied as stored.
            If Not IsDBNull(Lettore("IndirizzoStabileOrganizzazione")) Then IndirizzoCessionarioStabileOrganizzazione.Text = Lettore("IndirizzoStabileOrganizzazione") Else IndirizzoCessionarioStabileOrganizzazione.Text = ""
            If Not IsDBNull(Lettore("CapStabileOrganizzazione")) Then CapCessionarioStabileOrganizzazione.Text = Lettore("CapStabileOrganizzazione") Else CapCessionarioStabileOrganizzazione.Text = ""
            If Not IsDBNull(Lettore("ComuneStabileOrganizzazione")) Then ComuneCessionarioStabileOrganizzazione.Text = Lettore("ComuneStabileOrganizzazione") Else ComuneCessionarioStabileOrganizzazione.Text = ""
            If Not IsDBNull(Lettore("NazioneStabileOrganizzazione")) Then NazioneCessionarioStabileOrganizzazione.Text = UCase(Lettore("NazioneStabileOrganizzazione")) Else NazioneCessionarioStabileOrganizzazione.Text = ""

            If Not IsDBNull(Lettore("CodiceIva")) Then CodiceIvaAnagrafica.Text = UCase(Lettore("CodiceIva")) Else CodiceIvaAnagrafica.Text = ""
            If Not IsDBNull(Lettore("DicituraIva")) Then DicituraIvaAnagrafica.Text = UCase(Lettore("DicituraIva")) Else DicituraIvaAnagrafica.Text = ""

        End If

        ' Closing the reader frees the shared connection for the next command.
        Lettore.Close()

    End Sub

    ''' <summary>
    ''' Opens the information window in the invoice-types context that is set through the global
    ''' variable.
    ''' </summary>
    Private Sub InformazioniNature_Click(sender As Object, e As EventArgs) Handles InformazioniNature.Click

        ' Any error from closing or showing the window is ignored.
        On Error Resume Next

        ' The global is set before the window opens, so the window sees the context when it shows.
        g_ChiChiamaInformazioni = "TipologieFatturaElettronica"
        ' Closing first replaces an instance that is already open, instead of just bringing it to
        ' the front.
        My.Forms.F_InformazioniNEW.Close()
        My.Forms.F_InformazioniNEW.Show()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Opens the company data dialog and then refreshes this form with whatever was changed there.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        ' This flag is set before the dialog opens so the dialog can read it while it loads.
        CaricaDatiAziendali = True
        ' ShowDialog blocks until the dialog closes, so the refresh call below runs after the
        ' edits are done.
        My.Forms.F_DatiAziendaliFE.ShowDialog()
        F_EsportazioneInvioXML_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes

    End Sub

    ''' <summary>
    ''' Removes every dot in the string, not just the one before the extension. For example,
    ''' "a.b.xml" becomes "abxml".
    ''' </summary>
    Public Function TogliPuntoDaEstensione(FileTMP As String) As String

        Dim cont As Integer
        Dim Risultato As String = ""

        For cont = 1 To Len(FileTMP)
            If Mid(FileTMP, cont, 1) <> "." Then Risultato &= Mid(FileTMP, cont, 1)
        Next

        Return Risultato

    End Function

    ''' <summary>
    ''' Turns an Italian-formatted number into XML decimal notation by removing thousands dots and
    ''' turning the comma into a dot. For example, "1.234,56" becomes "1234.56".
    ''' </summary>
    Public Function ConvertiInNumeroPerXML(NumeroTMP As String) As String

        Dim Carattere As String
        Dim Risultato As String = ""
        Dim cont As Integer

        For cont = 1 To Len(NumeroTMP)

            Carattere = Mid(NumeroTMP, cont, 1)

            ' The dot test runs before the comma test, so a comma turned into "." is never removed
            ' in the same pass.
            If Carattere = "." Then Carattere = ""
            If Carattere = "," Then Carattere = "."

            Risultato &= Carattere

        Next

        Return Risultato

    End Function

    ''' <summary>
    ''' Appends a message both to the Messaggi text and as a new row in GrigliaErrori (as in
    ''' F_EsportazioneXML): the grid copy drops the leading "- ".
    ''' </summary>
    Public Sub InserisciMessaggio(ByVal Messaggio As String)
        ' The first message is added without a leading line break, so the box does not start with
        ' an empty line.
        If Trim(Messaggi.Text) = "" Then
            Messaggi.Text = Messaggio
        Else
            Messaggi.Text &= vbCrLf & Messaggio
        End If
        GrigliaErrori.Rows.Add()
        ' Every message is expected to start with "- ". Mid from position 3 keeps the rest, so "-
        ' Cap cliente" becomes "Cap cliente" in column 1, and RowsAdded has already filled column
        ' 0.
        GrigliaErrori.Rows.Item(GrigliaErrori.RowCount - 1).Cells(1).Value = Mid(Messaggio, 3, Len(Messaggio) - 2)
    End Sub

    ''' <summary>
    ''' Rebuilds the error grid with a 15-pixel image column and a text column that fills the
    ''' remaining width, as F_EsportazioneXML does.
    ''' </summary>
    Public Sub DimensionaGrigliaErrori()
        Dim i As Integer
        ' The grid is hidden while its columns are rebuilt and shown again at the end.
        GrigliaErrori.Visible = False
        GrigliaErrori.DataSource = Nothing
        ' The row count is reduced before the columns are removed, so the grid is left with no
        ' data and no columns before the new ones are added.
        GrigliaErrori.RowCount = 1
        GrigliaErrori.ColumnCount = 0
        GrigliaErrori.Refresh()

        Dim ImmagineGrid As New DataGridViewImageColumn
        ImmagineGrid.HeaderText = ""
        ImmagineGrid.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The image column is fixed at 15 pixels and only holds the bullet image set in RowsAdded.
        ImmagineGrid.Width = 15

        Dim TestoColonnaGrid As New DataGridViewTextBoxColumn
        TestoColonnaGrid.HeaderText = " "
        TestoColonnaGrid.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Fill mode lets the message column take all the width left over.
        TestoColonnaGrid.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        GrigliaErrori.Columns.Insert(0, ImmagineGrid)
        GrigliaErrori.Columns.Insert(1, TestoColonnaGrid)

        ' Turning off sorting keeps the messages in the order the checks added them.
        For i = 0 To GrigliaErrori.ColumnCount - 1
            GrigliaErrori.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaErrori.ClearSelection()
        GrigliaErrori.Visible = True

    End Sub

    Private Sub GrigliaErrori_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles GrigliaErrori.RowsAdded
        ' RowsAdded fires for each row InserisciMessaggio adds, and the bullet image goes into
        ' column 0 of the last row, which is the new one.
        GrigliaErrori.Rows(GrigliaErrori.RowCount - 1).Cells(0).Value = ImmaginePallino.Image
    End Sub

    Private Sub GrigliaErrori_MouseUp(sender As Object, e As MouseEventArgs) Handles GrigliaErrori.MouseUp
        ' Any selection made with the mouse is removed, so the grid acts as a read-only list.
        GrigliaErrori.ClearSelection()
    End Sub

    Private Sub GrigliaErrori_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaErrori.SelectionChanged
        ' Any selection change is undone at once, so no message row stays highlighted.
        GrigliaErrori.ClearSelection()
    End Sub

    Private Sub Messaggi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Messaggi.TextChanged
        ' The banner follows the content of Messaggi: grey "no errors" text when it is blank, and
        ' white on maroon once any message is present.
        If Trim(Messaggi.Text) = "" Then
            Label6.Text = "Non sono stati riscontrati errori ..."
            Label6.ForeColor = Color.Gray
            Label6.BackColor = Color.FromArgb(230, 230, 230)
        Else
            Label6.Text = "Attenzione! Sono stati riscontrati errori ..."
            Label6.ForeColor = Color.White
            Label6.BackColor = Color.Maroon
        End If
    End Sub

End Class
