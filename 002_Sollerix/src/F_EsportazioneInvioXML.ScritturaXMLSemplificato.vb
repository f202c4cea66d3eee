' Builds a simplified electronic invoice XML file from the form's controls and its line grid, and
' can embed one user-chosen attachment as Base64. The export runs in a single pass: attachment
' choice and size check first, then the header (transmission, seller, buyer), then the body with
' general data, the line blocks and the attachment. ErroreCreazioneXML is form state that the
' export clears at the start and sets on any failure, so callers can test it afterwards. A helper
' prepends error text to a shared text log, and a selection handler enables or disables the
' reference fields by document type.
Imports System.IO
Imports System.Xml

Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the whole invoice to PercorsoSalvataggioFileDaEsportare in one XmlTextWriter pass, so
    ''' every WriteStartElement must be matched by a WriteEndElement in the same order or the
    ''' nesting shifts. On success ErroreCreazioneXML stays False. On an oversize attachment or any
    ''' runtime error it ends True.
    ''' </summary>
    Public Sub EsportaXMLSemplificato(ByVal PercorsoSalvataggioFileDaEsportare As String)

        Dim ComandoSQL As New OleDb.OleDbCommand
        Dim ScriviXmlSemplificato As XmlTextWriter 'oggetto che permette di scrivere il file XML
        Dim DescrizioneDelBene As String
        Dim TrovatoZero As Boolean
        Dim NaturaOperazione As String
        Dim ImportoTotaleRiga As Double
        Dim i_DecimaliQta As Integer
        Dim i_DecimaliPrezzo As Integer
        Dim PercorsoDellAllegatoDaInserire As String
        Dim NomeDelFileDaInserire As String
        Dim EstensioneAllegato As String
        Dim DescrizioneAllegato As String
        Dim UltimoPercorsoRicercaAllegato As String
        Dim Target As System.IO.FileInfo
        Dim ReadBytes As Byte()
        Dim Base64 As String
        Dim EsisteIvato As Boolean

        ' Any runtime error below jumps to the handler at the end, which shows the message and
        ' closes the form. ErroreCreazioneXML is set on that path, as by the attachment size
        ' checks.
        On Error GoTo ErroreCreazioneFileXML

        PercorsoDellAllegatoDaInserire = ""
        NomeDelFileDaInserire = ""
        EstensioneAllegato = ""
        DescrizioneAllegato = ""
        Base64 = ""
        UltimoPercorsoRicercaAllegato = ""
        EsisteIvato = False

        ErroreCreazioneXML = False

        ' The last attachment folder is stored under a key built from the machine name and
        ' g_Utente, so each workstation and user pair remembers its own start folder.
        UltimoPercorsoRicercaAllegato = LeggiVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente)

        If AllegaFile.Checked = True Then
            OpenFileDialog1.Filter = "File |*.pdf;*.doc;*.docx;*.bmp;*.jpg;*.png;*.zip;*.rar|Tutti i file|*.*"""
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Title = "Seleziona file da allegare alla fattura ..."
            ' An empty stored value, for example on first use, falls back to the user's Desktop as
            ' the dialog's starting folder.
            If UltimoPercorsoRicercaAllegato <> "" Then
                OpenFileDialog1.InitialDirectory = UltimoPercorsoRicercaAllegato
            Else
                OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
            End If
            ' If the dialog is cancelled, every attachment variable stays empty, and the Allegati
            ' block near the end is skipped because PercorsoDellAllegatoDaInserire is still blank.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                PercorsoDellAllegatoDaInserire = OpenFileDialog1.FileName
                NomeDelFileDaInserire = OpenFileDialog1.SafeFileName
                EstensioneAllegato = System.IO.Path.GetExtension(OpenFileDialog1.SafeFileName)
                ' The description is trimmed and capped at 100 characters. An empty answer later
                ' leaves out the DescrizioneAttachment element.
                DescrizioneAllegato = Trim(InputBox("Inserire la descrizione dell'allegato:", "Descrizione Allegato"))
                If Len(DescrizioneAllegato) > 100 Then
                    DescrizioneAllegato = Mid(DescrizioneAllegato, 1, 100)
                End If
                ' The folder is saved before the size check, so even a file that is then rejected
                ' as too large updates the remembered start folder.
                ScriviVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente, System.IO.Path.GetDirectoryName(PercorsoDellAllegatoDaInserire))
                Target = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName)
                ' The size limit depends on the first three characters of the transmission format:
                ' those starting with FPA allow 5000 KB, all others 500 KB. For example, a 600 KB
                ' file passes for an FPA format and is rejected otherwise. Exit Sub happens before
                ' the writer is created, so no XML file is produced.
                If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
                    If ConvertiByteinKB(Target.Length) > 5000 Then
                        MsgBox("File troppo grande!" & Chr(13) & Chr(10) & "Le dimensioni dell'allegato non possono superare i 5MB.", MsgBoxStyle.Exclamation)
                        ErroreCreazioneXML = True
                        Exit Sub
                    End If
                Else
                    If ConvertiByteinKB(Target.Length) > 500 Then
                        MsgBox("File troppo grande!" & Chr(13) & Chr(10) & "Le dimensioni dell'allegato non possono superare i 500KB.", MsgBoxStyle.Exclamation)
                        ErroreCreazioneXML = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' The decimal counts are floored at 2. For example, g_DecimaliQta = 0 gives i_DecimaliQta
        ' = 2, while 3 is kept as 3.
        If g_DecimaliQta < 2 Then
            i_DecimaliQta = 2
        Else
            i_DecimaliQta = g_DecimaliQta
        End If

        If g_DecimaliPrezzo < 2 Then
            i_DecimaliPrezzo = 2
        Else
            i_DecimaliPrezzo = g_DecimaliPrezzo
        End If

        ' Opening the writer on the path creates or truncates the target file, with UTF-8
        ' encoding. From here on, the error handler closes it if something fails.
        ScriviXmlSemplificato = New XmlTextWriter(PercorsoSalvataggioFileDaEsportare, System.Text.Encoding.UTF8)
        ScriviXmlSemplificato.Formatting = Formatting.Indented 'imposta il formato di indentazione 

        ScriviXmlSemplificato.WriteStartDocument()
        ScriviXmlSemplificato.WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='FSM_10.xsl'")

        ' The root element name and the namespace declarations are written as literal names and
        ' attributes. The versione attribute repeats the same format text that is written again in
        ' FormatoTrasmissione below.
        ScriviXmlSemplificato.WriteStartElement("p:FatturaElettronicaSemplificata")

        ScriviXmlSemplificato.WriteAttributeString("xmlns:xs", "http://www.w3.org/2001/XMLSchema")
        ScriviXmlSemplificato.WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#")
        ScriviXmlSemplificato.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
        ScriviXmlSemplificato.WriteAttributeString("xmlns:p", "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.0")
        ScriviXmlSemplificato.WriteAttributeString("versione", FormatoTrasmissione.Text)

        ScriviXmlSemplificato.WriteStartElement("FatturaElettronicaHeader")

        ScriviXmlSemplificato.WriteStartElement("DatiTrasmissione")

        ScriviXmlSemplificato.WriteStartElement("IdTrasmittente")
        ScriviXmlSemplificato.WriteElementString("IdPaese", UCase(IDPaeseTrasmittente.Text))
        ScriviXmlSemplificato.WriteElementString("IdCodice", IDCodiceTrasmittente.Text)
        ScriviXmlSemplificato.WriteEndElement()

        ScriviXmlSemplificato.WriteElementString("ProgressivoInvio", ProgressivoInvioTrasmissione.Text)
        ScriviXmlSemplificato.WriteElementString("FormatoTrasmissione", FormatoTrasmissione.Text)
        ScriviXmlSemplificato.WriteElementString("CodiceDestinatario", UCase(CodiceDestinatarioTrasmissione.Text))
        ' PECDestinatario is written only when the global flag is on, the field is not blank, and
        ' the trimmed text passes FormatoEmailCorretto. Otherwise the element is left out without
        ' any message.
        If g_UtilizzaWebService2CSolProduzione = True Then
            If Trim(PECDestinatario.Text) <> "" Then
                If FormatoEmailCorretto(Trim(PECDestinatario.Text)) = True Then
                    ScriviXmlSemplificato.WriteElementString("PECDestinatario", Trim(PulisciStringaDaCaratteriSpeciali(PECDestinatario.Text)))
                End If
            End If
        End If

        ScriviXmlSemplificato.WriteEndElement() 'chiude il tag DatiTrasmissione

        ScriviXmlSemplificato.WriteStartElement("CedentePrestatore")

        ScriviXmlSemplificato.WriteStartElement("IdFiscaleIVA")
        ScriviXmlSemplificato.WriteElementString("IdPaese", UCase(Trim(IDPaeseCedente.Text)))
        ScriviXmlSemplificato.WriteElementString("IdCodice", Trim(IDCodiceCedente.Text))
        ScriviXmlSemplificato.WriteEndElement()

        ' The seller's CodiceFiscale comes from configuration, not from the form, and only for an
        ' invoice that is neither third-party nor integration. A length of 11 is checked with
        ' ControllaPIVA and a length of 16 with ControllaCF. Any other length, or a failed check,
        ' writes nothing.
        If FatturaContoTerzi.Checked = False And FatturaIntegrazione.Checked = False Then
            If g_CodiceFiscaleInseritoInConfigurazioni.Length = 11 Then
                If ControllaPIVA(g_CodiceFiscaleInseritoInConfigurazioni) <> False Then
                    ScriviXmlSemplificato.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni))
                End If
            End If

            If g_CodiceFiscaleInseritoInConfigurazioni.Length = 16 Then
                If ControllaCF(g_CodiceFiscaleInseritoInConfigurazioni) <> False Then
                    ScriviXmlSemplificato.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni))
                End If
            End If
        End If

        ' PersonaGiuridica chooses between a single Denominazione and the Nome plus Cognome pair.
        ' Each text goes through PulisciStringaFeXml before trimming.
        If PersonaGiuridica.Checked = True Then
            ScriviXmlSemplificato.WriteElementString("Denominazione", Trim(FunzioniGenerali.PulisciStringaFeXml(DenominazioneCedente.Text)))
        Else
            ScriviXmlSemplificato.WriteElementString("Nome", Trim(FunzioniGenerali.PulisciStringaFeXml(NomeCedente.Text)))
            ScriviXmlSemplificato.WriteElementString("Cognome", Trim(FunzioniGenerali.PulisciStringaFeXml(CognomeCedente.Text)))
        End If

        ScriviXmlSemplificato.WriteStartElement("Sede")
        ScriviXmlSemplificato.WriteElementString("Indirizzo", TogliPallino(Trim(FunzioniGenerali.PulisciStringaFeXml(IndirizzoCedente.Text))))
        ScriviXmlSemplificato.WriteElementString("CAP", Trim(CapCedente.Text))
        ScriviXmlSemplificato.WriteElementString("Comune", FunzioniGenerali.PulisciStringaFeXml(ComuneCedente.Text))


        ' Provincia also comes from configuration, under the same third-party and integration
        ' condition, and is written only if ControllaCorrettezzaProvincia accepts it.
        If FatturaContoTerzi.Checked = False And FatturaIntegrazione.Checked = False Then
            If ControllaCorrettezzaProvincia(g_ProvinciaInseritaInConfigurazioni) <> False Then
                ScriviXmlSemplificato.WriteElementString("Provincia", UCase(g_ProvinciaInseritaInConfigurazioni))
            End If
        End If

        ScriviXmlSemplificato.WriteElementString("Nazione", UCase(NazioneCedente.Text))
        ScriviXmlSemplificato.WriteEndElement()

        ' The StabileOrganizzazione block appears only when its address is not blank. Its CAP,
        ' Comune and Nazione are then written as they are, even if empty.
        If Trim(IndirizzoStabileOrganizzazione.Text) <> "" Then

            ScriviXmlSemplificato.WriteStartElement("StabileOrganizzazione")

            ScriviXmlSemplificato.WriteElementString("Indirizzo", TogliPallino(Trim(FunzioniGenerali.PulisciStringaFeXml(IndirizzoStabileOrganizzazione.Text))))
            ScriviXmlSemplificato.WriteElementString("CAP", Trim(CapStabileOrganizzazione.Text))
            ScriviXmlSemplificato.WriteElementString("Comune", FunzioniGenerali.PulisciStringaFeXml(ComuneStabileOrganizzazione.Text))
            ScriviXmlSemplificato.WriteElementString("Nazione", UCase(NazioneStabileOrganizzazione.Text))

            ScriviXmlSemplificato.WriteEndElement()

        End If

        ' A non-empty Ufficio drives the whole IscrizioneREA block. CapitaleSociale is added only
        ' when it is above zero, while SocioUnico (SU or SM) and StatoLiquidazione (LS or LN) are
        ' always written inside the block.
        If Ufficio.Text <> "" Then

            ScriviXmlSemplificato.WriteStartElement("IscrizioneREA")

            ScriviXmlSemplificato.WriteElementString("Ufficio", UCase(Trim(Ufficio.Text)))
            ScriviXmlSemplificato.WriteElementString("NumeroREA", Trim(NumeroREA.Text))

            If ConvertiInNumero(CapitaleSociale.Text) > 0 Then
                ' The amount is rounded to g_DecimaliValuta decimals by FormatNumber and then
                ' handed to ConvertiInNumeroPerXML for the XML number form.
                ScriviXmlSemplificato.WriteElementString("CapitaleSociale", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(CapitaleSociale.Text), g_DecimaliValuta, vbUseDefault, vbUseDefault, vbUseDefault)))
            End If

            If SocioUnico.Checked = True Then
                ScriviXmlSemplificato.WriteElementString("SocioUnico", "SU")
            Else
                ScriviXmlSemplificato.WriteElementString("SocioUnico", "SM")
            End If

            If InLiquidazione.Checked = True Then
                ScriviXmlSemplificato.WriteElementString("StatoLiquidazione", "LS")
            Else
                ScriviXmlSemplificato.WriteElementString("StatoLiquidazione", "LN")
            End If

            ScriviXmlSemplificato.WriteEndElement()

        End If

        ' Only the first four characters of the combo text are used as the code. For example, text
        ' "ABCD xyz" writes "ABCD". The same slicing is applied to TipoDocumento below.
        ScriviXmlSemplificato.WriteElementString("RegimeFiscale", Mid(RegimeFiscaleCedente.Text, 1, 4))

        ScriviXmlSemplificato.WriteEndElement() 'chiude il tag CedentePrestatore

        ScriviXmlSemplificato.WriteStartElement("CessionarioCommittente")
        ScriviXmlSemplificato.WriteStartElement("IdentificativiFiscali")

        ' The buyer's IdFiscaleIVA needs both country and VAT number to be non-blank, and
        ' CodiceFiscale is tested on its own. If both are blank, IdentificativiFiscali is still
        ' written, but empty.
        If Trim(Stato.Text) <> "" And Trim(PartitaIva.Text) <> "" Then
            ScriviXmlSemplificato.WriteStartElement("IdFiscaleIVA")
            ScriviXmlSemplificato.WriteElementString("IdPaese", UCase(Trim(Stato.Text)))
            ScriviXmlSemplificato.WriteElementString("IdCodice", UCase(Trim(Me.PartitaIva.Text)))
            ScriviXmlSemplificato.WriteEndElement()
        End If

        If Trim(CodiceFiscale.Text) <> "" Then
            ScriviXmlSemplificato.WriteElementString("CodiceFiscale", UCase(Trim(CodiceFiscale.Text)))
        End If

        ScriviXmlSemplificato.WriteEndElement() 'chiude il tag IdentificativiFiscali
        ScriviXmlSemplificato.WriteEndElement() 'chiude il tag CessionarioCommittente

        ' SoggettoEmittente with value CC is written only for a third-party invoice, inside the
        ' header after the buyer.
        If FatturaContoTerzi.Checked = True Then
            ScriviXmlSemplificato.WriteStartElement("SoggettoEmittente")
            ScriviXmlSemplificato.WriteString("CC")
            ScriviXmlSemplificato.WriteEndElement() 'chiude il tag SoggettoEmittente
        End If

        ScriviXmlSemplificato.WriteEndElement() 'chiude il tag FatturaElettronicaHeader

        ScriviXmlSemplificato.WriteStartElement("FatturaElettronicaBody")

        ScriviXmlSemplificato.WriteStartElement("DatiGenerali")
        ScriviXmlSemplificato.WriteStartElement("DatiGeneraliDocumento")
        ScriviXmlSemplificato.WriteElementString("TipoDocumento", Mid(TipoDocumentoFE.Text, 1, 4))
        ScriviXmlSemplificato.WriteElementString("Divisa", "EUR")
        ' The date text is parsed with DateValue and rebuilt as year-month-day, with month and day
        ' padded to two digits. For example, day 5 and month 3 become 05 and 03. Text that
        ' DateValue cannot parse raises an error and jumps to the handler.
        ScriviXmlSemplificato.WriteElementString("Data", Year(DateValue(DataDocumento.Text)) & "-" & Format(Month(DateValue(DataDocumento.Text)), "00") & "-" & Format(Microsoft.VisualBasic.DateAndTime.Day(DateValue(DataDocumento.Text)), "00"))
        If SerieDocumento.Text <> "" Then
            ' The series is appended straight after the trimmed number with no separator. For
            ' example, number "12" and series "A" give "12A".
            ScriviXmlSemplificato.WriteElementString("Numero", Trim(NumeroDocumento.Text) & SerieDocumento.Text)
        Else
            ScriviXmlSemplificato.WriteElementString("Numero", Trim(NumeroDocumento.Text))
        End If
        ' BolloVirtuale SI is emitted only when the stamp amount converts to a value above zero.
        If ConvertiInNumero(Me.ImportoBollo.Text) > 0 Then
            ScriviXmlSemplificato.WriteElementString("BolloVirtuale", "SI")
        End If
        ScriviXmlSemplificato.WriteEndElement() 'chiude il tag DatiGeneraliDocumento
        ScriviXmlSemplificato.WriteEndElement() 'chiude il tag DatiGenerali

        'righe
        For r As Integer = 0 To Righe.RowCount - 1 Step 1

            ' Every grid row opens and closes its own DatiBeniServizi element. Only the children
            ' depend on the test below, so a row that fails it still produces an empty element.
            ScriviXmlSemplificato.WriteStartElement("DatiBeniServizi")

            DescrizioneDelBene = ""

            ' A row is exported only when quantity (column 3) is above zero, the description
            ' (column 1) is not blank, and a VAT code is present in column 8.
            If ConvertiInNumeroPerDB(Righe.Rows(r).Cells(3).FormattedValue) > 0 And Trim(Righe.Rows(r).Cells(1).FormattedValue) <> "" And Righe.Rows(r).Cells(8).FormattedValue <> "" Then 'esporta solo le righe con quantità maggiore di zero

                DescrizioneDelBene = Righe.Rows(r).Cells(1).FormattedValue
                DescrizioneDelBene = FunzioniGenerali.PulisciStringaFeXml(DescrizioneDelBene)
                ' The description is cleaned first and then cut to its first 1000 characters.
                If Len(DescrizioneDelBene) > 1000 Then
                    ScriviXmlSemplificato.WriteElementString("Descrizione", DescrizioneDelBene.ToString.Substring(0, 1000))
                Else
                    ScriviXmlSemplificato.WriteElementString("Descrizione", DescrizioneDelBene)
                End If

                ' When prices exclude VAT, the column 9 amount and the rate looked up for the
                ' column 8 code are passed to AggiungiIva. When prices include VAT, column 9 is
                ' used as it is.
                If IvaInclusa.Checked = False Then
                    ImportoTotaleRiga = AggiungiIva(ConvertiInNumero(Righe.Rows(r).Cells(9).FormattedValue), ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(r).Cells(8).FormattedValue)))
                Else
                    ImportoTotaleRiga = ConvertiInNumero(Righe.Rows(r).Cells(9).FormattedValue)
                End If

                ScriviXmlSemplificato.WriteElementString("Importo", ConvertiInNumeroPerXML(FormatNumber(ImportoTotaleRiga, g_DecimaliValuta, vbUseDefault, vbUseDefault, vbUseDefault)))

                ScriviXmlSemplificato.WriteStartElement("DatiIVA")
                ' Imposta is taken from column 16 as already stored, not recalculated here.
                ' Aliquota comes from the VAT code lookup and is always formatted with 2 decimals.
                ScriviXmlSemplificato.WriteElementString("Imposta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(Righe.Rows(r).Cells(16).FormattedValue), g_DecimaliValuta, vbUseDefault, vbUseDefault, vbUseDefault)))
                ScriviXmlSemplificato.WriteElementString("Aliquota", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(r).Cells(8).FormattedValue)), 2, vbUseDefault, vbUseDefault, vbUseDefault)))
                ScriviXmlSemplificato.WriteEndElement() 'chiude il tag DatiIVA

                ' TrovatoZero is reset for each row, so Natura and RiferimentoNormativo depend
                ' only on the current row's VAT code.
                TrovatoZero = False

                'solo per Natura
                NaturaOperazione = TrovaClasseCodiceIva(Righe.Rows(r).Cells(8).FormattedValue)
                ' Natura is written only when the VAT code's class maps to a non-empty nature.
                ' Only then is a RiferimentoNormativo added.
                If TrovaNaturaClasseIva(NaturaOperazione) <> "" Then
                    ScriviXmlSemplificato.WriteElementString("Natura", TrovaNaturaClasseIva(NaturaOperazione))
                    TrovatoZero = True
                End If

                If TrovatoZero = True Then

                    ' The customer's own VAT wording wins when it is set and its code equals this
                    ' row's code. Otherwise the VAT code's print wording is used. In both cases
                    ' the cleaned text is capped at 100 characters.
                    If DicituraIvaAnagrafica.Text <> "" And CodiceIvaAnagrafica.Text = Righe.Rows(r).Cells(8).FormattedValue Then
                        If Len(DicituraIvaAnagrafica.Text) > 100 Then
                            ScriviXmlSemplificato.WriteElementString("RiferimentoNormativo", Mid(FunzioniGenerali.PulisciStringaFeXml(DicituraIvaAnagrafica.Text), 1, 100))
                        Else
                            ScriviXmlSemplificato.WriteElementString("RiferimentoNormativo", FunzioniGenerali.PulisciStringaFeXml(DicituraIvaAnagrafica.Text))
                        End If
                    Else
                        If Len(TrovaDicituraInStampaCodiceIva(Righe.Rows(r).Cells(8).FormattedValue)) > 100 Then
                            ScriviXmlSemplificato.WriteElementString("RiferimentoNormativo", Mid(FunzioniGenerali.PulisciStringaFeXml(TrovaDicituraInStampaCodiceIva(Righe.Rows(r).Cells(8).FormattedValue)), 1, 100))
                        Else
                            ScriviXmlSemplificato.WriteElementString("RiferimentoNormativo", FunzioniGenerali.PulisciStringaFeXml(TrovaDicituraInStampaCodiceIva(Righe.Rows(r).Cells(8).FormattedValue)))
                        End If
                    End If

                End If

            End If

            ScriviXmlSemplificato.WriteEndElement() 'chiude il tag DatiBeniServizi

        Next

        'CODICE PER L'ALLEGATO
        If PercorsoDellAllegatoDaInserire <> "" Then

            ' The whole attachment is read into memory and Base64-encoded, so the XML grows by
            ' about four thirds of the file size.
            ScriviXmlSemplificato.WriteStartElement("Allegati")

            ReadBytes = My.Computer.FileSystem.ReadAllBytes(PercorsoDellAllegatoDaInserire)
            Base64 = Convert.ToBase64String(ReadBytes)
            Dim ValoreEstensione As String = TogliPuntoDaEstensione(EstensioneAllegato)

            ScriviXmlSemplificato.WriteElementString("NomeAttachment", NomeDelFileDaInserire)
            ' ZIP and RAR extensions also set AlgoritmoCompressione. FormatoAttachment is always
            ' the uppercased extension returned by TogliPuntoDaEstensione.
            If UCase(ValoreEstensione) = "ZIP" Or UCase(ValoreEstensione) = "RAR" Then
                ScriviXmlSemplificato.WriteElementString("AlgoritmoCompressione", UCase(ValoreEstensione))
            End If
            ScriviXmlSemplificato.WriteElementString("FormatoAttachment", UCase(ValoreEstensione))
            If DescrizioneAllegato <> "" Then
                ScriviXmlSemplificato.WriteElementString("DescrizioneAttachment", DescrizioneAllegato)
            End If

            ScriviXmlSemplificato.WriteElementString("Attachment", Base64)

            ScriviXmlSemplificato.WriteEndElement()

        End If

        ScriviXmlSemplificato.WriteEndElement() ' chiude il tag FatturaElettronicaBody
        ScriviXmlSemplificato.WriteEndElement() ' chiude il tag FatturaElettronicaSemplificata

        'IMPORTANTE per scrivere il file
        ScriviXmlSemplificato.Flush()
        ' Flush followed by Close pushes buffered content to disk and releases the file. Skipping
        ' them can leave the file incomplete or locked.
        ScriviXmlSemplificato.Close()
        Console.ReadLine()

        ' Error trapping is switched off and the method exits here, so the success path never
        ' falls into the handler below.
        On Error GoTo 0
        Exit Sub

