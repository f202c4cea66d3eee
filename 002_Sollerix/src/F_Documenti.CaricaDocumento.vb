' Loads one saved document into the form: CaricaDocumento looks up the TabellaDocumenti row whose
' indice matches the number in Indice and copies its columns into the form's controls. It then
' calls a fixed sequence of helpers that rebuild what depends on those values: rows, due dates,
' reference documents, payment and bank tabs, totals grid and electronic-invoice labels. For the
' whole load it holds the form-level flags NonEffettuareEventiMentreCaricaDocumento,
' CaricamentoDocumentoInCorso and NonChiedereDiModificareIMgazziniDiOgniArticolo at True, and
' briefly raises narrower ones around single fields. The reader on the shared ConnessioneDB is
' closed before any of the later helpers run. The method ends by showing the elapsed load time and
' setting Modificato to False.
Imports System.Data.OleDb
Imports System.Xml
Imports System.IO
Imports System.Drawing


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs ConnessioneDB open and Indice holding the key of the document to show. A missing row
    ''' does not stop the method: the field copying is skipped, but every step after the reader is
    ''' closed still runs on whatever the controls already hold.
    ''' </summary>
    Public Sub CaricaDocumento()

        Dim VarDataReader As OleDbDataReader
        Dim VarCommand As New OleDbCommand
        ' Times the whole load, including the helpers called after the reader closes. The result
        ' reaches TempoRegistrazione only when the load does not follow a save.
        Dim SwCarica As New Stopwatch
        SwCarica.Start()


        ' Val reads only the leading numeric part of the text. "125" queries 125, "125abc" also
        ' queries 125, and an empty Indice queries 0. The statement is kept in the shared
        ' g_Comando, which replaces whatever command text it held before.
        g_Comando = " select * from TabellaDocumenti where indice = " & Val(Indice.Text) & " "

        VarCommand.CommandText = g_Comando
        VarCommand.Connection = ConnessioneDB

        ' The query runs before the cursor changes or any flag is raised. If it throws here, the
        ' form's flags and cursor are left as they were.
        VarDataReader = VarCommand.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        ' These three flags go up before the first control is written, so every Text and Checked
        ' change below, and every helper call, happens with them True. They are lowered together
        ' near the end of the method.
        NonEffettuareEventiMentreCaricaDocumento = True
        CaricamentoDocumentoInCorso = True
        NonChiedereDiModificareIMgazziniDiOgniArticolo = True

        ' When no row matches, the whole block is skipped and each control keeps the value it had
        ' before, for example from the previously opened document.
        If VarDataReader.HasRows = True Then
            ' Read is called once, so if several rows share the same indice only the first one
            ' returned is used.
            VarDataReader.Read()

            ' Columns copied without an IsDBNull test, as here, must hold a value. Assigning
            ' DBNull to a Text property raises an invalid cast exception and ends the load
            ' halfway.
            TipoDocumento.Text = VarDataReader.Item("TipoDocumento")
            ' The flag goes up only after TipoDocumento has been written. It therefore covers the
            ' CodiceDocumento assignment and SettaParametriDocumento, but not the change to
            ' TipoDocumento itself.
            NonFareSelectChangeTipoDocumento = True


            CodiceDocumento.Text = VarDataReader.Item("CodiceDocumento")
            ' Doc follows CodiceDocumento by position in the list. If the saved code matches no
            ' item, CodiceDocumento's SelectedIndex is -1 and Doc is left with no selection.
            Doc.SelectedIndex = CodiceDocumento.SelectedIndex

            'qua carico il codice relativo al documento selezionato (CodiceDocumento)
            'perchè se per caso il parametro Documento.xml è stato modificato e ho cambiato le cartelle condivise e non, quando apro un documento non risulta più selezionato nella combo CodiceDocumento. Quindi qua carico comunque nella combobox il codice che è salvato nelle tebelle e poi se il percorso del parametro documento è cambiaot e quindi il path delle stampe è cambiato allora eseguo il loadform della combo sotto.
            SettaParametriDocumento()


            NonFareSelectChangeTipoDocumento = False


            NumeroDocumento.Text = VarDataReader.Item("NumeroDocumento")


            ' The date column is turned into text by late-bound conversion, so what the control
            ' shows follows the current culture's date format.
            DataDocumento.Text = VarDataReader.Item("DataDocumento")

            SerieDocumento.Text = VarDataReader.Item("SerieDocumento")

            Riferimento.Text = VarDataReader.Item("Riferimento")

            ' Nullable columns follow one pattern throughout: a value is copied as it is, and
            ' DBNull becomes an empty string, so a previous document's value never survives.
            If Not IsDBNull(VarDataReader.Item("DataRiferimento")) Then
                DataRiferimento.Text = VarDataReader.Item("DataRiferimento")
            Else
                DataRiferimento.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("NumeroRiferimento")) Then
                NumeroRiferimento.Text = VarDataReader.Item("NumeroRiferimento")
            Else
                NumeroRiferimento.Text = ""
            End If

            IndiceAnagrafica.Text = VarDataReader.Item("IndiceAnagrafica")

            CodiceAnagrafica.Text = VarDataReader.Item("CodiceAnagrafica")


            ' A new anagrafica code is proposed only when three things hold: the stored code is
            ' blank, the global option is on, and the document kind shown in
            ' TipologiaParametriDocumento at this point is not "Autofattura".
            If CodiceAnagrafica.Text = "" Then
                If g_ProponiCodiceAnagraficaAutomaticamente = True Then
                    If TipologiaParametriDocumento.Text <> "Autofattura" Then
                        CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
                    End If

                End If
            End If

            ' NonAggiornareAnagrafica wraps only the RagioneSociale assignment. Indirizzo, Cap and
            ' the other anagrafica fields below are written with it back at False.
            NonAggiornareAnagrafica = True
            RagioneSociale.Text = VarDataReader.Item("RagioneSociale")
            ' Mono raises no TextChanged when the name is the item the list still holds selected
            ' from before Nuovo: the hint over the name is hidden here.
            If RagioneSociale.Text <> "" Then LabelRagioneSociale.Visible = False
            NonAggiornareAnagrafica = False
            Indirizzo.Text = VarDataReader.Item("Indirizzo")

            Cap.Text = VarDataReader.Item("Cap")

            Comune.Text = VarDataReader.Item("Comune")

            Provincia.Text = VarDataReader.Item("Provincia")

            ' The fiscal code and VAT number go to only one pair of fields, chosen by which group
            ' is visible at this moment. The other pair is not touched and keeps its earlier
            ' contents.
            If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
                CodiceFiscaleFatturaSemplificata.Text = VarDataReader.Item("CodiceFiscale")
                PartitaIvaFatturaSemplificata.Text = VarDataReader.Item("PartitaIva")
            Else
                CodiceFiscale.Text = VarDataReader.Item("CodiceFiscale")
                PartitaIva.Text = VarDataReader.Item("PartitaIva")
            End If

            Stato.Text = VarDataReader.Item("Stato")

            CodiceBanca.Text = VarDataReader.Item("CodiceBanca")

            Banca.Text = VarDataReader.Item("Banca")

            Agenzia.Text = VarDataReader.Item("Agenzia")

            ' Trim drops leading and trailing spaces stored with the IBAN. IbanBancaCliente gets
            ' the same treatment further down.
            Iban.Text = Trim(VarDataReader.Item("Iban"))

            Bic.Text = VarDataReader.Item("Bic")

            CodicePagamento.Text = VarDataReader.Item("CodicePagamento")
            ' Pagamento is written under NonAggiornarePagamento, and CodicePagamento is written
            ' before the flag goes up. The code is checked again after the reader closes.
            NonAggiornarePagamento = True
            Pagamento.Text = VarDataReader.Item("Pagamento")
            NonAggiornarePagamento = False
            ScadenzeAutomatiche.Checked = Converti10(VarDataReader.Item("ScadenzeAutomatiche"))
            ScadenzeManuali.Checked = Converti10(VarDataReader.Item("ScadenzeManuali"))

            NoteDocumento.Text = VarDataReader.Item("NoteDocumento")

            TrasportoAMezzoDi.Text = VarDataReader.Item("TrasportoAMezzoDi")

            If Not IsDBNull(VarDataReader.Item("DataInizioTrasporto")) Then
                DataInizioTrasporto.Text = VarDataReader.Item("DataInizioTrasporto")
            Else
                DataInizioTrasporto.Text = ""
            End If

            OraInizioTrasporto.Text = VarDataReader.Item("OraInizioTrasporto")

            Causale.Text = VarDataReader.Item("Causale")
            If Not IsDBNull(VarDataReader.Item("Porto")) Then
                Porto.Text = VarDataReader.Item("Porto")
            Else
                Porto.Text = ""
            End If

            Aspetto.Text = VarDataReader.Item("Aspetto")

            Colli.Text = VarDataReader.Item("Colli")
            ' A zero count is shown as a blank field rather than "0". For example, a stored 0
            ' gives "" and a stored 3 gives "3". Peso and the amounts below use the same rule.
            If ConvertiInNumero(Colli.Text) = 0 Then
                Colli.Text = ""
            End If

            Peso.Text = VarDataReader.Item("Peso")
            If ConvertiInNumero(Peso.Text) = 0 Then
                Peso.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("UMPeso")) Then
                UMPeso.Text = VarDataReader.Item("UMPeso")
            Else
                UMPeso.Text = ""
            End If

            CodiceAutomezzo.Text = VarDataReader.Item("CodiceAutomezzo")

            DescrizioneAutomezzo.Text = VarDataReader.Item("DescrizioneAutomezzo")

            Modello.Text = VarDataReader.Item("Modello")

            Targa.Text = VarDataReader.Item("Targa")

            Proprietario.Text = VarDataReader.Item("Proprietario")

            RagioneSocialeDestinazione.Text = VarDataReader.Item("RagioneSocialeDestinazione")

            IndirizzoDestinazione.Text = VarDataReader.Item("IndirizzoDestinazione")

            CapDestinazione.Text = VarDataReader.Item("CapDestinazione")

            ComuneDestinazione.Text = VarDataReader.Item("ComuneDestinazione")

            ProvinciaDestinazione.Text = VarDataReader.Item("ProvinciaDestinazione")

            StatoDestinazione.Text = VarDataReader.Item("StatoDestinazione")

            TelefonoDestinazione.Text = VarDataReader.Item("TelefonoDestinazione")

            NoteDestinazione.Text = VarDataReader.Item("NoteDestinazione")

            IndiceVettore.Text = VarDataReader.Item("IndiceVettore")

            CodiceVettore.Text = VarDataReader.Item("CodiceVettore")

            RagioneSocialeVettore.Text = VarDataReader.Item("RagioneSocialeVettore")

            IndirizzoVettore.Text = VarDataReader.Item("IndirizzoVettore")

            CapVettore.Text = VarDataReader.Item("CapVettore")

            ComuneVettore.Text = VarDataReader.Item("ComuneVettore")

            ProvinciaVettore.Text = VarDataReader.Item("ProvinciaVettore")

            PartitaIvaVettore.Text = VarDataReader.Item("PartitaIvaVettore")

            NumeroIscrizioneAlboVettore.Text = VarDataReader.Item("NumeroIscrizioneAlboVettore")

            DescrizioneSpese.Text = VarDataReader.Item("DescrizioneSpese")

            ' FormatNumber uses g_DecimaliValuta decimals and the regional settings for leading
            ' zero, parentheses and grouping. With 2 decimals and Italian settings, 1234.5 becomes
            ' "1.234,50". The zero check that follows then blanks a 0,00 amount.
            ImportoSpese.Text = FormatNumber(VarDataReader.Item("ImportoSpese"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            If ConvertiInNumero(ImportoSpese.Text) = 0 Then
                ImportoSpese.Text = ""
            End If

            IvaSpese.Text = VarDataReader.Item("IvaSpese")


            DescrizioneBollo.Text = VarDataReader.Item("DescrizioneBollo")

            If Not IsDBNull(VarDataReader.Item("NumeroBollo")) Then
                NumeroBollo.Text = VarDataReader.Item("NumeroBollo")
            Else
                NumeroBollo.Text = ""
            End If

            ' The stamp amount is blanked only after IvaBollo has been loaded. The result is the
            ' same as blanking it right away, because the two fields are independent here.
            ImportoBollo.Text = FormatNumber(VarDataReader.Item("ImportoBollo"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            If Not IsDBNull(VarDataReader.Item("IvaBollo")) Then
                IvaBollo.Text = VarDataReader.Item("IvaBollo")
            Else
                IvaBollo.Text = ""
            End If


            If ConvertiInNumero(ImportoBollo.Text) = 0 Then
                ImportoBollo.Text = ""
            End If

            DescrizioneSottraiAggiungi.Text = VarDataReader.Item("DescrizioneSottraiAggiungi")

            ImportoSottraiAggiungi.Text = FormatNumber(VarDataReader.Item("ImportoSottraiAggiungi"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            If ConvertiInNumero(ImportoSottraiAggiungi.Text) = 0 Then
                ImportoSottraiAggiungi.Text = ""
            End If

            DescrizioneAcconto.Text = VarDataReader.Item("DescrizioneAcconto")

            If Not IsDBNull(VarDataReader.Item("CodicePagamentoAcconto")) Then
                CodicePagamentoAcconto.Text = VarDataReader.Item("CodicePagamentoAcconto")
            Else
                CodicePagamentoAcconto.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("PagamentoAcconto")) Then
                PagamentoAcconto.Text = VarDataReader.Item("PagamentoAcconto")
            Else
                PagamentoAcconto.Text = ""
            End If

            ImportoAcconto.Text = FormatNumber(VarDataReader.Item("ImportoAcconto"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            If ConvertiInNumero(ImportoAcconto.Text) = 0 Then
                ImportoAcconto.Text = ""
            End If

            ' Read without an IsDBNull test, so this column must not be null. A zero percentage is
            ' shown blank, like the amounts.
            PercentualeRitenuta.Text = VarDataReader.Item("PercentualeRitenuta")
            If ConvertiInNumero(PercentualeRitenuta.Text) = 0 Then
                PercentualeRitenuta.Text = ""
            End If

            TotaleRitenuta.Text = FormatNumber(VarDataReader.Item("TotaleRitenuta"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            If ConvertiInNumero(TotaleRitenuta.Text) = 0 Then
                TotaleRitenuta.Text = ""
            End If

            AbilitaRitenuta.Checked = Converti10(VarDataReader.Item("AbilitaRitenuta"))

            ' The totals are not blanked on zero. They always show a number followed by " €", for
            ' example "0,00 €" with 2 decimals and a comma decimal separator.
            TotaleImponibile.Text = FormatNumber(VarDataReader.Item("TotaleImponibile"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " €"

            TotaleIva.Text = FormatNumber(VarDataReader.Item("TotaleIva"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " €"

            TotaleDocumento.Text = FormatNumber((VarDataReader.Item("TotaleDocumento")), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " €"

            NettoDaPagare.Text = FormatNumber((VarDataReader.Item("NettoDaPagare")), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " €"

            Fatturato.Checked = Converti10(VarDataReader.Item("Fatturato"))

            ' Boolean columns added later in the table are tested for DBNull first, and a null
            ' always means unchecked.
            If Not IsDBNull(VarDataReader.Item("NascondiScadenzeInStampa")) Then
                NascondiScadenzeInStampa.Checked = Converti10(VarDataReader.Item("NascondiScadenzeInStampa"))
            Else
                NascondiScadenzeInStampa.Checked = False
            End If


            If Not IsDBNull(VarDataReader.Item("TotaleImponibileRitenuta")) Then
                TotaleImponibileRitenuta.Text = FormatNumber(VarDataReader.Item("TotaleImponibileRitenuta"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            Else
                TotaleImponibileRitenuta.Text = ""
            End If

            If ConvertiInNumero(TotaleImponibileRitenuta.Text) = 0 Then
                TotaleImponibileRitenuta.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("DescrizioneBancaCliente")) Then
                DescrizioneBancaCliente.Text = VarDataReader.Item("DescrizioneBancaCliente")
            Else
                DescrizioneBancaCliente.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("AgenziaBancaCliente")) Then
                AgenziaBancaCliente.Text = VarDataReader.Item("AgenziaBancaCliente")
            Else
                AgenziaBancaCliente.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("IbanBancaCliente")) Then
                IbanBancaCliente.Text = Trim(VarDataReader.Item("IbanBancaCliente"))
            Else
                IbanBancaCliente.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("BicBancaCliente")) Then
                BicBancaCliente.Text = VarDataReader.Item("BicBancaCliente")
            Else
                BicBancaCliente.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("NoteBancaCliente")) Then
                NoteBancaCliente.Text = VarDataReader.Item("NoteBancaCliente")
            Else
                NoteBancaCliente.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("CodiceAgente")) Then
                CodiceAgente.Text = VarDataReader.Item("CodiceAgente")
            Else
                CodiceAgente.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("Agente")) Then
                Agente.Text = VarDataReader.Item("Agente")
            Else
                Agente.Text = ""
            End If

            ' A null percentage clears the field, but a stored zero leaves it exactly as it was
            ' before this line. A positive value is copied as it is.
            If Not IsDBNull(VarDataReader.Item("PercentualeProvvigioneAgente")) Then
                If VarDataReader.Item("PercentualeProvvigioneAgente") <> 0 Then
                    PercentualeProvvigioneAgente.Text = VarDataReader.Item("PercentualeProvvigioneAgente")
                Else
                    'lascaimola pulita per avere il default settato dal parametro documento
                End If


            Else
                PercentualeProvvigioneAgente.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("ModelloX")) Then
                ModelloX.Checked = Converti10(VarDataReader.Item("ModelloX"))
            Else
                ModelloX.Checked = False
            End If

            If Not IsDBNull(VarDataReader.Item("OggettoOFT")) Then
                OggettoOFT.Text = VarDataReader.Item("OggettoOFT")
            Else
                OggettoOFT.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("AnnotazioniOFT")) Then
                AnnotazioniOFT.Text = VarDataReader.Item("AnnotazioniOFT")
            Else
                AnnotazioniOFT.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("IvaInclusa")) Then
                IvaInclusa.Checked = Converti10(VarDataReader.Item("IvaInclusa"))

            Else
                IvaInclusa.Checked = False

            End If

            ' The two electronic-invoice progressive numbers, this one and the one further down,
            ' are written to labels, not editable fields. A null shows an empty label.
            If Not IsDBNull(VarDataReader.Item("ProgressivoInvioFatturaPA")) Then
                LabelProgressivoFE.Text = VarDataReader.Item("ProgressivoInvioFatturaPA")
            Else
                LabelProgressivoFE.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("DescrizioneSpeseIncasso")) Then
                DescrizioneSpeseIncasso.Text = VarDataReader.Item("DescrizioneSpeseIncasso")
            Else
                DescrizioneSpeseIncasso.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("ImportoSpeseIncasso")) Then
                ImportoSpeseIncasso.Text = FormatNumber(VarDataReader.Item("ImportoSpeseIncasso"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            Else
                ImportoSpeseIncasso.Text = ""
            End If
            If ConvertiInNumero(ImportoSpeseIncasso.Text) = 0 Then
                ImportoSpeseIncasso.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("CodiceIvaSpeseIncasso")) Then
                CodiceIvaSpeseIncasso.Text = VarDataReader.Item("CodiceIvaSpeseIncasso")
            Else
                CodiceIvaSpeseIncasso.Text = ""
            End If

            ' A zero or blank calculation percentage becomes "100", so an unset value means the
            ' whole base. PercentualeCalcoloEnasarco below follows the same rule, but this column
            ' is read without a null test.
            PercentualeCalcoloRitenuta.Text = VarDataReader.Item("PercentualeCalcoloRitenuta")
            If ConvertiInNumero(PercentualeCalcoloRitenuta.Text) = 0 Then
                PercentualeCalcoloRitenuta.Text = "100"
            End If


            If Not IsDBNull(VarDataReader.Item("EsigibilitaIva")) Then
                ' The stored value is upper-cased and wrapped in literal double quotes; each
                ' doubled quote in the literal yields one quote character. A stored "differita"
                ' shows as "DIFFERITA" with the quotes, and a null shows "IMMEDIATA" with the
                ' quotes. The quoted form is what the background check below compares against.
                LabelEsigibilitaIva.Text = """" & UCase(VarDataReader.Item("EsigibilitaIva")) & """"
            Else
                LabelEsigibilitaIva.Text = """IMMEDIATA"""
            End If

            CodiceMagazzino.Text = VarDataReader.Item("CodiceMagazzino")

            If Not IsDBNull(VarDataReader.Item("SplitPayment")) Then
                SplitPayment.Checked = Converti10(VarDataReader.Item("SplitPayment"))
            Else
                SplitPayment.Checked = False
            End If

            If Not IsDBNull(VarDataReader.Item("RiBaPagamentoManuale")) Then
                RiBaPagamentoManuale.Checked = Converti10(VarDataReader.Item("RiBaPagamentoManuale"))
            Else
                RiBaPagamentoManuale.Checked = False
            End If

            If Not IsDBNull(VarDataReader.Item("BonificoPagamentoManuale")) Then
                BonificoPagamentoManuale.Checked = Converti10(VarDataReader.Item("BonificoPagamentoManuale"))
            Else
                BonificoPagamentoManuale.Checked = False
            End If


            ' Whether the VAT settlement date can be edited depends on DaTerzi and
            ' CreaCreditoDebito, neither of which is loaded from this row. Outside DaTerzi, a
            ' non-blank CreaCreditoDebito or an "Autofattura" kind enables it. With DaTerzi, only
            ' a non-blank CreaCreditoDebito does. When the field is disabled, any saved date is
            ' discarded from the display.
            If DaTerzi.Checked = False Then
                If CreaCreditoDebito.Text <> "" Or TipologiaParametriDocumento.Text = "Autofattura" Then
                    DataLiquidazioneIva.Enabled = True
                    If Not IsDBNull(VarDataReader.Item("DataLiquidazioneIva")) Then
                        DataLiquidazioneIva.Text = VarDataReader.Item("DataLiquidazioneIva")
                    Else
                        DataLiquidazioneIva.Text = ""
                    End If
                Else
                    DataLiquidazioneIva.Text = ""
                    DataLiquidazioneIva.Enabled = False
                End If
            ElseIf DaTerzi.Checked = True Then
                If CreaCreditoDebito.Text <> "" Then
                    DataLiquidazioneIva.Enabled = True
                    If Not IsDBNull(VarDataReader.Item("DataLiquidazioneIva")) Then
                        DataLiquidazioneIva.Text = VarDataReader.Item("DataLiquidazioneIva")
                    Else
                        DataLiquidazioneIva.Text = ""
                    End If
                Else
                    DataLiquidazioneIva.Text = ""
                    DataLiquidazioneIva.Enabled = False
                End If
            End If


            ' Only an enabled date field is recoloured: white for immediate VAT chargeability,
            ' WhiteSmoke otherwise. A disabled field keeps its current colour.
            If DataLiquidazioneIva.Enabled = True Then
                If Trim(LabelEsigibilitaIva.Text) = """IMMEDIATA""" Then
                    DataLiquidazioneIva.BackColor = Color.White
                Else
                    DataLiquidazioneIva.BackColor = Color.WhiteSmoke

                End If

            End If

            If Not IsDBNull(VarDataReader.Item("TipoSottraiAggiungi")) Then
                TipoSottraiAggiungi.Text = VarDataReader.Item("TipoSottraiAggiungi")
            Else
                TipoSottraiAggiungi.Text = ""
            End If


            ' NonAggiornareCommessa stays up while both commessa keys are written and
            ' CaricaDatiCommessa("Indice") fills the other commessa fields. When IndiceCommessa is
            ' present, CodiceCommessa is read without its own null test.
            NonAggiornareCommessa = True

            If Not IsDBNull(VarDataReader.Item("IndiceCommessa")) Then
                IndiceCommessa.Text = VarDataReader.Item("IndiceCommessa")
                CodiceCommessa.Text = VarDataReader.Item("CodiceCommessa")
                CaricaDatiCommessa("Indice")
            Else
                PulisciCampiCommessa()
            End If


            NonAggiornareCommessa = False


            If Not IsDBNull(VarDataReader.Item("RitenutaSuSpese")) Then
                RitenutaSuSpese.Checked = Converti10(VarDataReader.Item("RitenutaSuSpese"))

            Else
                RitenutaSuSpese.Checked = False

            End If

            If Not IsDBNull(VarDataReader.Item("RitenutaPagata")) Then
                RitenutaPagata.Checked = Converti10(VarDataReader.Item("RitenutaPagata"))
            Else
                RitenutaPagata.Checked = False

            End If


            If Not IsDBNull(VarDataReader.Item("Altro")) Then
                Altro.Text = VarDataReader.Item("Altro")
            Else
                Altro.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("PercentualeEnasarco")) Then
                PercentualeEnasarco.Text = VarDataReader.Item("PercentualeEnasarco")
            Else
                PercentualeEnasarco.Text = ""
            End If

            ' The same blank-on-zero rule as the ritenuta fields. It is applied after the null
            ' branch, so both a null and a stored 0 end up as "".
            If ConvertiInNumero(PercentualeEnasarco.Text) = 0 Then
                PercentualeEnasarco.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("TotaleEnasarco")) Then
                TotaleEnasarco.Text = FormatNumber(VarDataReader.Item("TotaleEnasarco"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            Else
                TotaleEnasarco.Text = ""
            End If
            If ConvertiInNumero(TotaleEnasarco.Text) = 0 Then
                TotaleEnasarco.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("AbilitaEnasarco")) Then
                AbilitaEnasarco.Checked = Converti10(VarDataReader.Item("AbilitaEnasarco"))
            Else
                AbilitaEnasarco.Checked = False
            End If


            If Not IsDBNull(VarDataReader.Item("TotaleImponibileEnasarco")) Then
                TotaleImponibileEnasarco.Text = FormatNumber(VarDataReader.Item("TotaleImponibileEnasarco"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            Else
                TotaleImponibileEnasarco.Text = ""
            End If

            If ConvertiInNumero(TotaleImponibileEnasarco.Text) = 0 Then
                TotaleImponibileEnasarco.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("PercentualeCalcoloEnasarco")) Then
                PercentualeCalcoloEnasarco.Text = VarDataReader.Item("PercentualeCalcoloEnasarco")
            Else
                PercentualeCalcoloEnasarco.Text = ""
            End If

            If ConvertiInNumero(PercentualeCalcoloEnasarco.Text) = 0 Then
                PercentualeCalcoloEnasarco.Text = "100"
            End If

            If Not IsDBNull(VarDataReader.Item("EnasarcoPagato")) Then
                EnasarcoPagato.Checked = Converti10(VarDataReader.Item("EnasarcoPagato"))
            Else
                EnasarcoPagato.Checked = False
            End If

            ' The Enasarco reference date is loaded only when its control is visible. A hidden
            ' control keeps its earlier text.
            If DataRiferimentoEnasarco.Visible Then
                If Not IsDBNull(VarDataReader.Item("DataRiferimentoEnasarco")) Then
                    DataRiferimentoEnasarco.Text = VarDataReader.Item("DataRiferimentoEnasarco")
                Else
                    DataRiferimentoEnasarco.Text = ""
                End If
            End If



            ' The office code and PEC follow the same visibility choice as the fiscal codes above,
            ' so the two sets of fields never both receive values in one load.
            If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
                If Not IsDBNull(VarDataReader.Item("CodiceUfficio")) Then
                    CodiceUfficioFatturaSemplificata.Text = VarDataReader.Item("CodiceUfficio")
                Else
                    CodiceUfficioFatturaSemplificata.Text = ""
                End If

                If Not IsDBNull(VarDataReader.Item("PEC")) Then
                    PECFatturaSemplificata.Text = VarDataReader.Item("PEC")
                Else
                    PECFatturaSemplificata.Text = ""
                End If
            Else
                If Not IsDBNull(VarDataReader.Item("CodiceUfficio")) Then
                    CodiceUfficio.Text = VarDataReader.Item("CodiceUfficio")
                Else
                    CodiceUfficio.Text = ""
                End If

                If Not IsDBNull(VarDataReader.Item("PEC")) Then
                    PEC.Text = VarDataReader.Item("PEC")
                Else
                    PEC.Text = ""
                End If
            End If


            If Not IsDBNull(VarDataReader.Item("ProgressivoInvioFEInviato")) Then
                LabelProgressivoInvioFEInviato.Text = VarDataReader.Item("ProgressivoInvioFEInviato")
            Else
                LabelProgressivoInvioFEInviato.Text = ""
            End If


            'COMBO RIFERIMENTO DOCUMENTO PER FATTURA ELETTRONICA
            If Not IsDBNull(VarDataReader.Item("ComboRiferimentoDocumento")) Then
                ComboRiferimentoDocumento.Text = VarDataReader.Item("ComboRiferimentoDocumento")
            Else
                ComboRiferimentoDocumento.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("Cognome")) Then
                Cognome.Text = VarDataReader.Item("Cognome")
            Else
                Cognome.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("Nome")) Then
                Nome.Text = VarDataReader.Item("Nome")
            Else
                Nome.Text = ""
            End If

            ' Each recognised value assigns all three checkboxes. An unrecognised string assigns
            ' none of them, so they keep their earlier state. A null assigns only
            ' AziendaPrivata.Checked.
            If Not IsDBNull(VarDataReader.Item("TipoAnagrafica")) Then
                Dim tipo = VarDataReader.Item("TipoAnagrafica")
                Select Case tipo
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

            If Not IsDBNull(VarDataReader.Item("AbilitaScontoNettoDaPagare")) Then
                AbilitaScontoNettoDaPagare.Checked = Converti10(VarDataReader.Item("AbilitaScontoNettoDaPagare"))
            Else
                AbilitaScontoNettoDaPagare.Checked = False
            End If

            If Not IsDBNull(VarDataReader.Item("PercentualeScontoNettoDaPagare")) Then
                PercentualeScontoNettoDaPagare.Text = VarDataReader.Item("PercentualeScontoNettoDaPagare")
            Else
                PercentualeScontoNettoDaPagare.Text = ""
            End If

            If ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) = 0 Then
                PercentualeScontoNettoDaPagare.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("CodiceDestinazione")) Then
                CodiceDestinazione.Text = VarDataReader.Item("CodiceDestinazione")
            Else
                CodiceDestinazione.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("CausaleFE")) Then
                CausaleFE.Text = VarDataReader.Item("CausaleFE")
            Else
                CausaleFE.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("TipoDato")) Then
                TipoDato.Text = VarDataReader.Item("TipoDato")
            Else
                TipoDato.Text = ""
            End If


            If Not IsDBNull(VarDataReader.Item("RiferimentoTesto")) Then
                RiferimentoTesto.Text = VarDataReader.Item("RiferimentoTesto")
            Else
                RiferimentoTesto.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("RiferimentoNumero")) Then
                RiferimentoNumero.Text = FormatNumber(VarDataReader.Item("RiferimentoNumero"), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                ' Here the blank-on-zero test uses ConvertiInNumeroPerDB instead of
                ' ConvertiInNumero, and it is nested inside the non-null branch.
                If ConvertiInNumeroPerDB(RiferimentoNumero.Text) = 0 Then
                    RiferimentoNumero.Text = ""
                End If
            Else
                RiferimentoNumero.Text = ""
            End If

            If Not IsDBNull(VarDataReader.Item("RiferimentoData")) Then
                RiferimentoData.Text = VarDataReader.Item("RiferimentoData")
            Else
                RiferimentoData.Text = ""
            End If

        End If

        ' Closed after the If, so the reader is released whether or not a row was found.
        ' Everything below works only on the control contents and on helper calls.
        VarDataReader.Close()


        ' The series controls are shown only when the document has a series. An empty series hides
        ' them.
        If SerieDocumento.Text = "" Then
            MostraNascondiSerie("Nascondi")
        Else
            MostraNascondiSerie("Mostra")
        End If


        ' Runs after the amount may have been blanked, so a zero or missing adjustment amount
        ' always leaves TipoSottraiAggiungi empty.
        If ConvertiInNumero(ImportoSottraiAggiungi.Text) = 0 Then
            TipoSottraiAggiungi.Text = ""
        End If


        ' The visibility of the two manual-payment checkboxes and Label43 follows
        ' UtilizzaScadenzeManuali, which is not read from the row. ScadenzeManuali, loaded above,
        ' does not decide it.
        If UtilizzaScadenzeManuali.Checked = False Then
            RiBaPagamentoManuale.Visible = False
            BonificoPagamentoManuale.Visible = False
            Label43.Visible = False

        Else
            RiBaPagamentoManuale.Visible = True
            BonificoPagamentoManuale.Visible = True
            Label43.Visible = True

        End If
        CaricaParametriPagamento()

        ' The bank and payment tab is set up for every document kind except "Fattura Conto Terzi"
        ' and "Integrazione".
        If TipologiaParametriDocumento.Text <> "Fattura Conto Terzi" And TipologiaParametriDocumento.Text <> "Integrazione" Then
            ImpostaTabBancaPagamento()
        End If


        ' After a save, CliccatoPulsanteSalva skips reloading the anagrafica variables, rows, due
        ' dates and reference documents, so those keep what is already on screen. The same flag
        ' also suppresses the timing display at the end.
        If CliccatoPulsanteSalva = False Then

            ValorizzaVariabiliAnagrafica()
            ' ModelloX chooses where the rows come from. The extra-data grid is loaded only for
            ' ordinary rows, and only when the electronic-invoice button is visible.
            If ModelloX.Checked = False Then
                CaricaRighe()
                If InviaFatturaElettronica.Visible Then
                    CaricaGrigliaAltriDati()
                End If

            Else
                CaricaRigheDaDBOFT()
            End If
            CaricaScadenze()
            CaricaDocumentiDiRiferimento()

        End If


        InfoRighe.Text = ""

        ' The due-date controls are locked for automatic or for manual mode, following the
        ' ScadenzeAutomatiche value loaded from the row.
        If ScadenzeAutomatiche.Checked = True Then
            BloccaSbloccaScadenzeManualiAutomatiche("Automatica")
        Else
            BloccaSbloccaScadenzeManualiAutomatiche("Manuale")
        End If

        'Serve solo per colroare le scandenze saltate non incassate
        'prima di chiamare la procedura verfica che il documento sia
        'FATTURA
        ColoraStatoScadenze()

        ' Without the net-to-pay discount, the base label shows a formatted zero such as "0,00 €"
        ' rather than a leftover value.
        If AbilitaScontoNettoDaPagare.Checked Then
            ValorizzaLabelBaseDiScontoNettoDaPagare()
        Else
            LabelNettoDaPagare.Text = FormatNumber(0, g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " €"
        End If

        'con TriState.UseDefault applico il formato di default del computer ma facendo cambiare la gestione internazionale su opzioni area riconosco la virgola ma senza togliere i millesimi (togleidnoil punto)

        If Pagamento.Text = "" Then
            ' An empty payment shows the selection hint. Otherwise the code is checked: a known
            ' code colours the payment field like the info controls, and an unknown code is
            ' cleared and the field turned white. The hint is hidden in both of those cases.
            LabelSelezionaPagamento.Visible = True
        Else
            If EsistenzaCodicePagamento(CodicePagamento.Text) Then
                Pagamento.BackColor = ColoreInfo.BackColor
            Else
                CodicePagamento.Text = ""
                Pagamento.BackColor = Color.White
            End If
            LabelSelezionaPagamento.Visible = False
        End If

        ' Trim makes fields that hold only spaces count as empty. The three collection-fee fields
        ' take CodiceAnagrafica's background only when all three are filled in; otherwise all
        ' three turn white.
        If (Trim(DescrizioneSpeseIncasso.Text) <> "" And Trim(ImportoSpeseIncasso.Text) <> "" And Trim(CodiceIvaSpeseIncasso.Text) <> "") Then
            DescrizioneSpeseIncasso.BackColor = CodiceAnagrafica.BackColor
            ImportoSpeseIncasso.BackColor = CodiceAnagrafica.BackColor
            CodiceIvaSpeseIncasso.BackColor = CodiceAnagrafica.BackColor
        Else
            DescrizioneSpeseIncasso.BackColor = Color.White
            ImportoSpeseIncasso.BackColor = Color.White
            CodiceIvaSpeseIncasso.BackColor = Color.White
        End If


        ' With no agent code, EsistenzaProvvigioniPerGruppo is not assigned and keeps its previous
        ' state.
        If CodiceAgente.Text <> "" Then
            EsistenzaProvvigioniPerGruppo.Checked = ControllaEsistenzaProvvigioniPerGruppo(CodiceAgente.Text)
        End If

        ' These refresh calls run after the rows and due dates have been loaded, so they work on
        ' the complete document.
        CaricaComboRagioneSocialeDestinazione()
        ControllaStatoPagamentoDocumento()
        DimensionaGrigliaRighe()
        AggiornaGrigliaTotali()
        AggiornaLabelInvioFE()

        If AbilitaEnasarco.Checked Then 'la inserisco qua perchè alcune volte rimaneva sull icona della provvigione con allerta
            AggiornaEnasarcoAnagrafica()
        End If


        If AbilitaRitenuta.Checked Then 'la inserisco qua perchè alcune volte rimaneva sull icona della provvigione con allerta
            AggiornaRitenutaAnagrafica()
        End If


        AggiornaLabelAllegati()
        ' Turns off the form's key preview once loading is finished.
        KeyPreview = False
        ' Only a document that has notes changes the toggle's caption and sets it to bold Arial 9.
        ' An empty note leaves VisualizzaNote as it was.
        If NoteDocumento.Text <> "" Then
            VisualizzaNote.Text = "««                       Visualizza Note"
            VisualizzaNote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)

        End If



        ' The profit calculation menu item is enabled only when the total is non-zero and the
        ' document is not DaTerzi. A zero total disables it whatever DaTerzi is.
        If ConvertiInNumeroPerDB(TotaleDocumento.Text) <> 0 Then
            If DaTerzi.Checked = False Then
                CalcolaGuadagnoToolStripMenuItem.Enabled = True
            Else
                CalcolaGuadagnoToolStripMenuItem.Enabled = False
            End If

        Else
            CalcolaGuadagnoToolStripMenuItem.Enabled = False
        End If


        ' The update-article-prices option is cleared on every load, so it never carries over from
        ' the previous document.
        AggiornaPrezziArticoli.Checked = False

        ' These flags are lowered only here, after every helper above has run, so those helpers
        ' also ran with them True.
        NonEffettuareEventiMentreCaricaDocumento = False
        CaricamentoDocumentoInCorso = False
        NonChiedereDiModificareIMgazziniDiOgniArticolo = False

        ' The lock state is read under a key built from the raw Indice text, for example
        ' "DocumentoBloccato_125". The assignment happens after the load flags are down. Unlike
        ' the query, this text is not passed through Val, so " 125" would build a different key.
        DocumentoBloccato.Checked = Converti10(LeggiVarInteger("DocumentoBloccato_" & Indice.Text))

        Me.Cursor = Cursors.Default
        SwCarica.Stop()
        If CliccatoPulsanteSalva = False Then
            ' Elapsed seconds are shown with two decimals in the regional format; 0.4567 seconds
            ' shows as "0,46" with a comma decimal separator.
            TempoRegistrazione.Text = FormatNumber(SwCarica.Elapsed.TotalSeconds, 2)
        End If

        SwCarica.Reset()

        ' Set last, after every assignment and helper call above, so the freshly loaded document
        ' starts out unmodified whatever those steps did.
        Modificato = False
    End Sub

End Class
