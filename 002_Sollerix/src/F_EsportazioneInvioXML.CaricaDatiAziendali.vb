' Prepares the form that turns one stored invoice into an electronic invoice XML file, either for
' the user to review or for an export or send that runs without user input. On load it styles the
' grids, restores saved export options, fills the seller (cedente) section through
' CaricaDatiAziendaliFE and then loads the invoice chosen by g_IndiceFatturaDaEsportareInviare.
' CaricaDatiAziendaliFE first resets the seller fields with PulisciCampiCedente. It then
' overwrites them from the company record, or from saved variables when that record is absent, and
' uses TrovaPosizioneRegimeFiscaleInCombo to select the tax regime. NuovoDocumento separately
' blanks the document fields and grids. The globals g_InviaEsportaFattura and
' g_IndiceFatturaDaEsportareInviare decide whether the form closes itself once loading ends.
Imports System.IO


Partial Public Class F_EsportazioneInvioXML
    Inherits Form

    ''' <summary>
    ''' Runs the whole load sequence: style the form, restore settings, load seller data, then load
    ''' the invoice. After that it either closes after an automatic export or send, or stays open
    ''' for interactive use.
    ''' </summary>
    Private Sub F_EsportazioneInvioXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' From here on, any runtime error jumps to label 10, which logs the grid errors, disposes
        ' the grids and closes the form, so a failing step never leaves a half-filled form open.
        On Error GoTo 10
        ' Cleared at every load so that a value left by an earlier opening of the form is not
        ' carried over.
        InvioFEAvvenutoConSuccesso = False

        '------------------------
        ' Assegno l'icona al form.
        '------------------------
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Esportazione / Invio Fatture XML"

        ' Only the two database types listed add the company name to the title; any other value
        ' leaves the plain title. For Access the name is the database file name without folder or
        ' extension, e.g. a g_DBNome of C:\Dati\Ditta.mdb gives Azienda: "Ditta".
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: """ & Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
        End Select

        ' An index of 0 means no invoice was selected, so the form closes before any grid or data
        ' work is done.
        If g_IndiceFatturaDaEsportareInviare = 0 Then
            Me.Close()
            Exit Sub
        End If

        ' Wrapping lets long error messages show in full inside each row instead of being cut at
        ' the column edge.
        GrigliaErrori.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
        GrigliaErrori.DefaultCellStyle.ForeColor = Color.DimGray
        GrigliaErrori.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[True]


        GrigliaRiferimentiDocumenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaRiferimentiDocumenti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaRiferimentiDocumenti.DefaultCellStyle.ForeColor = Color.Black

        GrigliaCollegamentiRigheRiferimentiDocumenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaCollegamentiRigheRiferimentiDocumenti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaCollegamentiRigheRiferimentiDocumenti.DefaultCellStyle.ForeColor = Color.Black

        ' Carico le impostazioni salvate
        PercorsoFile.Text = LeggiVarString("F_EsportazioneXML_PercorsoFile")
        ' An empty saved path falls back to the user's desktop, so the export folder field is
        ' never left blank.
        If PercorsoFile.Text = "" Then PercorsoFile.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        NonEsportareCodiciArticolo.Checked = Converti10((LeggiVarInteger("F_EsportazioneXML_NonEsportareCodiciArticolo")))
        NonEsportareImportoBollo.Checked = Converti10((LeggiVarInteger("F_EsportazioneXML_NonEsportareImportoBollo")))

        ' DDT is the default reference type; it is replaced below for debit notes and integration
        ' documents.
        TipoRiferimentiDocumenti.Text = "DDT"


        TipoDiPulsanteCliccato = ""

        'CREAZIONE DELLA FATTURA ELETTRONICA XML
        CaricaDatiAziendaliFE()

        ' Seller data is already in place at this point; CaricaDocumento now fills the document
        ' part for the selected invoice index.
        CaricaDocumento(g_IndiceFatturaDaEsportareInviare)

        ' Debit notes and integration documents refer to linked invoices rather than delivery
        ' notes. The test uses the first four characters of the chosen type, e.g. "TD01 - Fattura"
        ' gives "TD01". A text shorter than four characters raises an error, which On Error sends
        ' to label 10.
        If CreaDebito.Checked = True Or DocumentoIntegrazione(TipoDocumentoFE.Text.Substring(0, 4)) = True Then
            TipoRiferimentiDocumenti.Text = "Fatture Collegate"
            ' The reference date and number fields take the background colour of NomeFileBlocco01
            ' to mark them as part of the linked-invoice mode.
            DataRiferimentiDocumenti.BackColor = NomeFileBlocco01.BackColor
            NumeroRiferimentiDocumenti.BackColor = NomeFileBlocco01.BackColor
        End If



        ' When Messaggi holds text at this point and an automatic export or send was requested,
        ' the document is not processed. The form logs, releases its grids and closes instead of
        ' going on to EsportaFileXML.
        If Trim(Messaggi.Text) <> "" And g_InviaEsportaFattura <> "" Then


            '------------------------
            ' Scrivo le informazioni inerenti gli errori nel file di testo
            ' Esistono degli errori.
            '------------------------
            If GrigliaErrori.RowCount > 0 Then
                ' The message text is written to the log file only when the error grid holds rows,
                ' and it is labelled with the invoice description.
                ScriviErroreInTXT((g_DescrizionwFatturaDaEsportareInviare), (Messaggi.Text))
            End If

            ' The grids are disposed explicitly before closing; the same sequence is repeated in
            ' the handler at label 10.
            GrigliaAltriDati.Dispose()

            GrigliaCollegamentiRigheRiferimentiDocumenti.Dispose()


            GrigliaErrori.Dispose()
            GrigliaIvaDocumento.Dispose()
            GrigliaRiferimenti.Dispose()
            GrigliaRiferimentiDocumenti.Dispose()
            GrigliaScadenze.Dispose()
            Me.Close()
            Exit Sub

        End If


        ' Only "Esporta" and "Invia" close the form automatically. Any other value, including an
        ' empty one, falls through and leaves the form open for the user.
        Select Case g_InviaEsportaFattura
            Case "Esporta" ' Esportazione.
                ' Export writes the XML into the folder held in g_PercorsoDiEsportazioneFattura
                ' and then closes the form.
                EsportaFileXML(g_PercorsoDiEsportazioneFattura)
                Me.Close()
                Exit Sub
            Case "Invia" ' Invio.
                ' Sending first exports into the temporary send folder. Only then does the send
                ' call run, and it receives the name held in
                ' g_NomeFileFatturaElettronicaPADaEsportare.
                EsportaFileXML(g_PercorsoCartella2CSolFileDaInviareTemp)
                InviaFatturaAlloSdi(g_NomeFileFatturaElettronicaPADaEsportare)
                Me.Close()
                Exit Sub
        End Select

        ' Documents whose transmission format starts with FPA show a 5MB attachment limit, and all
        ' others show 500KB. Mid returns the shorter text without error when the field has fewer
        ' than three characters.
        If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
            LabelAllegato.Text = "(max 5MB)"
        Else
            LabelAllegato.Text = "(max 500KB)"
        End If

        ' The handler is switched off and the method leaves here, so normal execution never falls
        ' into the label 10 block below.
        On Error GoTo 0
        Exit Sub
10:

        '------------------------
        ' Scrivo le informazioni inerenti gli errori nel file di testo
        ' Esistono degli errori.
        '------------------------
        If GrigliaErrori.RowCount > 0 Then
            ' Reached only through On Error GoTo 10. It repeats the logging and disposal of the
            ' automatic-error path, so every failure during load ends with the form closed.
            ScriviErroreInTXT((g_DescrizionwFatturaDaEsportareInviare), (Messaggi.Text))
        End If

        GrigliaAltriDati.Dispose()

        GrigliaCollegamentiRigheRiferimentiDocumenti.Dispose()

        GrigliaErrori.Dispose()
        GrigliaIvaDocumento.Dispose()
        GrigliaRiferimenti.Dispose()
        GrigliaRiferimentiDocumenti.Dispose()
        GrigliaScadenze.Dispose()
        Me.Close()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the document section to an empty state before a new document is shown. A few
    ''' defaults are set near the end: private company as recipient type, a zero net amount, and IT
    ''' plus the configured tax code for the file name and transmitter.
    ''' </summary>
    Public Sub NuovoDocumento()

        ' Pulizia del form.
        TipoDocumento.Text = ""
        CodiceDocumento.Text = ""
        TipoDocumentoFatturaElettronica.Text = ""
        FatturaSemplificata.Checked = False
        CreaDebito.Checked = False
        CreaCredito.Checked = False
        DocumentoDaTerzi.Checked = False
        FatturaContoTerzi.Checked = False
        FatturaIntegrazione.Checked = False
        NumeroDocumento.Text = ""
        DataDocumento.Text = ""
        SerieDocumento.Text = ""
        Riferimento.Text = ""
        DataRiferimento.Text = ""
        NumeroRiferimento.Text = ""
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        Indirizzo.Text = ""
        Cap.Text = ""
        Comune.Text = ""
        Provincia.Text = ""
        Me.CodiceFiscale.Text = ""
        PartitaIva.Text = ""
        Stato.Text = ""
        CodiceBanca.Text = ""
        Banca.Text = ""
        Agenzia.Text = ""
        Iban.Text = ""
        Bic.Text = ""
        CodicePagamento.Text = ""
        Pagamento.Text = ""
        ScadenzeAutomatiche.Checked = False
        ScadenzeManuali.Checked = False
        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        DescrizioneSpese.Text = ""
        ImportoSpese.Text = ""
        IvaSpese.Text = ""
        DescrizioneBollo.Text = ""
        NumeroBollo.Text = ""
        ImportoBollo.Text = ""
        IvaBollo.Text = ""
        ImportoBollo.Text = ""
        DescrizioneSottraiAggiungi.Text = ""
        ImportoSottraiAggiungi.Text = ""
        ImportoSottraiAggiungi.Text = ""
        DescrizioneAcconto.Text = ""
        CodicePagamentoAcconto.Text = ""
        PagamentoAcconto.Text = ""
        ImportoAcconto.Text = ""
        ImportoAcconto.Text = ""
        PercentualeRitenuta.Text = ""
        TotaleRitenuta.Text = ""
        AbilitaRitenuta.Checked = False
        TotaleImponibile.Text = ""
        TotaleIva.Text = ""
        TotaleDocumento.Text = ""
        NettoDaPagare.Text = ""
        TotaleImponibileRitenuta.Text = ""
        DescrizioneBancaCliente.Text = ""
        AgenziaBancaCliente.Text = ""
        IbanBancaCliente.Text = ""
        BicBancaCliente.Text = ""
        NoteBancaCliente.Text = ""
        IvaInclusa.Checked = False
        LabelProgressivoFE.Text = ""
        DescrizioneSpeseIncasso.Text = ""
        ImportoSpeseIncasso.Text = ""
        CodiceIvaSpeseIncasso.Text = ""
        PercentualeCalcoloRitenuta.Text = ""
        EsigibilitaIva.Text = ""
        SplitPayment.Checked = False
        RiBaPagamentoManuale.Checked = False
        BonificoPagamentoManuale.Checked = False
        TipoSottraiAggiungi.Text = ""
        RitenutaSuSpese.Checked = False
        Altro.Text = ""
        PercentualeEnasarco.Text = ""
        TotaleEnasarco.Text = ""
        AbilitaEnasarco.Checked = False
        TotaleImponibileEnasarco.Text = ""
        PercentualeCalcoloEnasarco.Text = ""
        DataRiferimentoEnasarco.Text = ""
        CodiceUfficio.Text = ""
        PEC.Text = ""
        LabelProgressivoInvioFEInviato.Text = ""
        Cognome.Text = ""
        Nome.Text = ""
        ' Private company is the default recipient type; the other two recipient options are
        ' cleared so exactly one stays selected.
        AziendaPrivata.Checked = True
        UtentePrivato.Checked = False
        PubblicaAmministrazione.Checked = False
        AbilitaScontoNettoDaPagare.Checked = False
        PercentualeScontoNettoDaPagare.Text = ""
        CodiceDestinazione.Text = ""
        CausaleDocumento.Text = ""
        TipoDato.Text = ""
        RiferimentoTesto.Text = ""
        RiferimentoNumero.Text = ""
        RiferimentoData.Text = ""

        ' Shows zero with g_DecimaliValuta decimals followed by the euro sign, e.g. with 2
        ' decimals and an Italian locale the label reads 0,00 €.
        LabelNettoDaPagare.Text = FormatNumber(0, g_DecimaliValuta) & " " & ChrW(8364)
        NomeFileBlocco01.Text = "IT"
        ' The file name block and the transmitter code both take the configured tax code in upper
        ' case, so a code typed in lower case in the configuration still comes out in capitals.
        NomeFileBlocco02.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        ProgressivoInvioTrasmissione.Text = ""
        NomeFileBlocco03.Text = ""

        IDPaeseTrasmittente.Text = "IT"
        IDCodiceTrasmittente.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        TipoDocumentoFE.Text = ""
        EtichettaCodiceArticoloCliente.Text = ""
        EmailPresaVisione.Text = ""
        TrasportoAMezzoDi.Text = ""
        DataInizioTrasporto.Text = ""
        OraInizioTrasporto.Text = ""
        Causale.Text = ""
        Porto.Text = ""
        Aspetto.Text = ""
        Colli.Text = ""
        Peso.Text = ""
        UMPeso.Text = ""
        CodiceAutomezzo.Text = ""
        DescrizioneAutomezzo.Text = ""
        Modello.Text = ""
        Targa.Text = ""
        Proprietario.Text = ""

        IndiceVettore.Text = ""
        CodiceVettore.Text = ""
        RagioneSocialeVettore.Text = ""
        IndirizzoVettore.Text = ""
        CapVettore.Text = ""
        ComuneVettore.Text = ""
        ProvinciaVettore.Text = ""
        PartitaIvaVettore.Text = ""
        NumeroIscrizioneAlboVettore.Text = ""
        CodiceIvaAnagrafica.Text = ""
        DicituraIvaAnagrafica.Text = ""
        ModelloX.Checked = False

        IndirizzoCessionarioStabileOrganizzazione.Text = ""
        CapCessionarioStabileOrganizzazione.Text = ""
        ComuneCessionarioStabileOrganizzazione.Text = ""
        NazioneCessionarioStabileOrganizzazione.Text = ""

        'pulisco il datagrid
        Righe.DataSource = Nothing
        ' The DataSource was detached just above because a bound DataGridView rejects a direct
        ' RowCount change. Setting ColumnCount to 0 then removes the columns and with them every
        ' row, leaving an empty grid.
        Righe.RowCount = 1
        Righe.ColumnCount = 0
        Righe.Refresh()

        'pulisco il datagrid
        GrigliaRiferimentiDocumenti.DataSource = Nothing
        ' The same unbind, resize and refresh steps are applied to each grid in turn below.
        GrigliaRiferimentiDocumenti.RowCount = 1
        GrigliaRiferimentiDocumenti.ColumnCount = 0
        GrigliaRiferimentiDocumenti.Refresh()

        'pulisco il datagrid
        GrigliaRiferimenti.DataSource = Nothing
        GrigliaRiferimenti.RowCount = 1
        GrigliaRiferimenti.ColumnCount = 0
        GrigliaRiferimenti.Refresh()

        'pulisco il datagrid
        GrigliaAltriDati.DataSource = Nothing
        GrigliaAltriDati.RowCount = 1
        GrigliaAltriDati.ColumnCount = 0
        GrigliaAltriDati.Refresh()

        'pulisco il datagrid scadenze
        GrigliaScadenze.DataSource = Nothing
        GrigliaScadenze.RowCount = 1
        GrigliaScadenze.ColumnCount = 0
        GrigliaScadenze.Refresh()

        'pulisco il datagrid
        GrigliaIvaDocumento.DataSource = Nothing
        GrigliaIvaDocumento.RowCount = 1
        GrigliaIvaDocumento.ColumnCount = 0
        GrigliaIvaDocumento.Refresh()


    End Sub

    ''' <summary>
    ''' Resets the seller and fiscal representative fields to defaults: an Italian legal person in
    ''' the ordinary regime, with VAT number, name and address taken from the configuration globals.
    ''' The remaining fields are blanked.
    ''' </summary>
    Public Sub PulisciCampiCedente()

        PersonaGiuridica.Checked = True
        PersonaFisica.Checked = False
        IDPaeseCedente.Text = "IT"
        IDCodiceCedente.Text = g_PartitaIvaInseritaInConfigurazioni
        DenominazioneCedente.Text = g_RagioneSocialeInseritaInConfigurazioni
        NomeCedente.Text = ""
        CognomeCedente.Text = ""
        RegimeFiscaleCedente.Text = "RF01 - Ordinario"
        RiferimentoAmministrazione.Text = ""
        IndirizzoCedente.Text = g_IndirizzoInseritoInConfigurazioni
        CapCedente.Text = g_CapInseritoInConfigurazioni
        ComuneCedente.Text = g_ComuneInseritoInConfigurazioni
        NazioneCedente.Text = "IT"
        IndirizzoStabileOrganizzazione.Text = ""
        CapStabileOrganizzazione.Text = ""
        ComuneStabileOrganizzazione.Text = ""
        NazioneStabileOrganizzazione.Text = ""
        Ufficio.Text = ""
        NumeroREA.Text = ""
        CapitaleSociale.Text = ""
        SocioUnico.Checked = False
        InLiquidazione.Checked = False
        ' Legal person stays the default for the fiscal representative even though its identity
        ' fields are blank.
        PersonaGiuridicaRappresentanteFiscale.Checked = True
        PersonaFisicaRappresentanteFiscale.Checked = False
        IDPaeseRappresentanteFiscale.Text = ""
        IDCodiceRappresentanteFiscale.Text = ""
        DenominazioneRappresentanteFiscale.Text = ""
        NomeRappresentanteFiscale.Text = ""
        CognomeRappresentanteFiscale.Text = ""
        Art73.Checked = False
        CodiceCausalePagamentoRitenuta.Text = ""
        CodiceCausalePagamentoEnasarco.Text = ""

    End Sub

    Public Sub CaricaDatiAziendaliFE()
        Dim ComandoSql As New OleDb.OleDbCommand
        Dim Query As OleDb.OleDbDataReader

        ' Resetting first means the form starts from configuration defaults before the stored
        ' record or the saved variables overwrite the fields.
        PulisciCampiCedente()

        ' Only the record with Indice 1 is read. The SQL text is also kept in the shared
        ' g_Comando.
        g_Comando = "Select * FROM TabellaDatiAziendaliFE Where Indice = 1 "

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        ' The reader runs on the shared ConnessioneDB connection. The Finally block below closes
        ' it whether filling the fields succeeds or throws.
        Query = ComandoSql.ExecuteReader()
        Try
        ' With a stored record, the seller identity comes from the table. Country and VAT code are
        ' the exception: they are still taken from "IT" and the configuration.
        If Query.HasRows = True Then

            ' Only the first row returned is used.
            Query.Read()

            PersonaGiuridica.Checked = Converti10((Query.Item("PersonaGiuridica")))
            PersonaFisica.Checked = Converti10((Query.Item("PersonaFisica")))
            IDPaeseCedente.Text = "IT"
            IDCodiceCedente.Text = g_PartitaIvaInseritaInConfigurazioni
            DenominazioneCedente.Text = Query.Item("DenominazioneCedente")
            NomeCedente.Text = Query.Item("NomeCedente")
            CognomeCedente.Text = Query.Item("CognomeCedente")
            ' The stored regime is matched to a combo entry by its four-character code, so only
            ' the code part of the saved text matters.
            RegimeFiscaleCedente.SelectedIndex = TrovaPosizioneRegimeFiscaleInCombo(Query.Item("RegimeFiscaleCedente"))
            ' If the selection leaves the combo text empty, the ordinary regime is written in
            ' directly.
            If RegimeFiscaleCedente.Text = "" Then RegimeFiscaleCedente.Text = "RF01 - Ordinario"
            ' RegimeFiscale mirrors the seller regime so that both fields carry the same value
            ' after loading.
            RegimeFiscale.Text = RegimeFiscaleCedente.Text
            RiferimentoAmministrazione.Text = Query.Item("RiferimentoAmministrazione")
            IndirizzoCedente.Text = Query.Item("IndirizzoCedente")
            CapCedente.Text = Query.Item("CapCedente")
            ComuneCedente.Text = Query.Item("ComuneCedente")
            NazioneCedente.Text = "IT"
            IndirizzoStabileOrganizzazione.Text = Query.Item("IndirizzoStabileOrganizzazione")
            CapStabileOrganizzazione.Text = Query.Item("CapStabileOrganizzazione")
            ComuneStabileOrganizzazione.Text = Query.Item("ComuneStabileOrganizzazione")
            ' The country of the permanent establishment is forced to upper case whatever case was
            ' stored.
            NazioneStabileOrganizzazione.Text = UCase(Query.Item("NazioneStabileOrganizzazione"))
            Ufficio.Text = Query.Item("Ufficio")
            NumeroREA.Text = Query.Item("NumeroREA")
            CapitaleSociale.Text = Query.Item("CapitaleSociale")
            SocioUnico.Checked = Converti10((Query.Item("SocioUnico")))
            InLiquidazione.Checked = Converti10((Query.Item("InLiquidazione")))
            PersonaGiuridicaRappresentanteFiscale.Checked = Converti10((Query.Item("PersonaGiuridicaRappresentanteFiscale")))
            PersonaFisicaRappresentanteFiscale.Checked = Converti10((Query.Item("PersonaFisicaRappresentanteFiscale")))
            ' The two representative options work as a pair. When the record leaves both
            ' unchecked, legal person is forced so that one of them is selected.
            If PersonaGiuridicaRappresentanteFiscale.Checked = False And PersonaFisicaRappresentanteFiscale.Checked = False Then PersonaGiuridicaRappresentanteFiscale.Checked = True
            IDPaeseRappresentanteFiscale.Text = Query.Item("IDPaeseRappresentanteFiscale")
            IDCodiceRappresentanteFiscale.Text = Query.Item("IDCodiceRappresentanteFiscale")
            DenominazioneRappresentanteFiscale.Text = Query.Item("DenominazioneRappresentanteFiscale")
            NomeRappresentanteFiscale.Text = Query.Item("NomeRappresentanteFiscale")
            CognomeRappresentanteFiscale.Text = Query.Item("CognomeRappresentanteFiscale")
            Art73.Checked = Converti10((Query.Item("Art73")))
            CodiceCausalePagamentoRitenuta.Text = Query.Item("CodiceCausalePagamentoRitenuta")
            CodiceCausalePagamentoEnasarco.Text = Query.Item("CodiceCausalePagamentoEnasarco")

        Else

            ' Without a stored record, values come from saved variables, with name, address and
            ' VAT code taken from configuration. Flags are saved as text, so Val turns them into
            ' numbers before Converti10, e.g. Val("1") gives 1.
            PersonaGiuridica.Checked = Converti10((Val(LeggiVarString("F_EsportazioneXML_PersonaGiuridica"))))
            PersonaFisica.Checked = Converti10((Val(LeggiVarString("F_EsportazioneXML_PersonaFisica"))))
            ' The same pair rule applies to the seller: if neither option was saved as checked,
            ' legal person is selected.
            If PersonaGiuridica.Checked = False And PersonaFisica.Checked = False Then PersonaGiuridica.Checked = True
            IDPaeseCedente.Text = "IT"
            IDCodiceCedente.Text = g_PartitaIvaInseritaInConfigurazioni
            DenominazioneCedente.Text = g_RagioneSocialeInseritaInConfigurazioni
            NomeCedente.Text = LeggiVarString("F_EsportazioneXML_NomeCedente")
            CognomeCedente.Text = LeggiVarString("F_EsportazioneXML_CognomeCedente")
            RegimeFiscaleCedente.SelectedIndex = TrovaPosizioneRegimeFiscaleInCombo(LeggiVarString("F_EsportazioneXML_RegimeFiscaleCedente"))
            If RegimeFiscaleCedente.Text = "" Then RegimeFiscaleCedente.Text = "RF01 - Ordinario"
            RegimeFiscale.Text = RegimeFiscaleCedente.Text
            RiferimentoAmministrazione.Text = LeggiVarString("F_EsportazioneXML_RiferimentoAmministrazione")
            IndirizzoCedente.Text = g_IndirizzoInseritoInConfigurazioni
            CapCedente.Text = g_CapInseritoInConfigurazioni
            ComuneCedente.Text = g_ComuneInseritoInConfigurazioni
            NazioneCedente.Text = "IT"
            IndirizzoStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_IndirizzoStabileOrganizzazione")
            CapStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_CapStabileOrganizzazione")
            ComuneStabileOrganizzazione.Text = LeggiVarString("F_EsportazioneXML_ComuneStabileOrganizzazione")
            NazioneStabileOrganizzazione.Text = UCase(LeggiVarString("F_EsportazioneXML_NazioneStabileOrganizzazione"))
            Ufficio.Text = LeggiVarString("F_EsportazioneXML_Ufficio")
            NumeroREA.Text = LeggiVarString("F_EsportazioneXML_NumeroREA")
            CapitaleSociale.Text = LeggiVarString("F_EsportazioneXML_CapitaleSociale")
            SocioUnico.Checked = Converti10((Val(LeggiVarString("F_EsportazioneXML_SocioUnico"))))
            InLiquidazione.Checked = Converti10((Val(LeggiVarString("F_EsportazioneXML_InLiquidazione"))))
            PersonaGiuridicaRappresentanteFiscale.Checked = Converti10((Val(LeggiVarString("F_EsportazioneXML_PersonaGiuridicaRappresentanteFiscale"))))
            PersonaFisicaRappresentanteFiscale.Checked = Converti10((Val(LeggiVarString("F_EsportazioneXML_PersonaFisicaRappresentanteFiscale"))))
            If PersonaGiuridicaRappresentanteFiscale.Checked = False And PersonaFisicaRappresentanteFiscale.Checked = False Then PersonaGiuridicaRappresentanteFiscale.Checked = True
            IDPaeseRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_IDPaeseRappresentanteFiscale")
            IDCodiceRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_IDCodiceRappresentanteFiscale")
            DenominazioneRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_DenominazioneRappresentanteFiscale")
            NomeRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_NomeRappresentanteFiscale")
            CognomeRappresentanteFiscale.Text = LeggiVarString("F_EsportazioneXML_CognomeRappresentanteFiscale")
            ' Art73 is read with LeggiVarInteger, so it needs no Val conversion, unlike the other
            ' flags in this branch.
            Art73.Checked = Converti10((LeggiVarInteger("F_EsportazioneXML_Art73")))
            CodiceCausalePagamentoRitenuta.Text = LeggiVarString("F_EsportazioneXML_CodiceCausalePagamentoRitenuta")
            CodiceCausalePagamentoEnasarco.Text = LeggiVarString("F_EsportazioneXML_CodiceCausalePagamentoEnasarco")

        End If

        Finally
        ' Runs after either branch, and also when an assignment above throws, so the reader never
        ' stays open on the shared connection.
        Query.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the index of the first combo item whose first four characters equal those of
    ''' TestoTMP, e.g. a stored value starting RF01 selects the item beginning RF01. When nothing
    ''' matches, the function returns the Integer default 0, so the caller selects the first item.
    ''' </summary>
    Public Function TrovaPosizioneRegimeFiscaleInCombo(TestoTMP As String) As Integer
        ' A failing comparison skips to the next statement instead of passing the error to the
        ' caller.
        On Error Resume Next
        Dim x As Integer

        For x = 0 To RegimeFiscaleCedente.Items.Count - 1
            ' Mid with start 1 and length 4 returns the whole string when it is shorter, so a
            ' two-character input is compared as just those two characters.
            If Mid(RegimeFiscaleCedente.Items(x), 1, 4) = Mid(TestoTMP, 1, 4) Then
                TrovaPosizioneRegimeFiscaleInCombo = x
                Exit Function
            End If
        Next x
        On Error GoTo 0

    End Function



End Class