' The handler sets the failure flag and closes the writer only if it was created, since an error
' before it is opened leaves it Nothing. It then shows the error number and description and closes
' the form.
ErroreCreazioneFileXML:
        ErroreCreazioneXML = True
        If ScriviXmlSemplificato IsNot Nothing Then ScriviXmlSemplificato.Close()
        MsgBox("Si è verificato un errore durante l'esportazione!" & Chr(13) & "Errore: " & Err.Number & " - " & Err.Description, vbCritical)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Prepends an entry to a shared log in g_CartellaCondivisaFileTemporanei: the description, the
    ''' error text and a blank line come before the earlier content, so the newest entry is on top.
    ''' The file is created empty if missing, and it is read and rewritten whole on every call.
    ''' </summary>
    Sub ScriviErroreInTXT(ByVal DescrizioneFattura As String, ByVal TestoErrore As String)
        Dim PercorsoFileErroreTXT As String
        Dim TestoFileTXT As String
        Dim TestoAttuale As String

        PercorsoFileErroreTXT = g_CartellaCondivisaFileTemporanei & "\" & "Errori FE.txt"
        If File.Exists(PercorsoFileErroreTXT) = False Then
            System.IO.File.WriteAllText(PercorsoFileErroreTXT, "")
        End If

        TestoAttuale = File.ReadAllText(PercorsoFileErroreTXT)
        TestoFileTXT = DescrizioneFattura & Chr(13) & Chr(10) & TestoErrore & Chr(13) & Chr(10) & Chr(13) & Chr(10) & TestoAttuale

        System.IO.File.WriteAllText(PercorsoFileErroreTXT, TestoFileTXT)
    End Sub

    ''' <summary>
    ''' Choosing DDT disables the commessa, CUP and CIG reference fields. Any other value, including
    ''' an empty one, enables all three again.
    ''' </summary>
    Private Sub TipoRiferimentiDocumenti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TipoRiferimentiDocumenti.SelectedIndexChanged
        Select Case TipoRiferimentiDocumenti.Text
            Case "DDT"
                CodiceCommessaRiferimentiDocumenti.Enabled = False
                CodiceCUPRiferimentiDocumenti.Enabled = False
                CodiceCIGRiferimentiDocumenti.Enabled = False
            Case Else
                CodiceCommessaRiferimentiDocumenti.Enabled = True
                CodiceCUPRiferimentiDocumenti.Enabled = True
                CodiceCIGRiferimentiDocumenti.Enabled = True
        End Select
    End Sub

End Class
