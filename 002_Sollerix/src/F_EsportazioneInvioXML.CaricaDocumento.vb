' Loads one saved document into the electronic-invoice export form, by its index in
' TabellaDocumenti, and prepares the transmission header. CaricaDocumento reads the header row and
' blanks zero amounts. It then normalizes the country, VAT number and office code, picks the
' transmission format and calls the grid loaders. Each loader rebuilds its columns and refills
' them from one table through a positional OleDb parameter. The grids must be filled before the
' reference checks, the conto-terzi branch and ValorizzaLabelBaseDiScontoNettoDaPagare, because
' all three read cells by position. ControllaErrori runs last, once every field holds its loaded
' value.
Imports System.Net.Mime.MediaTypeNames
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing

Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IndiceTMP is the Indice of the TabellaDocumenti row to show. When no row matches,
    ''' NuovoDocumento runs and the form is asked to close.
    ''' </summary>
    Public Sub CaricaDocumento(ByVal IndiceTMP As Long)

        Dim Comando As OleDbCommand = New OleDbCommand
        Dim Lettore As OleDbDataReader

        ' The index is a Long, so the concatenated text carries only a number literal. The query
        ' text is also left in the shared g_Comando.
        g_Comando = " select * from TabellaDocumenti where indice = " & IndiceTMP & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()


        ' Only the first row is read, since Indice selects a single document.
        If Lettore.HasRows = True Then
            Lettore.Read()

            ' Columns read without an IsDBNull check must hold a value. Converting DBNull to
            ' String for a Text property raises an error and stops the load.
            TipoDocumento.Text = Lettore.Item("TipoDocumento")
            CodiceDocumento.Text = Lettore.Item("CodiceDocumento")
            ' This runs as soon as TipoDocumento and CodiceDocumento are set, and before any other
            ' field is filled.
            Call CaricaParametriDocumento()
            NumeroDocumento.Text = Lettore.Item("NumeroDocumento")
            DataDocumento.Text = Lettore.Item("DataDocumento")
            SerieDocumento.Text = Lettore.Item("SerieDocumento")
            Riferimento.Text = Lettore.Item("Riferimento")

            ' Nullable columns follow this pattern throughout, so a null gives an empty box
            ' instead of an error.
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
            ' Stato and Iban are trimmed, so padding stored in the column does not reach the
            ' country comparison further down or the IBAN box.
            Stato.Text = Trim(Lettore.Item("Stato"))
            CodiceBanca.Text = Lettore.Item("CodiceBanca")
            Banca.Text = Lettore.Item("Banca")
            Agenzia.Text = Lettore.Item("Agenzia")
            Iban.Text = Trim(Lettore.Item("Iban"))
            Bic.Text = Lettore.Item("Bic")
            CodicePagamento.Text = Lettore.Item("CodicePagamento")
            Pagamento.Text = Lettore.Item("Pagamento")

            ' Stored flags pass through Converti10 to become the checked state of the boxes.
            ScadenzeAutomatiche.Checked = Converti10(Lettore.Item("ScadenzeAutomatiche"))
            ScadenzeManuali.Checked = Converti10(Lettore.Item("ScadenzeManuali"))

            RagioneSocialeDestinazione.Text = Lettore.Item("RagioneSocialeDestinazione")
            IndirizzoDestinazione.Text = Lettore.Item("IndirizzoDestinazione")
            CapDestinazione.Text = Lettore.Item("CapDestinazione")
            ComuneDestinazione.Text = Lettore.Item("ComuneDestinazione")
            ProvinciaDestinazione.Text = Lettore.Item("ProvinciaDestinazione")
            StatoDestinazione.Text = Lettore.Item("StatoDestinazione")

            DescrizioneSpese.Text = Lettore.Item("DescrizioneSpese")
            ' Amounts are formatted with g_DecimaliValuta decimals and then blanked when they read
            ' back as zero. With two decimals, a stored 0 becomes 0.00 in the current culture's
            ' format, converts back to 0, and leaves the box empty instead of showing a zero
            ' amount.
            ImportoSpese.Text = FormatNumber(Lettore.Item("ImportoSpese"), g_DecimaliValuta)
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

            ' Percentages are shown as stored, with no fixed decimals, and blanked when zero.
            PercentualeRitenuta.Text = Lettore.Item("PercentualeRitenuta")
            If ConvertiInNumero(PercentualeRitenuta.Text) = 0 Then PercentualeRitenuta.Text = ""
            TotaleRitenuta.Text = FormatNumber(Lettore.Item("TotaleRitenuta"), g_DecimaliValuta)
            If ConvertiInNumero(TotaleRitenuta.Text) = 0 Then TotaleRitenuta.Text = ""
            AbilitaRitenuta.Checked = Converti10(Lettore.Item("AbilitaRitenuta"))

            ' These four totals keep a trailing " €" in the box, unlike the other amounts. They
            ' are also shown even when zero.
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

            ' ProgressivoInvioFatturaPA fills LabelProgressivoFE, which later becomes both the
            ' transmission progressive and the third file-name block.
            If Not (IsDBNull(Lettore.Item("ProgressivoInvioFatturaPA"))) Then LabelProgressivoFE.Text = Lettore.Item("ProgressivoInvioFatturaPA") Else LabelProgressivoFE.Text = ""

            If Not (IsDBNull(Lettore.Item("DescrizioneSpeseIncasso"))) Then DescrizioneSpeseIncasso.Text = Lettore.Item("DescrizioneSpeseIncasso") Else DescrizioneSpeseIncasso.Text = ""
            If Not (IsDBNull(Lettore.Item("ImportoSpeseIncasso"))) Then ImportoSpeseIncasso.Text = FormatNumber(Lettore.Item("ImportoSpeseIncasso"), g_DecimaliValuta) Else ImportoSpeseIncasso.Text = ""
            If ConvertiInNumero(ImportoSpeseIncasso.Text) = 0 Then ImportoSpeseIncasso.Text = ""
            If Not (IsDBNull(Lettore.Item("CodiceIvaSpeseIncasso"))) Then CodiceIvaSpeseIncasso.Text = Lettore.Item("CodiceIvaSpeseIncasso") Else CodiceIvaSpeseIncasso.Text = ""

            ' A zero calculation percentage becomes 100, meaning the whole base. For example, a
            ' 20% rate with a share of 100 on a base of 1000 gives 1000/100*100/100*20 = 200.
            PercentualeCalcoloRitenuta.Text = Lettore.Item("PercentualeCalcoloRitenuta")
            If ConvertiInNumero(PercentualeCalcoloRitenuta.Text) = 0 Then PercentualeCalcoloRitenuta.Text = 100

            ' The VAT chargeability is stored upper-cased and wrapped in literal double quotes. A
            ' stored "differita" shows as "DIFFERITA" with its quotes, and a null gives the quoted
            ' IMMEDIATA default.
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
            If ConvertiInNumero(PercentualeCalcoloEnasarco.Text) = 0 Then PercentualeCalcoloEnasarco.Text = 100

            ' The Enasarco reference date is loaded only when its box is visible. Otherwise the
            ' box keeps whatever text it already had.
            If DataRiferimentoEnasarco.Visible = True Then
                If Not (IsDBNull(Lettore.Item("DataRiferimentoEnasarco"))) Then DataRiferimentoEnasarco.Text = Lettore.Item("DataRiferimentoEnasarco") Else DataRiferimentoEnasarco.Text = ""
            End If

            If Not (IsDBNull(Lettore.Item("CodiceUfficio"))) Then CodiceUfficio.Text = Lettore.Item("CodiceUfficio") Else CodiceUfficio.Text = ""
            If Not (IsDBNull(Lettore.Item("PEC"))) Then PEC.Text = Lettore.Item("PEC") Else PEC.Text = ""

            If Not (IsDBNull(Lettore.Item("ProgressivoInvioFEInviato"))) Then LabelProgressivoInvioFEInviato.Text = Lettore.Item("ProgressivoInvioFEInviato") Else LabelProgressivoInvioFEInviato.Text = ""

            If Not (IsDBNull(Lettore.Item("Cognome"))) Then Cognome.Text = Lettore.Item("Cognome") Else Cognome.Text = ""
            If Not (IsDBNull(Lettore.Item("Nome"))) Then Nome.Text = Lettore.Item("Nome") Else Nome.Text = ""

            ' A value other than the three names leaves all three buttons as they were. Only a
            ' null forces AziendaPrivata.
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
            ' The CausaleFE column goes into CausaleDocumento. Causale is a different box, filled
            ' from the transport column further down.
            If Not (IsDBNull(Lettore.Item("CausaleFE"))) Then CausaleDocumento.Text = Lettore.Item("CausaleFE") Else CausaleDocumento.Text = ""

            If Not (IsDBNull(Lettore.Item("TipoDato"))) Then TipoDato.Text = Lettore.Item("TipoDato") Else TipoDato.Text = ""
            If Not (IsDBNull(Lettore.Item("RiferimentoTesto"))) Then RiferimentoTesto.Text = Lettore.Item("RiferimentoTesto") Else RiferimentoTesto.Text = ""
            ' Here the zero test uses ConvertiInNumeroPerDB rather than ConvertiInNumero, applied
            ' to the text just formatted with g_DecimaliValuta.
            If Not (IsDBNull(Lettore.Item("RiferimentoNumero"))) Then
                RiferimentoNumero.Text = FormatNumber(Lettore.Item("RiferimentoNumero"), g_DecimaliValuta)
                If ConvertiInNumeroPerDB(RiferimentoNumero.Text) = 0 Then
                    RiferimentoNumero.Text = ""
                End If
            Else
                RiferimentoNumero.Text = ""
            End If
            If Not (IsDBNull(Lettore.Item("RiferimentoData"))) Then RiferimentoData.Text = Lettore.Item("RiferimentoData") Else RiferimentoData.Text = ""

            ' The transport, vehicle and carrier columns without a null check must hold a value,
            ' just like the header columns above.
            TrasportoAMezzoDi.Text = Lettore.Item("TrasportoAMezzoDi")
            If Not (IsDBNull(Lettore.Item("DataInizioTrasporto"))) Then DataInizioTrasporto.Text = Lettore.Item("DataInizioTrasporto") Else DataInizioTrasporto.Text = ""
            OraInizioTrasporto.Text = Lettore.Item("OraInizioTrasporto")
            Causale.Text = Lettore.Item("Causale")
            If Not (IsDBNull(Lettore.Item("Porto"))) Then Porto.Text = Lettore.Item("Porto") Else Porto.Text = ""
            Aspetto.Text = Lettore.Item("Aspetto")
            Colli.Text = Lettore.Item("Colli")
            ' Packages and weight are copied as stored, without currency formatting, and blanked
            ' when zero.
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
            ' The reader is closed before NuovoDocumento runs, and then the form is asked to
            ' close. Execution then carries on past End If, through the steps that follow.
            Lettore.Close()
            Call NuovoDocumento()
            Me.Close()
        End If
        ' This closes the reader before the grid loaders open their own readers on ConnessioneDB.
        Lettore.Close()

        ' An IT prefix, in any case, is removed from the VAT number. "it01234567890" (13
        ' characters) becomes Mid$(..., 3, 11) = "01234567890". This runs before
        ' CaricaDatiFatturaContoTerzi_Integrazione, which keys its saved settings by the bare
        ' number.
        If UCase(Mid$(PartitaIva.Text, 1, 2)) = "IT" Then PartitaIva.Text = Mid$(PartitaIva.Text, 3, Len(PartitaIva.Text) - 2)

        ' And binds tighter than Or, so the test reads: Italia, Or Italy, Or (empty And office
        ' code not XXXXXXX). Any case of Italia or Italy becomes IT. An empty country becomes IT
        ' only when the office code is not XXXXXXX.
        If UCase(Stato.Text) = UCase("Italia") Or UCase(Stato.Text) = UCase("Italy") Or Stato.Text = "" And CodiceUfficio.Text <> "XXXXXXX" Then Stato.Text = "IT"
        ' A non-Italian party with no office code gets XXXXXXX. With that code, both postal codes
        ' are forced to 00000, whatever was loaded.
        If CodiceUfficio.Text = "" And Stato.Text <> "IT" Then CodiceUfficio.Text = "XXXXXXX"
        If CodiceUfficio.Text = "XXXXXXX" Then
            Cap.Text = "00000"
            CapDestinazione.Text = "00000"
        End If


        ' The file-name blocks and the transmitter identity both use the country IT and the
        ' upper-cased fiscal code from the configuration. The transmission progressive and the
        ' third name block both copy LabelProgressivoFE.
        NomeFileBlocco01.Text = "IT"
        NomeFileBlocco02.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        ProgressivoInvioTrasmissione.Text = LabelProgressivoFE.Text
        NomeFileBlocco03.Text = LabelProgressivoFE.Text

        IDPaeseTrasmittente.Text = "IT"
        IDCodiceTrasmittente.Text = UCase(g_CodiceFiscaleInseritoInConfigurazioni)
        TipoDocumentoFE.Text = TipoDocumentoFatturaElettronica.Text

        ' The three blocks run in order and the last matching one wins. PA gives FPA12, a
        ' MaxLength of 6 and no PEC. A private company or private user gives FPR12, 7 and the
        ' party's PEC. FatturaSemplificata then overrides either with FSM10. If no block matches,
        ' FormatoTrasmissione keeps its previous text.
        If PubblicaAmministrazione.Checked = True Then
            FormatoTrasmissione.Text = "FPA12"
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

        ' Simplified invoices cannot export descriptive rows, so the box is unchecked and locked.
        ' GroupBox8 is set again in the conto-terzi block below, and that later assignment is the
        ' one that stays.
        If FatturaSemplificata.Checked = True Then
            EsportaRigheDescrittive.Checked = False
            EsportaRigheDescrittive.Enabled = False
            GroupBox8.Enabled = False
        Else
            EsportaRigheDescrittive.Enabled = True
            GroupBox8.Enabled = True
        End If

        ' When g_InviaEsportaFattura is set, the choice comes from the saved form setting.
        ' Otherwise it comes from the flag on F_Documenti.
        If g_InviaEsportaFattura <> "" Then EsportaRigheDescrittive.Checked = Converti10(LeggiVarInteger("F_EsportazioneXML_EsportaRigheDescrittive")) Else EsportaRigheDescrittive.Checked = My.Forms.F_Documenti.EsportaInXMLRigheDescrittive

        ' The article-code label is saved per customer code. With no customer, or no saved value,
        ' it falls back to CodArt.
        If CodiceAnagrafica.Text <> "" Then EtichettaCodiceArticoloCliente.Text = LeggiVarString("F_EsportazioneXML_EtichettaCodiceArticoloCliente_" & CodiceAnagrafica.Text)
        If EtichettaCodiceArticoloCliente.Text = "" Then EtichettaCodiceArticoloCliente.Text = "CodArt"

        '''Aggiornamento email anagrafica
        EmailPresaVisione.Text = PulisciStringaDaCaratteriSpeciali(TrovaEmailAnagrafica(CodiceAnagrafica.Text))

        ' This runs after CodiceAnagrafica and the email box have been set.
        Call CaricaDatiVariAnagrafica()

        ' Order matters here. Righe, GrigliaRiferimenti, GrigliaIvaDocumento and
        ' GrigliaRiferimentiDocumenti must be filled before the checks below and the net-payable
        ' computation read their rows.
        Call AggiornaGrigliaRighe(IndiceTMP)
        Call AggiornaDocumentiDiRiferimento(IndiceTMP)
        Call AggiornaGrigliaAltriDati(IndiceTMP)
        Call AggiornaScadenze(IndiceTMP)
        Call AggiornaGrigliaIva(IndiceTMP)
        Call AggiornaGrigliaRiferimentiDocumenti(IndiceTMP)
        Call AggiornaGrigliaCollegamentiRigheRiferimentiDocumenti(IndiceTMP)

        'Fattura di conto terzi
        If FatturaContoTerzi.Checked = True Or FatturaIntegrazione.Checked = True Then
            ' Conto terzi locks GroupBox7 and GroupBox8, while integration keeps them open. Both
            ' lock GroupBox18, unlock RegimeFiscale and move the party into the cedente fields.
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

            ' This applies when the document is not from third parties, CreaDebito is checked and
            ' no reference has been entered. If the document comes from exactly one origin whose
            ' type contains FATTURA, and its own type contains NOTA DI CREDITO,
            ' InserisciRiferimentoFatturaSeNotaDiCredito runs. With two or more origin rows
            ' nothing happens.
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
                ' This runs only when there are origin rows and no references yet. The first
                ' origin of type DDT or D.D.T., in any case, enables ImportaDDT with a bold
                ' caption and ends the scan. With no DDT, the button stays as it was.
                Dim Indice As Integer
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

        ' In the conto-terzi or integration case, DenominazioneCedente has just been filled from
        ' RagioneSociale, so the label shows the party. Otherwise it shows whatever the cedente
        ' box already held.
        LabelRegimeFiscale.Text = "(" & DenominazioneCedente.Text & ")"

        ' With the discount off, the label shows zero, formatted with the currency decimals and
        ' the euro sign.
        If AbilitaScontoNettoDaPagare.Checked = True Then
            Call ValorizzaLabelBaseDiScontoNettoDaPagare()
        Else
            LabelNettoDaPagare.Text = FormatNumber(0, g_DecimaliValuta) & " €"
        End If

        ' This runs last so the checks see the fully loaded fields and grids.
        Call ControllaErrori()
    End Sub

    ''' <summary>
    ''' Fills Righe with the lines of the document from TabellaRighe. The export code reads the
    ''' cells by position: 0 Codice, 1 Descrizione, 2 UM, 3 Qta, 4 PrezzoUnitario, 5 ScontoTEXT,
    ''' 6 Sconto1, 7 Sconto2, 8 CodiceIva, 9 Totale, 10 Ritenuta ("1"/"0"), 11 Enasarco ("1"/"0"),
    ''' 12 Articolo, 13 Scarica, 14 Seriale, 15 Imponibile, 16 Iva, 17 Ivato, 18 NumeroLotto,
    ''' 19 ScadenzaLotto.
    ''' </summary>
    Public Sub AggiornaGrigliaRighe(ByVal IndiceDocumentoTMP As Long)
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        ' The order of this array fixes the cell positions.
        ' ValorizzaLabelBaseDiScontoNettoDaPagare reads 9, 10 and 11 by index, so reordering the
        ' names shifts what it reads. Every name must also be a TabellaRighe column, because the
        ' reader is indexed by name and an unknown name raises an error.
        Dim Campi() As String = {"Codice", "Descrizione", "UM", "Qta", "PrezzoUnitario", "ScontoTEXT", "Sconto1", "Sconto2", "CodiceIva", "Totale", "Ritenuta", "Enasarco", "Articolo", "Scarica", "Seriale", "Imponibile", "Iva", "Ivato", "NumeroLotto", "ScadenzaLotto"}
        Dim c As Integer

        ' Unbinding and clearing before setting ColumnCount makes each call rebuild the grid from
        ' scratch, so reloading never mixes in rows from the previous document.
        Righe.DataSource = Nothing
        Righe.Rows.Clear()
        Righe.ColumnCount = Campi.Length
        For c = 0 To Campi.Length - 1
            Righe.Columns(c).Name = Campi(c)
            Righe.Columns(c).HeaderText = Campi(c)
            Righe.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Righe.AllowUserToAddRows = False

        ' OleDb binds ? parameters by position, so the name given to AddWithValue is only a label.
        ' Rows arrive in Indice order.
        Comando.CommandText = "Select * FROM TabellaRighe where IndiceDocumento = ? order by Indice "
        Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumentoTMP)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        While Lettore.Read()
            Dim r As Integer = Righe.Rows.Add()
            For c = 0 To Campi.Length - 1
                Dim Valore As Object = Lettore(Campi(c))
                If IsDBNull(Valore) Then
                    Righe.Rows(r).Cells(c).Value = ""
                ElseIf Campi(c) = "Ritenuta" Or Campi(c) = "Enasarco" Then
                    ' Any non-zero flag becomes "1", so stored values of -1 and 1 both match the
                    ' comparisons against "1" later on.
                    Righe.Rows(r).Cells(c).Value = IIf(CInt(Valore) <> 0, "1", "0")
                ElseIf Campi(c) = "ScadenzaLotto" Then
                    ' A value that IsDateCris rejects leaves the cell empty instead of reaching
                    ' FormatDateTime.
                    Righe.Rows(r).Cells(c).Value = IIf(IsDateCris(Valore), FormatDateTime(Valore, DateFormat.ShortDate), "")
                ElseIf Campi(c) = "Qta" Or Campi(c) = "PrezzoUnitario" Or Campi(c) = "Totale" Or Campi(c) = "Imponibile" Or Campi(c) = "Iva" Or Campi(c) = "Ivato" Then
                    ' Zero amounts are shown empty, as in the document window.
                    Righe.Rows(r).Cells(c).Value = IIf(CDbl(Valore) = 0, "", CStr(Valore))
                Else
                    ' Other columns, including the discount texts and CodiceIva, are stored as
                    ' text through CStr, which uses the current culture for numbers.
                    Righe.Rows(r).Cells(c).Value = CStr(Valore)
                End If
            Next
        End While
        Lettore.Close()
        Comando.Dispose()

        Righe.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills GrigliaRiferimenti with the documents this one came from (TabellaRiferimentiDocumenti),
    ''' with the same columns as F_Documenti: 0 Indice, 1 IndiceDocumentoAssociato,
    ''' 2 IndiceDocumentoRiferimento, 3 DocumentoRiferimento, 4 Numero, 5 Data.
    ''' </summary>
    Public Sub AggiornaDocumentiDiRiferimento(ByVal IndiceDocumentoTMP As Long)
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        GrigliaRiferimenti.DataSource = Nothing
        GrigliaRiferimenti.Rows.Clear()
        GrigliaRiferimenti.ColumnCount = 6
        GrigliaRiferimenti.AllowUserToAddRows = False
        ' The three indexes stay hidden, as in F_Documenti; the others get its captions.
        For c As Integer = 0 To 5
            GrigliaRiferimenti.Columns(c).HeaderText = {"Indice", "IndiceDocumentoAssociato", "IndiceDocumentoRiferimento", "Documento", "Numero", "Data"}(c)
            GrigliaRiferimenti.Columns(c).Visible = c > 2
        Next

        ' Origins are listed newest first, with equal dates falling back to Indice order.
        Comando.CommandText = "Select * FROM TabellaRiferimentiDocumenti where IndiceDocumentoAssociato = ? order by DataDocumentoRiferimento DESC, Indice "
        Comando.Parameters.AddWithValue("@IndiceDocumentoAssociato", IndiceDocumentoTMP)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        While Lettore.Read()
            Dim r As Integer = GrigliaRiferimenti.Rows.Add()
            GrigliaRiferimenti.Rows(r).Cells(0).Value = Lettore("Indice")
            GrigliaRiferimenti.Rows(r).Cells(1).Value = Lettore("IndiceDocumentoAssociato")
            GrigliaRiferimenti.Rows(r).Cells(2).Value = Lettore("IndiceDocumentoRiferimento")
            ' Cell 3 holds the origin type text, which CaricaDocumento matches against FATTURA,
            ' DDT and D.D.T.
            GrigliaRiferimenti.Rows(r).Cells(3).Value = Lettore("DocumentoRiferimento")
            GrigliaRiferimenti.Rows(r).Cells(4).Value = Lettore("NumeroDocumentoRiferimento")
            ' A null date leaves cell 5 unset rather than holding empty text.
            If Not IsDBNull(Lettore("DataDocumentoRiferimento")) Then GrigliaRiferimenti.Rows(r).Cells(5).Value = FormatDateTime(Lettore("DataDocumentoRiferimento"), DateFormat.ShortDate)
        End While
        Lettore.Close()
        Comando.Dispose()

        GrigliaRiferimenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills GrigliaAltriDati with the other management data of the lines
    ''' (TabellaAltriDatiRigheDocumento), with the columns of F_Documenti: 6 NumeroRiga,
    ''' 8 TipoDato, 9 RiferimentoTesto, 10 RiferimentoNumero, 11 RiferimentoData; the others stay hidden.
    ''' </summary>
    Public Sub AggiornaGrigliaAltriDati(ByVal IndiceDocumentoTMP As Long)
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim Campi() As String = {"Indice", "IndiceAssociatoDocumento", "CodiceDocumento", "NumeroDocumento", "SerieDocumento", "DataDocumento", "NumeroRiga", "Ordinamento", "TipoDato", "RiferimentoTesto", "RiferimentoNumero", "RiferimentoData"}
        Dim c As Integer

        GrigliaAltriDati.DataSource = Nothing
        GrigliaAltriDati.Rows.Clear()
        GrigliaAltriDati.ColumnCount = Campi.Length
        GrigliaAltriDati.AllowUserToAddRows = False
        For c = 0 To Campi.Length - 1
            GrigliaAltriDati.Columns(c).HeaderText = {"Indice", "Indice doc.", "Codice doc.", "Numero doc.", "Serie doc.", "Data doc.", "Numero riga", "Ordinamento", "Tipo Dato", "Rif. Testo", "Rif. Numero", "Rif. Data"}(c)
            GrigliaAltriDati.Columns(c).Visible = c = 6 Or c > 7
        Next

        Comando.CommandText = "Select * FROM TabellaAltriDatiRigheDocumento where IndiceAssociatoDocumento = ? ORDER BY NumeroRiga, Ordinamento "
        Comando.Parameters.AddWithValue("@IndiceAssociatoDocumento", IndiceDocumentoTMP)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        While Lettore.Read()
            Dim r As Integer = GrigliaAltriDati.Rows.Add()
            For c = 0 To Campi.Length - 1
                If IsDBNull(Lettore(Campi(c))) Then
                    GrigliaAltriDati.Rows(r).Cells(c).Value = ""
                ElseIf Campi(c) = "DataDocumento" Or Campi(c) = "RiferimentoData" Then
                    ' Both date columns are shown as short dates. Other values go in as the reader
                    ' returns them, so numbers keep their type here, unlike in Righe, which
                    ' converts everything to text.
                    GrigliaAltriDati.Rows(r).Cells(c).Value = FormatDateTime(Lettore(Campi(c)), DateFormat.ShortDate)
                Else
                    GrigliaAltriDati.Rows(r).Cells(c).Value = Lettore(Campi(c))
                End If
            Next
        End While
        Lettore.Close()
        Comando.Dispose()

        GrigliaAltriDati.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills GrigliaScadenze with the due dates of the document (TabellaScadenzeDocumenti): 0 date
    ''' as short-date text, 1 amount, in date order.
    ''' </summary>
    Public Sub AggiornaScadenze(ByVal IndiceDocumentoTMP As Long)
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        GrigliaScadenze.DataSource = Nothing
        GrigliaScadenze.Rows.Clear()
        GrigliaScadenze.ColumnCount = 2
        GrigliaScadenze.AllowUserToAddRows = False
        GrigliaScadenze.Columns(0).HeaderText = "Scadenza"
        GrigliaScadenze.Columns(1).HeaderText = "Importo"

        ' Only the two needed columns are selected. The amount is placed unformatted, unlike in
        ' GrigliaIvaDocumento.
        Comando.CommandText = "Select DataScadenza, ImportoScadenza FROM TabellaScadenzeDocumenti where IndiceDocumento = ? order by DataScadenza "
        Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumentoTMP)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        While Lettore.Read()
            Dim r As Integer = GrigliaScadenze.Rows.Add()
            ' DataScadenza is formatted without a null check, so each due-date row must carry a
            ' date.
            GrigliaScadenze.Rows(r).Cells(0).Value = FormatDateTime(Lettore("DataScadenza"), DateFormat.ShortDate)
            GrigliaScadenze.Rows(r).Cells(1).Value = Lettore("ImportoScadenza")
        End While
        Lettore.Close()
        Comando.Dispose()

        GrigliaScadenze.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills GrigliaIvaDocumento with the VAT summary saved with the document
    ''' (TabellaIvaDelDocumento): 0 code, 1 rate, 2 taxable, 3 tax, as CompilaGrigliaIva in
    ''' F_Documenti lays it out.
    ''' </summary>
    Public Sub AggiornaGrigliaIva(ByVal IndiceDocumentoTMP As Long)
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        GrigliaIvaDocumento.DataSource = Nothing
        GrigliaIvaDocumento.Rows.Clear()
        GrigliaIvaDocumento.ColumnCount = 4
        GrigliaIvaDocumento.AllowUserToAddRows = False
        GrigliaIvaDocumento.Columns(0).HeaderText = "Cod."
        GrigliaIvaDocumento.Columns(1).HeaderText = "%"
        GrigliaIvaDocumento.Columns(2).HeaderText = "Imponibile"
        GrigliaIvaDocumento.Columns(3).HeaderText = "Iva"

        ' Rows are sorted by rate. Cell 0, the code, is what the net-payable computation passes to
        ' TrovaClasseCodiceIva, and cell 3, the tax, is what it sums.
        Comando.CommandText = "Select Codice, Valore, Imponibile, Importo FROM TabellaIvaDelDocumento where IndiceDocumento = ? order by Valore "
        Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumentoTMP)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        While Lettore.Read()
            Dim r As Integer = GrigliaIvaDocumento.Rows.Add()
            GrigliaIvaDocumento.Rows(r).Cells(0).Value = Lettore("Codice")
            ' The rate is always shown with two decimals, while the amounts follow
            ' g_DecimaliValuta.
            GrigliaIvaDocumento.Rows(r).Cells(1).Value = FormatNumber(Lettore("Valore"), 2)
            GrigliaIvaDocumento.Rows(r).Cells(2).Value = FormatNumber(Lettore("Imponibile"), g_DecimaliValuta)
            GrigliaIvaDocumento.Rows(r).Cells(3).Value = FormatNumber(Lettore("Importo"), g_DecimaliValuta)
        End While
        Lettore.Close()
        Comando.Dispose()

        GrigliaIvaDocumento.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills GrigliaCollegamentiRigheRiferimentiDocumenti with the links between invoice lines
    ''' and reference documents (TabellaAssociataDatiAggiuntiviPA): 0 Tipo (as in
    ''' TabellaDatiAggiuntiviPA: DDT, Ordine, ...), 1 NumeroDocumentoPA, 2 NumeroLinea.
    ''' </summary>
    Public Sub AggiornaGrigliaCollegamentiRigheRiferimentiDocumenti(ByVal IndiceDocumentoTMP As Long)
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        GrigliaCollegamentiRigheRiferimentiDocumenti.DataSource = Nothing
        GrigliaCollegamentiRigheRiferimentiDocumenti.Rows.Clear()
        GrigliaCollegamentiRigheRiferimentiDocumenti.ColumnCount = 3
        GrigliaCollegamentiRigheRiferimentiDocumenti.AllowUserToAddRows = False
        GrigliaCollegamentiRigheRiferimentiDocumenti.Columns(0).HeaderText = "Tipo"
        GrigliaCollegamentiRigheRiferimentiDocumenti.Columns(1).HeaderText = "N° documento"
        GrigliaCollegamentiRigheRiferimentiDocumenti.Columns(2).HeaderText = "N° linea"

        ' Sorting by type, then document number, then line keeps the links of one document
        ' together. Nulls become empty text.
        Comando.CommandText = "Select Tipo, NumeroDocumentoPA, NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = ? order by Tipo, NumeroDocumentoPA, NumeroLinea "
        Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumentoTMP)
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader()
        While Lettore.Read()
            Dim r As Integer = GrigliaCollegamentiRigheRiferimentiDocumenti.Rows.Add()
            GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(r).Cells(0).Value = IIf(IsDBNull(Lettore("Tipo")), "", Lettore("Tipo"))
            GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(r).Cells(1).Value = IIf(IsDBNull(Lettore("NumeroDocumentoPA")), "", Lettore("NumeroDocumentoPA"))
            GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(r).Cells(2).Value = IIf(IsDBNull(Lettore("NumeroLinea")), "", Lettore("NumeroLinea"))
        End While
        Lettore.Close()
        Comando.Dispose()

        GrigliaCollegamentiRigheRiferimentiDocumenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' For an invoice issued on behalf of a third party, or a self-billed integration invoice, the
    ''' party of the document is the cedente and the company is the cessionario, as
    ''' F_EsportazioneXML.CaricaDatiFatturaContoTerzi does; values saved for the cedente's VAT
    ''' number are restored.
    ''' </summary>
    Public Sub CaricaDatiFatturaContoTerzi_Integrazione()
        ' IDCodiceCedente takes the party's VAT number, which CaricaDocumento has already stripped
        ' of its IT prefix. Every saved setting below is keyed by it.
        IDPaeseCedente.Text = "IT"
        IDCodiceCedente.Text = PartitaIva.Text

        ' Saved flags are strings. Val turns "1" into 1, and an empty or missing value into 0,
        ' before Converti10. When neither flag is saved, the cedente defaults to a legal person.
        PersonaGiuridica.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaGiuridica_" & IDCodiceCedente.Text))))
        PersonaFisica.Checked = Converti10(CInt(Val(LeggiVarString("F_EsportazioneXML_PersonaFisica_" & IDCodiceCedente.Text))))
        If PersonaGiuridica.Checked = False And PersonaFisica.Checked = False Then PersonaGiuridica.Checked = True

        DenominazioneCedente.Text = RagioneSociale.Text
        CognomeCedente.Text = Cognome.Text
        NomeCedente.Text = Nome.Text
        ' Name and surname come from the saved settings only when the document has no surname. In
        ' that case both boxes are replaced, even if Nome already had a value.
        If CognomeCedente.Text = "" Then
            NomeCedente.Text = LeggiVarString("F_EsportazioneXML_NomeCedente_" & IDCodiceCedente.Text)
            CognomeCedente.Text = LeggiVarString("F_EsportazioneXML_CognomeCedente_" & IDCodiceCedente.Text)
        End If

        ' The regime is replaced only by a non-empty saved value, so RegimeFiscale otherwise keeps
        ' its current selection. The administration reference is always replaced, by empty text
        ' when nothing is saved.
        Dim RegimeSalvato As String = LeggiVarString("F_EsportazioneXML_RegimeFiscaleCedente_" & IDCodiceCedente.Text)
        If RegimeSalvato <> "" Then RegimeFiscale.Text = RegimeSalvato
        RiferimentoAmministrazione.Text = LeggiVarString("F_EsportazioneXML_RiferimentoAmministrazione_" & IDCodiceCedente.Text)

        ' The address comes from the party's fields, but the country is fixed to IT regardless of
        ' Stato.
        IndirizzoCedente.Text = Indirizzo.Text
        CapCedente.Text = Cap.Text
        ComuneCedente.Text = Comune.Text
        NazioneCedente.Text = "IT"
    End Sub

    ''' <summary>
    ''' Computes the base of the discount on the net payable, as F_Documenti does: line totals plus
    ''' costs, plus the VAT summary, minus withholding and Enasarco, with the +/- correction. The
    ''' stamp duty is left out, since this is the XML export.
    ''' </summary>
    Sub ValorizzaLabelBaseDiScontoNettoDaPagare()
        Dim Riga As Integer
        Dim PrezzoT, vPrezzoT, totaleScontoRitenuta, totaleScontoEnasarco, SumOfImponibileTotale, SumOfImponibileTotaleTerzi, tImponibile As Double
        ' The _p and _t values are the withholding and Enasarco rates. CorrPercRit and CorrPercEna
        ' are the share of the base those rates apply to.
        Dim CorrPercRit_p As Double = ConvertiInNumero(PercentualeRitenuta.Text)
        Dim CorrPercRit As Double = ConvertiInNumero(PercentualeCalcoloRitenuta.Text)
        Dim CorrPercEna_t As Double = ConvertiInNumero(PercentualeEnasarco.Text)
        Dim CorrPercEna As Double = ConvertiInNumero(PercentualeCalcoloEnasarco.Text)
        Dim ImportoBollo_t As Double = ConvertiInNumero(ImportoBollo.Text)
        Dim AggiungiSottraiCorr_t As Double = ConvertiInNumero(ImportoSottraiAggiungi.Text)

        ' A zero share, for example from an empty box, is taken as the whole base. Otherwise every
        ' deduction computed below would be zero.
        If CorrPercRit = 0 Then CorrPercRit = 100
        If CorrPercEna = 0 Then CorrPercEna = 100

        ' This sums the line totals from cell 9. Lines flagged "1" in cell 10 or 11 also add a
        ' deduction: a total of 1000 with a share of 50 and a rate of 20 gives 1000/100*50/100*20
        ' = 100.
        For Riga = 0 To Righe.RowCount - 1
            PrezzoT = ConvertiInNumero(Righe.Rows(Riga).Cells(9).FormattedValue)
            vPrezzoT += PrezzoT
            If Righe.Rows(Riga).Cells(10).FormattedValue = "1" Then totaleScontoRitenuta += PrezzoT / 100 * CorrPercRit / 100 * CorrPercRit_p
            If Righe.Rows(Riga).Cells(11).FormattedValue = "1" Then totaleScontoEnasarco += PrezzoT / 100 * CorrPercEna / 100 * CorrPercEna_t
        Next

        ' Costs count only when there is both an amount and a VAT code. Withholding on costs
        ' follows RitenutaSuSpese, and Enasarco applies only when the code's rate is above zero.
        If ConvertiInNumero(ImportoSpese.Text) <> 0 And IvaSpese.Text <> "" Then
            PrezzoT = ConvertiInNumero(ImportoSpese.Text)
            vPrezzoT += PrezzoT
            If RitenutaSuSpese.Checked = True Then totaleScontoRitenuta += PrezzoT / 100 * CorrPercRit / 100 * CorrPercRit_p
            If AbilitaEnasarco.Checked = True And TrovaValoreCodiceIva(IvaSpese.Text) > 0 Then totaleScontoEnasarco += PrezzoT / 100 * CorrPercEna / 100 * CorrPercEna_t
        End If

        ' Collection costs follow the same rule, except that their withholding depends on
        ' AbilitaRitenuta rather than RitenutaSuSpese.
        If ConvertiInNumero(ImportoSpeseIncasso.Text) <> 0 And CodiceIvaSpeseIncasso.Text <> "" Then
            PrezzoT = ConvertiInNumero(ImportoSpeseIncasso.Text)
            vPrezzoT += PrezzoT
            If AbilitaRitenuta.Checked = True Then totaleScontoRitenuta += PrezzoT / 100 * CorrPercRit / 100 * CorrPercRit_p
            If AbilitaEnasarco.Checked = True And TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text) > 0 Then totaleScontoEnasarco += PrezzoT / 100 * CorrPercEna / 100 * CorrPercEna_t
        End If

        ' This sums the tax column, cell 3, of the VAT summary. For a document from third parties,
        ' tax under the classes Acq. intra-UE or N6 - Acq. rev. charge is also summed separately
        ' and subtracted below, so it cancels: 220 of such tax adds 220 and removes 220.
        For Riga = 0 To GrigliaIvaDocumento.RowCount - 1
            SumOfImponibileTotale += ConvertiInNumero(GrigliaIvaDocumento.Rows(Riga).Cells(3).FormattedValue)
            If DocumentoDaTerzi.Checked = True Then
                Dim claRighe As String = TrovaClasseCodiceIva(GrigliaIvaDocumento.Rows(Riga).Cells(0).FormattedValue)
                If claRighe = "Acq. intra-UE" Or claRighe = "N6 - Acq. rev. charge" Then SumOfImponibileTotaleTerzi += ConvertiInNumero(GrigliaIvaDocumento.Rows(Riga).Cells(3).FormattedValue)
            End If
        Next

        ' The base is computed only when there is a deduction, reverse-charge tax, a stamp or
        ' split payment. The stamp only triggers the computation and is never added. With split
        ' payment the tax is left out: totals of 1000, tax of 220 and withholding of 100 give 900
        ' with split payment and 1120 without.
        If totaleScontoRitenuta <> 0 Or totaleScontoEnasarco <> 0 Or SumOfImponibileTotaleTerzi <> 0 Or ImportoBollo_t <> 0 Or SplitPayment.Checked = True Then
            If SplitPayment.Checked = True Then
                tImponibile = vPrezzoT - totaleScontoRitenuta - totaleScontoEnasarco - SumOfImponibileTotaleTerzi
            Else
                tImponibile = vPrezzoT + SumOfImponibileTotale - totaleScontoRitenuta - totaleScontoEnasarco - SumOfImponibileTotaleTerzi
            End If
        End If

        ' The correction applies to the computed base, or to the document total when no base was
        ' computed. Any type other than "+" subtracts.
        If TipoSottraiAggiungi.Text <> "" And AggiungiSottraiCorr_t <> 0 Then
            If tImponibile = 0 Then tImponibile = ConvertiInNumero(TotaleDocumento.Text)
            If TipoSottraiAggiungi.Text = "+" Then tImponibile += AggiungiSottraiCorr_t Else tImponibile -= AggiungiSottraiCorr_t
        End If

        ' A zero result falls back to the document total for private users or parties with no VAT
        ' number, and to the taxable total for everyone else.
        If tImponibile <> 0 Then
            LabelNettoDaPagare.Text = FormatNumber(tImponibile, g_DecimaliValuta) & " €"
        ElseIf UtentePrivato.Checked = True Or PartitaIva.Text = "" Then
            LabelNettoDaPagare.Text = FormatNumber(ConvertiInNumero(TotaleDocumento.Text), g_DecimaliValuta) & " €"
        Else
            LabelNettoDaPagare.Text = FormatNumber(ConvertiInNumero(TotaleImponibile.Text), g_DecimaliValuta) & " €"
        End If
    End Sub

End Class
