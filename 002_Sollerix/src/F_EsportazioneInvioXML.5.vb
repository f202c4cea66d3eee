Imports System.Net.Mime.MediaTypeNames
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing

Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the document with the given index into the form fields, derives the electronic-invoice
    ''' transmission data, then reloads the related grids. If no row matches, it starts a new
    ''' document and closes the form.
    ''' </summary>
    Public Sub CaricaDocumento(ByVal IndiceTMP As Long)

        Dim Comando As OleDbCommand = New OleDbCommand
        Dim Lettore As OleDbDataReader

        g_Comando = " select * from TabellaDocumenti where indice = " & IndiceTMP & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()


        If Lettore.HasRows = True Then
            Lettore.Read()

            ' Columns read without an IsDBNull check must never be NULL in the table, because
            ' converting DBNull to String throws here.
            TipoDocumento.Text = Lettore.Item("TipoDocumento")
            CodiceDocumento.Text = Lettore.Item("CodiceDocumento")
            ' This is called once the type and code fields hold this document's values and before
            ' the rest are filled. Anything it reads from those two fields sees the stored
            ' document.
            Call CaricaParametriDocumento()
            NumeroDocumento.Text = Lettore.Item("NumeroDocumento")
            DataDocumento.Text = Lettore.Item("DataDocumento")
            SerieDocumento.Text = Lettore.Item("SerieDocumento")
            Riferimento.Text = Lettore.Item("Riferimento")

            If Not (IsDBNull(Lettore.Item("DataRiferimento"))) Then DataRiferimento.Text = Lettore.Item("DataRiferimento") Else DataRiferimento.Text = ""
            If Not (IsDBNull(Lettore.Item("NumeroRiferimento"))) Then NumeroRiferimento.Text = Lettore.Item("NumeroRiferimento") Else NumeroRiferimento.Text = ""

            '''Anagrafica
            IndiceAnagrafica.Text = Lettore.Item("IndiceAnagrafica")
            CodiceAnagrafica.Text = Lettore.Item("CodiceAnagrafica")
            RagioneSociale.Text = Lettore.Item("RagioneSociale")
            Indirizzo.Text = Lettore.Item("Indirizzo")
            Cap.Text = Lettore.Item("Cap")

            Comune.Text = Lettore.Item("Comune")
            Provincia.Text = Lettore.Item("Provincia")
            CodiceFiscale.Text = Lettore.Item("CodiceFiscale")

            PartitaIva.Text = Lettore.Item("PartitaIva")
            Stato.Text = Trim(Lettore.Item("Stato"))
            CodiceBanca.Text = Lettore.Item("CodiceBanca")
            Banca.Text = Lettore.Item("Banca")
            Agenzia.Text = Lettore.Item("Agenzia")
            Iban.Text = Trim(Lettore.Item("Iban"))
            Bic.Text = Lettore.Item("Bic")
            CodicePagamento.Text = Lettore.Item("CodicePagamento")
            Pagamento.Text = Lettore.Item("Pagamento")

            ScadenzeAutomatiche.Checked = Converti10(Lettore.Item("ScadenzeAutomatiche"))
            ScadenzeManuali.Checked = Converti10(Lettore.Item("ScadenzeManuali"))

            RagioneSocialeDestinazione.Text = Lettore.Item("RagioneSocialeDestinazione")
            IndirizzoDestinazione.Text = Lettore.Item("IndirizzoDestinazione")
            CapDestinazione.Text = Lettore.Item("CapDestinazione")
            ComuneDestinazione.Text = Lettore.Item("ComuneDestinazione")
            ProvinciaDestinazione.Text = Lettore.Item("ProvinciaDestinazione")
            StatoDestinazione.Text = Lettore.Item("StatoDestinazione")

            DescrizioneSpese.Text = Lettore.Item("DescrizioneSpese")
            ImportoSpese.Text = FormatNumber(Lettore.Item("ImportoSpese"), g_DecimaliValuta)
            ' A zero amount is shown as an empty box rather than as a formatted zero.
            If ConvertiInNumero(ImportoSpese.Text) = 0 Then ImportoSpese.Text = ""
            IvaSpese.Text = Lettore.Item("IvaSpese")

            DescrizioneBollo.Text = Lettore.Item("DescrizioneBollo")
            If Not (IsDBNull(Lettore.Item("NumeroBollo"))) Then NumeroBollo.Text = Lettore.Item("NumeroBollo") Else NumeroBollo.Text = ""
            ImportoBollo.Text = FormatNumber(Lettore.Item("ImportoBollo"), g_DecimaliValuta)
            If Not (IsDBNull(Lettore.Item("IvaBollo"))) Then IvaBollo.Text = Lettore.Item("IvaBollo") Else IvaBollo.Text = ""
            If ConvertiInNumero(ImportoBollo.Text) = 0 Then ImportoBollo.Text = ""

            DescrizioneSottraiAggiungi.Text = Lettore.Item("DescrizioneSottraiAggiungi")
            ImportoSottraiAggiungi.Text = FormatNumber(Lettore.Item("ImportoSottraiAggiungi"), g_DecimaliValuta)
            If ConvertiInNumero(ImportoSottraiAggiungi.Text) = 0 Then ImportoSottraiAggiungi.Text = ""

            DescrizioneAcconto.Text = Lettore.Item("DescrizioneAcconto")
            If Not (IsDBNull(Lettore.Item("CodicePagamentoAcconto"))) Then CodicePagamentoAcconto.Text = Lettore.Item("CodicePagamentoAcconto") Else CodicePagamentoAcconto.Text = ""
            If Not (IsDBNull(Lettore.Item("PagamentoAcconto"))) Then PagamentoAcconto.Text = Lettore.Item("PagamentoAcconto") Else PagamentoAcconto.Text = ""
            ImportoAcconto.Text = FormatNumber(Lettore.Item("ImportoAcconto"), g_DecimaliValuta)
            If ConvertiInNumero(ImportoAcconto.Text) = 0 Then ImportoAcconto.Text = ""

            PercentualeRitenuta.Text = Lettore.Item("PercentualeRitenuta")
            If ConvertiInNumero(PercentualeRitenuta.Text) = 0 Then PercentualeRitenuta.Text = ""
            TotaleRitenuta.Text = FormatNumber(Lettore.Item("TotaleRitenuta"), g_DecimaliValuta)
            If ConvertiInNumero(TotaleRitenuta.Text) = 0 Then TotaleRitenuta.Text = ""
            AbilitaRitenuta.Checked = Converti10(Lettore.Item("AbilitaRitenuta"))

            ' Only the four totals get the euro suffix. The other amounts are plain numbers, so
            ' code that reads these totals back must strip the symbol.
            TotaleImponibile.Text = FormatNumber(Lettore.Item("TotaleImponibile"), g_DecimaliValuta) & " €"
            TotaleIva.Text = FormatNumber(Lettore.Item("TotaleIva"), g_DecimaliValuta) & " €"
            TotaleDocumento.Text = FormatNumber(Lettore.Item("TotaleDocumento"), g_DecimaliValuta) & " €"
            NettoDaPagare.Text = FormatNumber(Lettore.Item("NettoDaPagare"), g_DecimaliValuta) & " €"

            If Not (IsDBNull(Lettore.Item("TotaleImponibileRitenuta"))) Then TotaleImponibileRitenuta.Text = FormatNumber(Lettore.Item("TotaleImponibileRitenuta"), g_DecimaliValuta) Else TotaleImponibileRitenuta.Text = ""
            If ConvertiInNumero(TotaleImponibileRitenuta.Text) = 0 Then TotaleImponibileRitenuta.Text = ""

            If Not (IsDBNull(Lettore.Item("DescrizioneBancaCliente"))) Then DescrizioneBancaCliente.Text = Lettore.Item("DescrizioneBancaCliente") Else DescrizioneBancaCliente.Text = ""
            If Not (IsDBNull(Lettore.Item("AgenziaBancaCliente"))) Then AgenziaBancaCliente.Text = Lettore.Item("AgenziaBancaCliente") Else AgenziaBancaCliente.Text = ""
            If Not (IsDBNull(Lettore.Item("IbanBancaCliente"))) Then IbanBancaCliente.Text = Trim(Lettore.Item("IbanBancaCliente")) Else IbanBancaCliente.Text = ""
            If Not (IsDBNull(Lettore.Item("BicBancaCliente"))) Then BicBancaCliente.Text = Lettore.Item("BicBancaCliente") Else BicBancaCliente.Text = ""
            If Not (IsDBNull(Lettore.Item("NoteBancaCliente"))) Then NoteBancaCliente.Text = Lettore.Item("NoteBancaCliente") Else NoteBancaCliente.Text = ""

            If Not (IsDBNull(Lettore.Item("IvaInclusa"))) Then IvaInclusa.Checked = Converti10(Lettore.Item("IvaInclusa")) Else IvaInclusa.Checked = False

            If Not (IsDBNull(Lettore.Item("ProgressivoInvioFatturaPA"))) Then LabelProgressivoFE.Text = Lettore.Item("ProgressivoInvioFatturaPA") Else LabelProgressivoFE.Text = ""

            If Not (IsDBNull(Lettore.Item("DescrizioneSpeseIncasso"))) Then DescrizioneSpeseIncasso.Text = Lettore.Item("DescrizioneSpeseIncasso") Else DescrizioneSpeseIncasso.Text = ""
            If Not (IsDBNull(Lettore.Item("ImportoSpeseIncasso"))) Then ImportoSpeseIncasso.Text = FormatNumber(Lettore.Item("ImportoSpeseIncasso"), g_DecimaliValuta) Else ImportoSpeseIncasso.Text = ""
            If ConvertiInNumero(ImportoSpeseIncasso.Text) = 0 Then ImportoSpeseIncasso.Text = ""
            If Not (IsDBNull(Lettore.Item("CodiceIvaSpeseIncasso"))) Then CodiceIvaSpeseIncasso.Text = Lettore.Item("CodiceIvaSpeseIncasso") Else CodiceIvaSpeseIncasso.Text = ""

            PercentualeCalcoloRitenuta.Text = Lettore.Item("PercentualeCalcoloRitenuta")
            ' Unlike the other numeric fields, a zero or empty calculation base falls back to 100
            ' instead of blank: a stored 0 shows as 100.
            If ConvertiInNumero(PercentualeCalcoloRitenuta.Text) = 0 Then PercentualeCalcoloRitenuta.Text = 100

            ' The value is upper-cased and wrapped in literal double quotes, e.g. differita
            ' becomes "DIFFERITA" with the quotes kept in the text. NULL gives "IMMEDIATA" in
            ' quotes.
            If Not (IsDBNull(Lettore.Item("EsigibilitaIva"))) Then EsigibilitaIva.Text = """" & UCase(Lettore.Item("EsigibilitaIva")) & """" Else EsigibilitaIva.Text = """IMMEDIATA"""

            If Not (IsDBNull(Lettore.Item("SplitPayment"))) Then SplitPayment.Checked = Converti10(Lettore.Item("SplitPayment")) Else SplitPayment.Checked = False
            If Not (IsDBNull(Lettore.Item("RiBaPagamentoManuale"))) Then RiBaPagamentoManuale.Checked = Converti10(Lettore.Item("RiBaPagamentoManuale")) Else RiBaPagamentoManuale.Checked = False
            If Not (IsDBNull(Lettore.Item("BonificoPagamentoManuale"))) Then BonificoPagamentoManuale.Checked = Converti10(Lettore.Item("BonificoPagamentoManuale")) Else BonificoPagamentoManuale.Checked = False

            If Not (IsDBNull(Lettore.Item("TipoSottraiAggiungi"))) Then TipoSottraiAggiungi.Text = Lettore.Item("TipoSottraiAggiungi") Else TipoSottraiAggiungi.Text = ""
            If Not (IsDBNull(Lettore.Item("RitenutaSuSpese"))) Then RitenutaSuSpese.Checked = Converti10(Lettore.Item("RitenutaSuSpese")) Else RitenutaSuSpese.Checked = False
            If Not (IsDBNull(Lettore.Item("Altro"))) Then Altro.Text = Lettore.Item("Altro") Else Altro.Text = ""

            If Not (IsDBNull(Lettore.Item("PercentualeEnasarco"))) Then PercentualeEnasarco.Text = Lettore.Item("PercentualeEnasarco") Else PercentualeEnasarco.Text = ""
            If ConvertiInNumero(PercentualeEnasarco.Text) = 0 Then PercentualeEnasarco.Text = ""
            If Not (IsDBNull(Lettore.Item("TotaleEnasarco"))) Then TotaleEnasarco.Text = FormatNumber(Lettore.Item("TotaleEnasarco"), g_DecimaliValuta) Else TotaleEnasarco.Text = ""
            If ConvertiInNumero(TotaleEnasarco.Text) = 0 Then TotaleEnasarco.Text = ""
            If Not (IsDBNull(Lettore.Item("AbilitaEnasarco"))) Then AbilitaEnasarco.Checked = Converti10(Lettore.Item("AbilitaEnasarco")) Else AbilitaEnasarco.Checked = False
            If Not (IsDBNull(Lettore.Item("TotaleImponibileEnasarco"))) Then TotaleImponibileEnasarco.Text = FormatNumber(Lettore.Item("TotaleImponibileEnasarco"), g_DecimaliValuta) Else TotaleImponibileEnasarco.Text = ""
            If ConvertiInNumero(TotaleImponibileEnasarco.Text) = 0 Then TotaleImponibileEnasarco.Text = ""

            If Not (IsDBNull(Lettore.Item("PercentualeCalcoloEnasarco"))) Then PercentualeCalcoloEnasarco.Text = Lettore.Item("PercentualeCalcoloEnasarco") Else PercentualeCalcoloEnasarco.Text = ""
            ' Same fallback as the withholding base: zero or empty shows as 100.
            If ConvertiInNumero(PercentualeCalcoloEnasarco.Text) = 0 Then PercentualeCalcoloEnasarco.Text = 100

            ' When the field is hidden it is not loaded, so it keeps the text left by a previous
            ' document.
            If DataRiferimentoEnasarco.Visible = True Then
                If Not (IsDBNull(Lettore.Item("DataRiferimentoEnasarco"))) Then DataRiferimentoEnasarco.Text = Lettore.Item("DataRiferimentoEnasarco") Else DataRiferimentoEnasarco.Text = ""
            End If

            If Not (IsDBNull(Lettore.Item("CodiceUfficio"))) Then CodiceUfficio.Text = Lettore.Item("CodiceUfficio") Else CodiceUfficio.Text = ""
            If Not (IsDBNull(Lettore.Item("PEC"))) Then PEC.Text = Lettore.Item("PEC") Else PEC.Text = ""

            If Not (IsDBNull(Lettore.Item("ProgressivoInvioFEInviato"))) Then LabelProgressivoInvioFEInviato.Text = Lettore.Item("ProgressivoInvioFEInviato") Else LabelProgressivoInvioFEInviato.Text = ""

            If Not (IsDBNull(Lettore.Item("Cognome"))) Then Cognome.Text = Lettore.Item("Cognome") Else Cognome.Text = ""
            If Not (IsDBNull(Lettore.Item("Nome"))) Then Nome.Text = Lettore.Item("Nome") Else Nome.Text = ""

            ' An unrecognised non-null value leaves all three options as they were. NULL checks
            ' only AziendaPrivata and does not clear the other two.
            If Not (IsDBNull(Lettore.Item("TipoAnagrafica"))) Then
                Select Case Lettore.Item("TipoAnagrafica")
                    Case "AziendaPrivata"
                        AziendaPrivata.Checked = True
                        UtentePrivato.Checked = False
                        PubblicaAmministrazione.Checked = False
                    Case "UtentePrivato"
                        UtentePrivato.Checked = True
                        AziendaPrivata.Checked = False
                        PubblicaAmministrazione.Checked = False
                    Case "PubblicaAmministrazione"
                        PubblicaAmministrazione.Checked = True
                        AziendaPrivata.Checked = False
                        UtentePrivato.Checked = False
                End Select
            Else
                AziendaPrivata.Checked = True
            End If

            If Not (IsDBNull(Lettore.Item("AbilitaScontoNettoDaPagare"))) Then AbilitaScontoNettoDaPagare.Checked = Converti10(Lettore.Item("AbilitaScontoNettoDaPagare")) Else AbilitaScontoNettoDaPagare.Checked = False
            If Not (IsDBNull(Lettore.Item("PercentualeScontoNettoDaPagare"))) Then PercentualeScontoNettoDaPagare.Text = Lettore.Item("PercentualeScontoNettoDaPagare") Else PercentualeScontoNettoDaPagare.Text = ""
            If ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) = 0 Then PercentualeScontoNettoDaPagare.Text = ""

            If Not (IsDBNull(Lettore.Item("CodiceDestinazione"))) Then CodiceDestinazione.Text = Lettore.Item("CodiceDestinazione") Else CodiceDestinazione.Text = ""
            If Not (IsDBNull(Lettore.Item("CausaleFE"))) Then CausaleDocumento.Text = Lettore.Item("CausaleFE") Else CausaleDocumento.Text = ""

            If Not (IsDBNull(Lettore.Item("TipoDato"))) Then TipoDato.Text = Lettore.Item("TipoDato") Else TipoDato.Text = ""
            If Not (IsDBNull(Lettore.Item("RiferimentoTesto"))) Then RiferimentoTesto.Text = Lettore.Item("RiferimentoTesto") Else RiferimentoTesto.Text = ""
            If Not (IsDBNull(Lettore.Item("RiferimentoNumero"))) Then
                RiferimentoNumero.Text = FormatNumber(Lettore.Item("RiferimentoNumero"), g_DecimaliValuta)
                If ConvertiInNumeroPerDB(RiferimentoNumero.Text) = 0 Then
                    RiferimentoNumero.Text = ""
                End If
            Else
                RiferimentoNumero.Text = ""
            End If
            If Not (IsDBNull(Lettore.Item("RiferimentoData"))) Then RiferimentoData.Text = Lettore.Item("RiferimentoData") Else RiferimentoData.Text = ""

            TrasportoAMezzoDi.Text = Lettore.Item("TrasportoAMezzoDi")
            If Not (IsDBNull(Lettore.Item("DataInizioTrasporto"))) Then DataInizioTrasporto.Text = Lettore.Item("DataInizioTrasporto") Else DataInizioTrasporto.Text = ""
            OraInizioTrasporto.Text = Lettore.Item("OraInizioTrasporto")
            Causale.Text = Lettore.Item("Causale")
            If Not (IsDBNull(Lettore.Item("Porto"))) Then Porto.Text = Lettore.Item("Porto") Else Porto.Text = ""
            Aspetto.Text = Lettore.Item("Aspetto")
            Colli.Text = Lettore.Item("Colli")
            If ConvertiInNumero(Colli.Text) = 0 Then Colli.Text = ""
            Peso.Text = Lettore.Item("Peso")
            If ConvertiInNumero(Peso.Text) = 0 Then Peso.Text = ""

            If Not (IsDBNull(Lettore.Item("UMPeso"))) Then UMPeso.Text = Lettore.Item("UMPeso") Else UMPeso.Text = ""

            CodiceAutomezzo.Text = Lettore.Item("CodiceAutomezzo")
            DescrizioneAutomezzo.Text = Lettore.Item("DescrizioneAutomezzo")
            Modello.Text = Lettore.Item("Modello")
            Targa.Text = Lettore.Item("Targa")
            Proprietario.Text = Lettore.Item("Proprietario")

            IndiceVettore.Text = Lettore.Item("IndiceVettore")
            CodiceVettore.Text = Lettore.Item("CodiceVettore")
            RagioneSocialeVettore.Text = Lettore.Item("RagioneSocialeVettore")
            IndirizzoVettore.Text = Lettore.Item("IndirizzoVettore")
            CapVettore.Text = Lettore.Item("CapVettore")

            ComuneVettore.Text = Lettore.Item("ComuneVettore")
            ProvinciaVettore.Text = Lettore.Item("ProvinciaVettore")
            PartitaIvaVettore.Text = Lettore.Item("PartitaIvaVettore")
            NumeroIscrizioneAlboVettore.Text = Lettore.Item("NumeroIscrizioneAlboVettore")

            If Not (IsDBNull(Lettore.Item("ModelloX"))) Then ModelloX.Checked = Converti10(Lettore.Item("ModelloX")) Else ModelloX.Checked = False

        Else
            ' The reader is closed before NuovoDocumento runs. Closing it again after the If has
            ' no effect on a closed reader, and the statements after Me.Close still execute.
            Lettore.Close()
            Call NuovoDocumento()
            Me.Close()
        End If
        Lettore.Close()

        ' The prefix check ignores case: "it01234567890" becomes "01234567890". Only an IT prefix
        ' is removed.
        If UCase(Mid$(PartitaIva.Text, 1, 2)) = "IT" Then PartitaIva.Text = Mid$(PartitaIva.Text, 3, Len(PartitaIva.Text) - 2)

        ' And binds tighter than Or, so this reads as Italia, or Italy, or (empty and code not
        ' "XXXXXXX"). "Italia" becomes "IT" even when the code is "XXXXXXX", but an empty country
        ' stays empty when the code is "XXXXXXX".
        If UCase(Stato.Text) = UCase("Italia") Or UCase(Stato.Text) = UCase("Italy") Or Stato.Text = "" And CodiceUfficio.Text <> "XXXXXXX" Then Stato.Text = "IT"
        ' This must run after the country fix above. Otherwise an empty Italian country would
        ' still be empty here and would get the "XXXXXXX" code.
        If CodiceUfficio.Text = "" And Stato.Text <> "IT" Then CodiceUfficio.Text = "XXXXXXX"
        ' A "XXXXXXX" code, whether stored or set just above, forces both postal codes to "00000"
        ' and overwrites the stored values.
        If CodiceUfficio.Text = "XXXXXXX" Then
            Cap.Text = "00000"
            CapDestinazione.Text = "00000"
        End If


        ' The progressive number feeds both the transmission field and the third block of the file
        ' name, so the two always match.
        NomeFileBlocco01.Text = "IT"
        NomeFileBlocco02.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        ProgressivoInvioTrasmissione.Text = LabelProgressivoFE.Text
        NomeFileBlocco03.Text = LabelProgressivoFE.Text

        IDPaeseTrasmittente.Text = "IT"
        IDCodiceTrasmittente.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        TipoDocumentoFE.Text = TipoDocumentoFatturaElettronica.Text

        ' The three blocks run in this order, so a simplified invoice overrides the PA or private
        ' format. If none of the options is checked, the format, code and PEC keep whatever they
        ' held before.
        If PubblicaAmministrazione.Checked = True Then
            FormatoTrasmissione.Text = "FPA12"
            ' MaxLength limits only what the user types. CodiceUfficio is copied in full even when
            ' it is longer than 6 or 7 characters.
            CodiceDestinatarioTrasmissione.MaxLength = 6
            CodiceDestinatarioTrasmissione.Text = CodiceUfficio.Text
            PECDestinatario.Text = ""
        End If

        If AziendaPrivata.Checked = True Or UtentePrivato.Checked = True Then
            FormatoTrasmissione.Text = "FPR12"
            CodiceDestinatarioTrasmissione.MaxLength = 7
            CodiceDestinatarioTrasmissione.Text = CodiceUfficio.Text
            PECDestinatario.Text = PEC.Text
        End If

        If FatturaSemplificata.Checked = True Then
            FormatoTrasmissione.Text = "FSM10"
            CodiceDestinatarioTrasmissione.MaxLength = 7
            CodiceDestinatarioTrasmissione.Text = CodiceUfficio.Text
            PECDestinatario.Text = PEC.Text
        End If

        If FatturaSemplificata.Checked = True Then
            EsportaRigheDescrittive.Checked = False
            EsportaRigheDescrittive.Enabled = False
            GroupBox8.Enabled = False
        Else
            EsportaRigheDescrittive.Enabled = True
            GroupBox8.Enabled = True
        End If

        ' This runs after the simplified-invoice block, so it sets the checked state in every
        ' case, even while the box is disabled.
        If g_InviaEsportaFattura <> "" Then EsportaRigheDescrittive.Checked = Converti10(LeggiVarInteger("F_EsportazioneXML_EsportaRigheDescrittive")) Else EsportaRigheDescrittive.Checked = My.Forms.F_Documenti.EsportaInXMLRigheDescrittive

        ' The label setting is stored per customer code. With no code, or with nothing saved, the
        ' label falls back to CodArt.
        If CodiceAnagrafica.Text <> "" Then EtichettaCodiceArticoloCliente.Text = LeggiVarString("F_EsportazioneXML_EtichettaCodiceArticoloCliente_" & CodiceAnagrafica.Text)
        If EtichettaCodiceArticoloCliente.Text = "" Then EtichettaCodiceArticoloCliente.Text = "CodArt"

        '''Aggiornamento email anagrafica
        EmailPresaVisione.Text = PulisciStringaDaCaratteriSpeciali(TrovaEmailAnagrafica(CodiceAnagrafica.Text))

        Call CaricaDatiVariAnagrafica()

        ' The grids are refreshed before the checks below, which read the row counts of the
        ' reference grids.
        Call AggiornaGrigliaRighe(IndiceTMP)
        Call AggiornaDocumentiDiRiferimento(IndiceTMP)
        Call AggiornaGrigliaAltriDati(IndiceTMP)
        Call AggiornaScadenze(IndiceTMP)
        Call AggiornaGrigliaIva(IndiceTMP)
        Call AggiornaGrigliaRiferimentiDocumenti(IndiceTMP)
        Call AggiornaGrigliaCollegamentiRigheRiferimentiDocumenti(IndiceTMP)

        'Fattura di conto terzi
        If FatturaContoTerzi.Checked = True Or FatturaIntegrazione.Checked = True Then
            If FatturaContoTerzi.Checked = True Then
                GroupBox7.Enabled = False
                GroupBox8.Enabled = False
            Else
                GroupBox7.Enabled = True
                GroupBox8.Enabled = True
            End If
            GroupBox18.Enabled = False
            RegimeFiscale.Enabled = True
            Call CaricaDatiFatturaContoTerzi_Integrazione()
        Else
            GroupBox7.Enabled = True
            GroupBox8.Enabled = True
            GroupBox18.Enabled = True
            RegimeFiscale.Enabled = False

            ' A reference to the invoice is added automatically only when there are no document
            ' references yet, exactly one reference row exists, its fourth column contains
            ' FATTURA, and the type is a credit note.
            If DocumentoDaTerzi.Checked = False And CreaDebito.Checked = True Then
                If GrigliaRiferimentiDocumenti.RowCount = 0 Then
                    If GrigliaRiferimenti.RowCount = 1 Then
                        If UCase(GrigliaRiferimenti.Rows(0).Cells(3).FormattedValue).ToString.Contains("FATTURA") = True And UCase(TipoDocumento.Text).Contains("NOTA DI CREDITO") Then
                            Call InserisciRiferimentoFatturaSeNotaDiCredito()
                        End If
                    End If
                End If
            End If

            '''DDT COLLEGATO
            If GrigliaRiferimenti.RowCount > 0 And GrigliaRiferimentiDocumenti.RowCount = 0 Then
                Dim Indice As Integer
                ' The first row whose fourth column is DDT or D.D.T., in any case, enables the
                ' import and stops the loop. Nothing here disables the button again when no such
                ' row exists.
                For Indice = 0 To GrigliaRiferimenti.RowCount - 1
                    If UCase(GrigliaRiferimenti.Rows(Indice).Cells(3).FormattedValue) = "DDT" Or UCase(GrigliaRiferimenti.Rows(Indice).Cells(3).FormattedValue) = "D.D.T." Then
                        ImportaDDT.Enabled = True
                        ImportaDDT.Font = New Font("Arial", 9, FontStyle.Bold)
                        ImportaDDT.Text = "Importa rif. DDT da fattura"
                        Exit For
                    End If
                Next
            End If
        End If

        ' DenominazioneCedente is not set in this method, so the label shows whatever it held when
        ' loading began.
        LabelRegimeFiscale.Text = "(" & DenominazioneCedente.Text & ")"

        If AbilitaScontoNettoDaPagare.Checked = True Then
            Call ValorizzaLabelBaseDiScontoNettoDaPagare()
        Else
            ' With the discount disabled, the label shows zero in the currency format, e.g. 0,00 €
            ' with two decimals.
            LabelNettoDaPagare.Text = FormatNumber(0, g_DecimaliValuta) & " €"
        End If

        ' The error check runs last so it sees every field, grid and enabled state set above.
        Call ControllaErrori()
    End Sub
End Class
