' Builds an electronic invoice in the FatturaElettronica XML layout from the values currently on
' this form and writes it to the path the caller passes in. EsportaXML reads text boxes, check
' boxes and the grids Righe, GrigliaIvaDocumento, GrigliaRiferimentiDocumenti,
' GrigliaCollegamentiRigheRiferimentiDocumenti, GrigliaAltriDati and GrigliaScadenze, together
' with global settings such as g_DecimaliValuta. It streams elements in schema order through a
' single XmlTextWriter: first the header (transmission, seller, buyer), then the body (general
' data, references, transport, line details, VAT summaries, payments and an optional attachment).
' Helper functions look up VAT rates, natures and payment codes, and turn numbers into XML text.
' The shared flag ErroreCreazioneXML is cleared on entry and set when the attachment is rejected
' or when a runtime error reaches the Errore handler, which also closes the form.
Imports System.Data.OleDb
Imports Sollerix.FunzioniGenerali
Imports System.IO
Imports System.Xml

Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    Sub EsportaXML(ByVal PercorsoSalvataggioFileDaEsportare As String)

        Dim DbcommandConnessioneGenerale As New OleDbCommand
        ' From here until On Error GoTo 0, every runtime error jumps to Errore. That includes
        ' DateValue on date text it cannot parse, Substring on a code shorter than four
        ' characters, and file read failures. Those cases end the whole export instead of just
        ' leaving out one field.
        On Error GoTo Errore

        'Esportazione della fattura in formato xml
        Dim XMLFile As XmlTextWriter
        ' i is the running NumeroLinea counter shared by priced, descriptive and expense lines.
        ' ii, j and k are reused as loop indices in several unrelated sections, so their values
        ' carry no meaning from one section to the next.
        Dim i As Integer
        Dim ii As Integer
        Dim j As Integer
        ' QtaItems holds the cleaned discount text of a row (column 5), not a quantity. It is
        ' passed to ValorePercentualeScontoDaTesto together with a position index.
        Dim QtaItems As String
        Dim Descrizione As String
        ' AliquotaScontoBuonoFine is the 1-based position of the discount currently being read out
        ' of QtaItems.
        Dim AliquotaScontoBuonoFine As Integer
        Dim CodiceIva As String
        Dim DecimaliPrezzo As Integer
        Dim DecimaliQta As Integer
        ' EsistenzaSpese is set for each VAT summary row when a Natura was written for it. It only
        ' decides whether RiferimentoNormativo is added and has no link to the expense lines.
        Dim EsistenzaSpese As Boolean
        Dim Allegato As String = ""
        Dim NomeAllegato As String = ""
        Dim EstensioneFileAllegato As String = ""
        Dim DescrizioneAttachment As String = ""
        Dim CodiceIBAN As String
        Dim CodiceIBANBancaCliente As String
        Dim Importo As Double
        Dim ImportoIva As Double
        Dim NettoFinale As Double
        Dim ImportoSpeseAccessorie As Double
        Dim k As Integer

        ' Reset at the start so the caller sees only this run's outcome. In this method it becomes
        ' True when the attachment is too large or a runtime error reaches Errore.
        ErroreCreazioneXML = False

        ' EsportaXMLComunque decides whether a DatiTrasporto element is opened. It becomes True
        ' for a complete carrier or for a non-blank destination address.
        Dim EsportaXMLComunque As Boolean = False
        ' The last attachment folder is stored under a key built from the machine name and
        ' g_Utente, so each workstation and operator pair gets its own starting folder in the
        ' dialog.
        Dim PercorsoAllegati As String = FunzioniGenerali.LeggiVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente)

        ' The attachment is chosen before the XML writer exists. Rejecting an oversized file
        ' therefore returns before any output file is created by this run.
        If AllegaFile.Checked Then
            OpenFileDialog1.Filter = "File |*.pdf;*.doc;*.docx;*.bmp;*.jpg;*.png;*.zip;*.rar|Tutti i file|*.*"""
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Title = "Seleziona file da allegare alla fattura ..."
            ' When no folder has been stored yet, the dialog opens on the user's desktop.
            If PercorsoAllegati <> "" Then
                OpenFileDialog1.InitialDirectory = PercorsoAllegati
            Else
                OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If

            ' If the dialog is cancelled, Allegato stays empty, the Allegati block at the end is
            ' skipped, and the export goes on without an attachment.
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Allegato = OpenFileDialog1.FileName
                NomeAllegato = OpenFileDialog1.SafeFileName
                ' Path.GetExtension keeps the leading dot, for example ".pdf". The dot is removed
                ' later with TogliPuntoDaEstensione before the value is written as
                ' FormatoAttachment.
                EstensioneFileAllegato = Path.GetExtension(OpenFileDialog1.SafeFileName)
                ' A cancelled InputBox returns an empty string, which suppresses
                ' DescrizioneAttachment. Longer text keeps only its first 100 characters, so a
                ' 130-character description is cut to 100.
                DescrizioneAttachment = Trim(InputBox("Inserire la descrizione dell'allegato:", "Descrizione Allegato"))
                If Len(DescrizioneAttachment) > 100 Then
                    DescrizioneAttachment = Mid(DescrizioneAttachment, 1, 100)
                End If
                ' The folder is saved as soon as a file is chosen, even when the size check below
                ' then rejects that file.
                FunzioniGenerali.ScriviVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente, Path.GetDirectoryName(Allegato))

                'controllo dimensioni file
                Dim file As IO.FileInfo
                ' The size limit depends on the transmission format. A format text starting with
                ' "FPA" (for example "FPA12") allows up to 5000 as returned by ConvertiByteinKB;
                ' any other format allows up to 500. Going over the limit shows a message, sets
                ' ErroreCreazioneXML and leaves the method with nothing written.
                file = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName)
                'se file magior di 5 Mb
                If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
                    If ConvertiByteinKB(file.Length) > 5000 Then
                        MsgBox("File troppo grande!" & vbCrLf & "Le dimensioni dell'allegato non possono superare i 5MB.", MsgBoxStyle.Exclamation)
                        ErroreCreazioneXML = True
                        Exit Sub
                    End If
                Else
                    If ConvertiByteinKB(file.Length) > 500 Then
                        MsgBox("File troppo grande!" & vbCrLf & "Le dimensioni dell'allegato non possono superare i 500KB.", MsgBoxStyle.Exclamation)
                        ErroreCreazioneXML = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Quantities and unit prices get at least two decimals. A setting of 0 or 1 becomes 2, and
        ' 3 or more is kept. For example, a g_DecimaliQta of 0 still writes a quantity of 5 with
        ' two decimals, while 4 writes four.
        If g_DecimaliQta < 2 Then
            DecimaliQta = 2
        Else
            DecimaliQta = g_DecimaliQta
        End If
        If g_DecimaliPrezzo < 2 Then
            DecimaliPrezzo = 2
        Else
            DecimaliPrezzo = g_DecimaliPrezzo
        End If

        'Impostazione codice iva su riga descrittiva
        Dim ContatoreRigheIVA As Integer
        ' Chooses the VAT code given to purely descriptive lines. With one summary row, that row's
        ' code is used. With several, the first code whose rate from TrovaValoreCodiceIva is 0
        ' wins; if none is 0, the last row's code remains, because each pass overwrites the box.
        ' With no rows the box keeps its previous text.
        If GrigliaIvaDocumento.RowCount = 1 Then
            CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Text = GrigliaIvaDocumento.Rows(0).Cells(0).FormattedValue
        Else
            For ContatoreRigheIVA = 0 To GrigliaIvaDocumento.RowCount - 1
                If FunzioniGenerali.TrovaValoreCodiceIva(GrigliaIvaDocumento.Rows(ContatoreRigheIVA).Cells(0).FormattedValue) = 0 Then
                    CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Text = GrigliaIvaDocumento.Rows(ContatoreRigheIVA).Cells(0).FormattedValue
                    Exit For
                Else
                    CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Text = GrigliaIvaDocumento.Rows(ContatoreRigheIVA).Cells(0).FormattedValue
                End If
            Next
        End If

        ' XmlTextWriter opened on a path creates the file, or truncates an existing one, and
        ' writes UTF-8. Elements are streamed in call order, so the order of the Write calls below
        ' is the element order of the output and must follow the schema.
        XMLFile = New XmlTextWriter(PercorsoSalvataggioFileDaEsportare, System.Text.Encoding.UTF8)
        'usa indentazione
        XMLFile.Formatting = Formatting.Indented

        'Scrive la testata del file
        XMLFile.WriteStartDocument()

        'Stylesheet
        If Me.FormatoTrasmissione.Text = "FPA12" Then 'fattura PA 1.2
            ' Only the exact text "FPA12" selects the first stylesheet. Every other format text
            ' gets the second one.
            XMLFile.WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='fatturaPA_v1_2_1.xsl'")
        Else
            XMLFile.WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='fatturaordinaria_v1_2_1.xsl'")
        End If

        ' The root element uses a literal prefixed name, and its namespace declarations are
        ' written as ordinary attributes. The prefix p is therefore declared only by the attribute
        ' text that follows. The versione attribute repeats FormatoTrasmissione.Text unchanged.
        XMLFile.WriteStartElement("p:FatturaElettronica") '<p:FatturaElettronica
        XMLFile.WriteAttributeString("versione", Me.FormatoTrasmissione.Text) 'versione="FPR12"
        XMLFile.WriteAttributeString("xmlns:xs", "http://www.w3.org/2001/XMLSchema") 'xmlns:xs="http://www.w3.org/2001/XMLSchema"
        XMLFile.WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#") 'xmlns:ds="http://www.w3.org/2000/09/xmldsig#"
        XMLFile.WriteAttributeString("xmlns:p", "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2") 'xmlns:p="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"
        XMLFile.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance") 'xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance">

        '<FatturaElettronicaHeader>
        XMLFile.WriteStartElement("FatturaElettronicaHeader")

        '<DatiTrasmissione>
        XMLFile.WriteStartElement("DatiTrasmissione")
        '<IdTrasmittente>
        XMLFile.WriteStartElement("IdTrasmittente")
        '<IdPaese>
        XMLFile.WriteElementString("IdPaese", UCase(IDPaeseTrasmittente.Text)) '</IdPaese>
        '<IdCodice>
        XMLFile.WriteElementString("IdCodice", IDCodiceTrasmittente.Text) '</IdCodice>
        XMLFile.WriteEndElement() '</IdTrasmittente>

        'ProgressivoInvio
        XMLFile.WriteElementString("ProgressivoInvio", ProgressivoInvioTrasmissione.Text) '</ProgressivoInvio>

        'FormatoTrasmissione
        XMLFile.WriteElementString("FormatoTrasmissione", FormatoTrasmissione.Text) '</FormatoTrasmissione>

        'CodiceDestinatario
        XMLFile.WriteElementString("CodiceDestinatario", UCase(CodiceDestinatarioTrasmissione.Text)) '</CodiceDestinatario>

        ' PEC Destinatario
        If g_UtilizzaWebService2CSolProduzione Then
            ' PECDestinatario is added only when g_UtilizzaWebService2CSolProduzione is on, the
            ' trimmed address is not blank, and FormatoEmailCorretto accepts it. The value written
            ' is cleaned with PulisciStringaDaCaratteriSpeciali and trimmed again.
            If Trim(PECDestinatario.Text) <> "" Then
                If FormatoEmailCorretto(Trim(PECDestinatario.Text)) = True Then
                    XMLFile.WriteElementString("PECDestinatario", Trim(PulisciStringaDaCaratteriSpeciali(PECDestinatario.Text))) '</PECDestinatario>
                End If
            End If
        End If

        XMLFile.WriteEndElement() '</DatiTrasmissione>


        '<CedentePrestatore>
        XMLFile.WriteStartElement("CedentePrestatore")
        '<DatiAnagrafici>
        XMLFile.WriteStartElement("DatiAnagrafici")
        '<IdFiscaleIVA>
        XMLFile.WriteStartElement("IdFiscaleIVA")
        ' The seller's country code is trimmed and upper-cased. The code itself is trimmed but not
        ' checked here.
        XMLFile.WriteElementString("IdPaese", UCase(Trim(IDPaeseCedente.Text))) '</IdPaese>
        XMLFile.WriteElementString("IdCodice", Trim(IDCodiceCedente.Text)) '</IdCodice>
        XMLFile.WriteEndElement() '</IdFiscaleIVA>
        '<CodiceFiscale>
        If FatturaContoTerzi.Checked = False And FatturaIntegrazione.Checked = False Then
            ' The seller's CodiceFiscale comes from the global configuration, not from the form,
            ' and only for invoices that are neither FatturaContoTerzi nor FatturaIntegrazione. An
            ' 11-character value must pass ControllaPIVA and a 16-character value must pass
            ' ControllaCF; any other length writes nothing.
            If g_CodiceFiscaleInseritoInConfigurazioni.Length = 11 Then
                If ControllaPIVA(g_CodiceFiscaleInseritoInConfigurazioni) = True Then
                    XMLFile.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni)) '</CodiceFiscale>
                End If
            End If
            If g_CodiceFiscaleInseritoInConfigurazioni.Length = 16 Then
                If ControllaCF(g_CodiceFiscaleInseritoInConfigurazioni) = True Then
                    XMLFile.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni)) '</CodiceFiscale>
                End If
            End If
        End If
        '<Anagrafica>
        XMLFile.WriteStartElement("Anagrafica")
        ' PersonaGiuridica selects a single Denominazione. Otherwise Nome and Cognome are written
        ' as two elements, each cleaned with PulisciStringaFeXml and trimmed.
        If PersonaGiuridica.Checked = True Then
            XMLFile.WriteElementString("Denominazione", Trim(PulisciStringaFeXml(DenominazioneCedente.Text))) '</Denominazione>
        Else
            XMLFile.WriteElementString("Nome", Trim(PulisciStringaFeXml(NomeCedente.Text))) '<Nome>
            XMLFile.WriteElementString("Cognome", Trim(PulisciStringaFeXml(CognomeCedente.Text))) '<Cognome>
        End If
        XMLFile.WriteEndElement() '</Anagrafica>

        'RegimeFiscale
        If FatturaIntegrazione.Checked = True Or FatturaContoTerzi.Checked = True Then
            ' Only the first four characters of the selected regime text are written, so a text
            ' starting "RF01 …" gives "RF01". FatturaIntegrazione or FatturaContoTerzi take the
            ' regime from RegimeFiscale; other invoices take it from RegimeFiscaleCedente.
            XMLFile.WriteElementString("RegimeFiscale", Mid(RegimeFiscale.Text, 1, 4)) '</RegimeFiscale>
        Else
            XMLFile.WriteElementString("RegimeFiscale", Mid(RegimeFiscaleCedente.Text, 1, 4)) '</RegimeFiscale>
        End If

        XMLFile.WriteEndElement() '</DatiAnagrafici>
        '<Sede>
        XMLFile.WriteStartElement("Sede")
        ' The address is cleaned, trimmed and then passed through TogliPallino. CAP is only
        ' trimmed and has no format check here.
        XMLFile.WriteElementString("Indirizzo", TogliPallino(Trim(PulisciStringaFeXml(IndirizzoCedente.Text)))) '</Indirizzo>
        XMLFile.WriteElementString("CAP", Trim(CapCedente.Text)) '</CAP>
        XMLFile.WriteElementString("Comune", PulisciStringaFeXml(ComuneCedente.Text)) '</Comune>

        If FatturaContoTerzi.Checked = False And FatturaIntegrazione.Checked = False Then
            ' The seller's Provincia also comes from the global configuration, only for own
            ' invoices, and only when ControllaCorrettezzaProvincia accepts it. Otherwise the
            ' element is left out.
            If ControllaCorrettezzaProvincia(g_ProvinciaInseritaInConfigurazioni) Then
                XMLFile.WriteElementString("Provincia", UCase(g_ProvinciaInseritaInConfigurazioni)) '</Provincia>
            End If
        End If

        XMLFile.WriteElementString("Nazione", UCase(NazioneCedente.Text)) '</Nazione>
        XMLFile.WriteEndElement() '</Sede>
        ' StabileOrganizzazione appears only when address, CAP and comune are all non-blank. If
        ' one is missing, the whole block is dropped, not just that field.
        If (Trim(IndirizzoStabileOrganizzazione.Text) <> "") And (Trim(CapStabileOrganizzazione.Text) <> "") And (Trim(ComuneStabileOrganizzazione.Text) <> "") Then
            XMLFile.WriteStartElement("StabileOrganizzazione")
            XMLFile.WriteElementString("Indirizzo", TogliPallino(Trim(PulisciStringaFeXml(IndirizzoStabileOrganizzazione.Text)))) '</Indirizzo>
            XMLFile.WriteElementString("CAP", Trim(CapStabileOrganizzazione.Text)) '</CAP>
            XMLFile.WriteElementString("Comune", PulisciStringaFeXml(ComuneStabileOrganizzazione.Text)) '</Comune>
            XMLFile.WriteElementString("Nazione", UCase(NazioneStabileOrganizzazione.Text)) '</Nazione>
            XMLFile.WriteEndElement() '</StabileOrganizzazione>
        End If
        ' IscrizioneREA depends on Ufficio alone, so NumeroREA is written even when it is empty.
        ' SocioUnico and StatoLiquidazione are always written inside the block, each chosen by its
        ' check box.
        If Ufficio.Text <> "" Then
            XMLFile.WriteStartElement("IscrizioneREA") '<IscrizioneREA>
            XMLFile.WriteElementString("Ufficio", UCase(Trim(Ufficio.Text))) '</Ufficio>
            XMLFile.WriteElementString("NumeroREA", Trim(NumeroREA.Text)) '</NumeroREA>
            ' CapitaleSociale is written only when it is positive, with g_DecimaliValuta decimals.
            ' Zero or unparsable text leaves it out.
            If ConvertiInNumero(CapitaleSociale.Text) > 0 Then
                XMLFile.WriteElementString("CapitaleSociale", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(CapitaleSociale.Text), g_DecimaliValuta)))
            End If
            If SocioUnico.Checked Then
                XMLFile.WriteElementString("SocioUnico", "SU") '</SocioUnico>
            Else
                XMLFile.WriteElementString("SocioUnico", "SM") '</SocioUnico>
            End If
            If InLiquidazione.Checked Then
                XMLFile.WriteElementString("StatoLiquidazione", "LS") '</StatoLiquidazione>
            Else
                XMLFile.WriteElementString("StatoLiquidazione", "LN") '</StatoLiquidazione>
            End If
            XMLFile.WriteEndElement()
        End If
        ' The blank test trims the text, but the value written is the raw text of the box.
        If Trim(RiferimentoAmministrazione.Text) <> "" Then
            XMLFile.WriteElementString("RiferimentoAmministrazione", RiferimentoAmministrazione.Text) '</RiferimentoAmministrazione>
        End If
        XMLFile.WriteEndElement() '</CedentePrestatore>



        '<CessionarioCommittente>
        XMLFile.WriteStartElement("CessionarioCommittente")
        '<DatiAnagrafici>
        XMLFile.WriteStartElement("DatiAnagrafici")
        ' The buyer's IdFiscaleIVA needs both a country and a VAT number. A buyer with only a tax
        ' code gets CodiceFiscale alone.
        If Trim(Stato.Text) <> "" And Trim(PartitaIva.Text) <> "" Then
            XMLFile.WriteStartElement("IdFiscaleIVA")
            XMLFile.WriteElementString("IdPaese", UCase(Trim(Stato.Text))) '<IdPaese>
            XMLFile.WriteElementString("IdCodice", Trim(PartitaIva.Text)) '</IdCodice>
            XMLFile.WriteEndElement() '</IdFiscaleIVA>
        End If
        '<CodiceFiscale>
        If Trim(CodiceFiscale.Text) <> "" Then
            ' The buyer's CodiceFiscale is only trimmed and upper-cased. It is not validated as
            ' the seller's is.
            XMLFile.WriteElementString("CodiceFiscale", UCase(Trim(CodiceFiscale.Text))) '</CodiceFiscale>
        End If

        '<Anagrafica>
        XMLFile.WriteStartElement("Anagrafica")
        ' AziendaPrivata or PubblicaAmministrazione writes Denominazione from RagioneSociale. Any
        ' other buyer type writes Nome and Cognome.
        If AziendaPrivata.Checked = True Or PubblicaAmministrazione.Checked = True Then
            XMLFile.WriteElementString("Denominazione", Trim(PulisciStringaFeXml(RagioneSociale.Text))) '<Denominazione>
        Else
            XMLFile.WriteElementString("Nome", Trim(PulisciStringaFeXml(Nome.Text))) '<Nome>
            XMLFile.WriteElementString("Cognome", Trim(PulisciStringaFeXml(Cognome.Text))) '<Cognome>
        End If
        XMLFile.WriteEndElement() '</Anagrafica>
        XMLFile.WriteEndElement() '</DatiAnagrafici>
        '<Sede>
        XMLFile.WriteStartElement("Sede")
        XMLFile.WriteElementString("Indirizzo", TogliPallino(Trim(PulisciStringaFeXml(Indirizzo.Text)))) '</Indirizzo>
        XMLFile.WriteElementString("CAP", Trim(Cap.Text)) '</CAP>
        XMLFile.WriteElementString("Comune", Trim(PulisciStringaFeXml(Comune.Text))) '</Comune>
        ' The buyer's Provincia is written only when it passes ControllaCorrettezzaProvincia and
        ' Stato.Text is exactly "IT". This comparison is untrimmed and case-sensitive, whereas
        ' Nazione on the next line is upper-cased.
        If ControllaCorrettezzaProvincia(Trim(Provincia.Text)) And Stato.Text = "IT" Then
            XMLFile.WriteElementString("Provincia", UCase(Trim(Provincia.Text))) '</Provincia>
        End If
        XMLFile.WriteElementString("Nazione", UCase(Stato.Text)) '</Nazione>
        XMLFile.WriteEndElement() '</Sede>

        ' The buyer's StabileOrganizzazione follows the same all-three-fields rule as the
        ' seller's.
        If Trim(IndirizzoCessionarioStabileOrganizzazione.Text) <> "" And Trim(CapCessionarioStabileOrganizzazione.Text) <> "" And Trim(ComuneCessionarioStabileOrganizzazione.Text) <> "" Then
            XMLFile.WriteStartElement("StabileOrganizzazione")
            XMLFile.WriteElementString("Indirizzo", TogliPallino(Trim(PulisciStringaFeXml(IndirizzoCessionarioStabileOrganizzazione.Text)))) '</Indirizzo>
            XMLFile.WriteElementString("CAP", Trim(CapCessionarioStabileOrganizzazione.Text)) '</CAP>
            XMLFile.WriteElementString("Comune", Trim(PulisciStringaFeXml(ComuneCessionarioStabileOrganizzazione.Text))) '</Comune>
            XMLFile.WriteElementString("Nazione", UCase(Trim(NazioneCessionarioStabileOrganizzazione.Text))) '</Nazione>
            XMLFile.WriteEndElement() '</StabileOrganizzazione>
        End If

        XMLFile.WriteEndElement() '</CessionarioCommittente>

        ' For FatturaContoTerzi, a SoggettoEmittente element with the fixed text "CC" is written
        ' last in the header. WriteString inside a start/end pair gives the same output as
        ' WriteElementString.
        If FatturaContoTerzi.Checked = True Then
            XMLFile.WriteStartElement("SoggettoEmittente")
            XMLFile.WriteString("CC")
            XMLFile.WriteEndElement() '</SoggettoEmittente>
        End If

        XMLFile.WriteEndElement() '</FatturaElettronicaHeader>


        '<FatturaElettronicaBody>
        XMLFile.WriteStartElement("FatturaElettronicaBody")

        '<DatiGenerali>
        XMLFile.WriteStartElement("DatiGenerali")
        '<DatiGeneraliDocumento>
        XMLFile.WriteStartElement("DatiGeneraliDocumento")

        'TipoDocumento
        XMLFile.WriteElementString("TipoDocumento", Mid(TipoDocumentoFE.Text, 1, 4)) '</TipoDocumento>

        'Divisa
        XMLFile.WriteElementString("Divisa", "EUR") '</Divisa>

        'Data 
        XMLFile.WriteElementString("Data", Year(DateValue(DataDocumento.Text)) & "-" & Format(DateValue(DataDocumento.Text).Month, "00") & "-" & Format(DateValue(DataDocumento.Text).Day, "00"))

        'Numero
        If SerieDocumento.Text <> "" Then
            ' Numero is the trimmed number followed directly by the untrimmed series, with no
            ' separator. For example, number "12" and series "/A" give "12/A". A blank series
            ' writes the number alone.
            XMLFile.WriteElementString("Numero", Trim(NumeroDocumento.Text) & SerieDocumento.Text) '</Numero>
        Else
            XMLFile.WriteElementString("Numero", Trim(NumeroDocumento.Text))
        End If

        'Ritenuta
        If AbilitaRitenuta.Checked = True Then
            ' TotaleRitenuta is read into Importo. Its sign is dropped below, so -150 and 150 both
            ' write 150. TipoRitenuta depends only on the PersonaGiuridica check box.
            Importo = ConvertiInNumero(TotaleRitenuta.Text)
            XMLFile.WriteStartElement("DatiRitenuta") '<DatiRitenuta>
            'TipoRitenuta
            If PersonaGiuridica.Checked = True Then
                XMLFile.WriteElementString("TipoRitenuta", "RT02") '</TipoRitenuta>
            Else
                XMLFile.WriteElementString("TipoRitenuta", "RT01") '</TipoRitenuta>
            End If

            If Importo < 0 Then Importo = Importo * -1

            XMLFile.WriteElementString("ImportoRitenuta", ConvertiInNumeroPerXML(FormatNumber(Importo, g_DecimaliValuta))) '</ImportoRitenuta>
            ' AliquotaRitenuta uses g_DecimaliValuta decimals, the same precision as the amounts.
            XMLFile.WriteElementString("AliquotaRitenuta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(PercentualeRitenuta.Text), g_DecimaliValuta))) '</AliquotaRitenuta>
            ' CausalePagamento is written as the raw text of its box, untrimmed.
            XMLFile.WriteElementString("CausalePagamento", CodiceCausalePagamentoRitenuta.Text) '</CausalePagamento>

            XMLFile.WriteEndElement()  '</DatiRitenuta>
        End If

        'Enasarco
        If AbilitaEnasarco.Checked = True Then
            ' Enasarco adds a second DatiRitenuta with the fixed type RT04, but only when its
            ' total is not zero. The sign is removed in the same way, and Importo is overwritten,
            ' so the withholding amount read above is no longer held.
            Importo = ConvertiInNumero(TotaleEnasarco.Text)
            If Importo <> 0 Then
                XMLFile.WriteStartElement("DatiRitenuta") '<DatiRitenuta>
                'TipoRitenuta
                XMLFile.WriteElementString("TipoRitenuta", "RT04") '</TipoRitenuta>
                If Importo < 0 Then Importo = Importo * -1

                XMLFile.WriteElementString("ImportoRitenuta", ConvertiInNumeroPerXML(FormatNumber(Importo, g_DecimaliValuta))) '</ImportoRitenuta>
                XMLFile.WriteElementString("AliquotaRitenuta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(PercentualeEnasarco.Text), g_DecimaliValuta))) '</AliquotaRitenuta>
                XMLFile.WriteElementString("CausalePagamento", CodiceCausalePagamentoEnasarco.Text) '</CausalePagamento>

                XMLFile.WriteEndElement()  '</DatiRitenuta>
            End If
        End If

        'Dati bollo
        If ConvertiInNumero(ImportoBollo.Text) > 0 Then
            ' DatiBollo is triggered by a positive stamp amount. BolloVirtuale is fixed to "SI".
            ' NonEsportareImportoBollo drops only ImportoBollo, while the block itself is still
            ' written.
            XMLFile.WriteStartElement("DatiBollo") '<DatiBollo>
            XMLFile.WriteElementString("BolloVirtuale", "SI") '</BolloVirtuale>
            If Not NonEsportareImportoBollo.Checked Then
                ' FormatNumber with no digit count uses the regional default number of decimals.
                ' The result then goes through ConvertiInNumeroPerXML, as every number in this
                ' method does.
                XMLFile.WriteElementString("ImportoBollo", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(ImportoBollo.Text)))) '</ImportoBollo>
            End If
            XMLFile.WriteEndElement() '</DatiBollo>
        End If

        ' Each row whose code, upper-cased, is "#CC" or "#RI" produces one DatiCassaPrevidenziale,
        ' in grid order. Both kinds take column 4 as the contribution amount, column 8 as the VAT
        ' code and column 10 as the withholding flag. They differ only in TipoCassa and in the
        ' global percentage used for AlCassa.
        For k = 0 To Righe.RowCount - 1
            If UCase(Righe.Rows(k).Cells(0).FormattedValue) = "#CC" Then
                XMLFile.WriteStartElement("DatiCassaPrevidenziale") '<DatiCassaPrevidenziale>
                ' TipoCassa is the first four characters of the trimmed g_TipoCassaFatturaPA
                ' setting.
                XMLFile.WriteElementString("TipoCassa", Mid(Trim(g_TipoCassaFatturaPA), 1, 4))
                XMLFile.WriteElementString("AlCassa", ConvertiInNumeroPerXML(FormatNumber(g_PercentualeContributoCassaPrevidenziale))) '</AlCassa>
                XMLFile.WriteElementString("ImportoContributoCassa", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(Righe.Rows(k).Cells(4).FormattedValue)))) '</ImportoContributoCassa>
                XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(k).Cells(8).FormattedValue)), 2))) '</AliquotaIVA>
                ' Here the withholding flag is tested on the cell's Value being True. Priced lines
                ' further down test the formatted text "1" instead.
                If Righe.Rows(k).Cells(10).Value = True Then
                    XMLFile.WriteElementString("Ritenuta", "SI") '</Ritenuta>
                End If
                ' Natura is added only for a zero rate. It is looked up through the class of the
                ' VAT code, and an empty nature from TrovaNaturaClasseIva writes nothing.
                If ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(k).Cells(8).FormattedValue)) = 0 Then
                    CodiceIva = TrovaClasseCodiceIva(Righe.Rows(k).Cells(8).FormattedValue)
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
                    End If
                End If
                XMLFile.WriteEndElement() '</DatiCassaPrevidenziale>
            End If

            If UCase(Righe.Rows(k).Cells(0).FormattedValue) = "#RI" Then
                XMLFile.WriteStartElement("DatiCassaPrevidenziale") '<DatiCassaPrevidenziale>
                ' For "#RI" rows, TipoCassa is fixed to "TC22" and AlCassa comes from
                ' g_PercentualeRivalsaINPS instead of the cassa percentage.
                XMLFile.WriteElementString("TipoCassa", "TC22") '</TipoCassa>
                XMLFile.WriteElementString("AlCassa", ConvertiInNumeroPerXML(FormatNumber(g_PercentualeRivalsaINPS))) '</AlCassa>
                XMLFile.WriteElementString("ImportoContributoCassa", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(Righe.Rows(k).Cells(4).FormattedValue)))) '</ImportoContributoCassa>
                XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(k).Cells(8).FormattedValue)), 2))) '</AliquotaIVA>
                If Righe.Rows(k).Cells(10).Value = True Then
                    XMLFile.WriteElementString("Ritenuta", "SI") '</Ritenuta>
                End If
                If ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(k).Cells(8).FormattedValue)) = 0 Then
                    CodiceIva = TrovaClasseCodiceIva(Righe.Rows(k).Cells(8).FormattedValue)
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
                    End If
                End If
                XMLFile.WriteEndElement() '</DatiCassaPrevidenziale>
            End If
        Next


        'ScontoMaggiorazione 
        '(per Netto da Pagare)
        '(PercentualeSconto/Maggiorazione, Importo)
        If AbilitaScontoNettoDaPagare.Checked = True And ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) > 0 Then
            ' This discount on the net to pay needs AbilitaScontoNettoDaPagare and a positive
            ' percentage. Importo is LabelNettoDaPagare minus the value CalcolaSconto returns for
            ' that net, the percentage and 0.
            XMLFile.WriteStartElement("ScontoMaggiorazione") '<ScontoMaggiorazione>
            XMLFile.WriteElementString("Tipo", "SC") '</Tipo>
            'Percentuale
            XMLFile.WriteElementString("Percentuale", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(PercentualeScontoNettoDaPagare.Text)))) '</Percentuale>
            'importo
            XMLFile.WriteElementString("Importo", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(LabelNettoDaPagare.Text) - CalcolaSconto(ConvertiInNumero(LabelNettoDaPagare.Text), ConvertiInNumero(PercentualeScontoNettoDaPagare.Text), 0)))) '</Importo>

            XMLFile.WriteEndElement() '</ScontoMaggiorazione>
        End If

        'Totale Documento
        XMLFile.WriteElementString("ImportoTotaleDocumento", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TotaleDocumento.Text)))) '</ImportoTotaleDocumento>
        'Causale
        If Trim(CausaleDocumento.Text) <> "" Then
            ' Causale is written trimmed as one element, only when it is not blank.
            XMLFile.WriteElementString("Causale", Trim(CausaleDocumento.Text)) '</Causale>
        End If

        'Art 73 (Inps)
        If Art73.Checked = True Then
            ' Art73 is written only as "SI" when checked; otherwise the element is absent.
            XMLFile.WriteElementString("Art73", "SI") '</Art73>
        End If

        XMLFile.WriteEndElement() '</DatiGeneraliDocumento>

        'DATI FATTURE COLLEGATE
        If GrigliaRiferimentiDocumenti.RowCount > 0 Then
            ' References are written in six passes over the same grid, one per type, in the fixed
            ' order Ordine, Contratto, Convenzione, Ricezione, Fatture Collegate, DDT. Elements of
            ' one type therefore stay together whatever the grid order. Columns are 2 type (must
            ' match exactly), 3 date, 4 document id, 5 commessa/convenzione code, 6 CUP and 7 CIG.
            For k = 0 To GrigliaRiferimentiDocumenti.RowCount - 1
                If GrigliaRiferimentiDocumenti.Rows(k).Cells(2).FormattedValue = "Ordine" Then
                    XMLFile.WriteStartElement("DatiOrdineAcquisto") '<DatiOrdineAcquisto> 
                    ' A row of GrigliaCollegamentiRigheRiferimentiDocumenti is linked when its
                    ' column 0 equals the same type and its column 1 equals this reference's id
                    ' (column 4). Its column 2 is then written as RiferimentoNumeroLinea. Two
                    ' references with the same type and id would both receive the same links.
                    For ii = 0 To GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount - 1
                        If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(0).FormattedValue = "Ordine" Then
                            If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(1).FormattedValue = GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue Then
                                XMLFile.WriteElementString("RiferimentoNumeroLinea", GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(2).FormattedValue) '</RiferimentoNumeroLinea>
                            End If
                        End If
                    Next
                    ' IdDocumento comes after the line references, which is the element order
                    ' these blocks use.
                    XMLFile.WriteElementString("IdDocumento", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue)) '</IdDocumento>
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue) <> "" Then
                        ' Dates are built as year, two-digit month and two-digit day joined by
                        ' hyphens, so month 3 and day 5 give YYYY-03-05. DateValue parses with the
                        ' current culture, and unparsable text ends in Errore. An empty date cell
                        ' is skipped here.
                        XMLFile.WriteElementString("Data", Year(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Day, "00")) '</Data>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue) <> "" Then
                        ' CodiceCommessaConvenzione, CodiceCUP and CodiceCIG are each optional and
                        ' written trimmed, in that order.
                        XMLFile.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue)) '</CodiceCommessaConvenzione>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCUP", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue)) '</CodiceCUP>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCIG", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue)) '</CodiceCIG>
                    End If
                    XMLFile.WriteEndElement() '</DatiOrdineAcquisto>
                End If

            Next
            ' The Contratto pass has the same structure as the Ordine pass and writes
            ' DatiContratto.
            For k = 0 To GrigliaRiferimentiDocumenti.RowCount - 1
                If GrigliaRiferimentiDocumenti.Rows(k).Cells(2).FormattedValue = "Contratto" Then
                    XMLFile.WriteStartElement("DatiContratto") '<DatiContratto> 
                    For ii = 0 To GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount - 1
                        If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(0).FormattedValue = "Contratto" Then
                            If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(1).FormattedValue = GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue Then
                                XMLFile.WriteElementString("RiferimentoNumeroLinea", GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(2).FormattedValue) '</RiferimentoNumeroLinea>
                            End If
                        End If
                    Next
                    XMLFile.WriteElementString("IdDocumento", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue)) '</IdDocumento>
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("Data", Year(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Day, "00")) '</Data>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue)) '</CodiceCommessaConvenzione>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCUP", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue)) '</CodiceCUP>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCIG", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue)) '</CodiceCIG>
                    End If
                    XMLFile.WriteEndElement() '</DatiContratto>
                End If
            Next

            ' The Convenzione pass has the same structure again and writes DatiConvenzione.
            For k = 0 To GrigliaRiferimentiDocumenti.RowCount - 1
                If GrigliaRiferimentiDocumenti.Rows(k).Cells(2).FormattedValue = "Convenzione" Then
                    XMLFile.WriteStartElement("DatiConvenzione") '<DatiConvenzione> 
                    For ii = 0 To GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount - 1
                        If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(0).FormattedValue = "Convenzione" Then
                            If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(1).FormattedValue = GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue Then
                                XMLFile.WriteElementString("RiferimentoNumeroLinea", GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(2).FormattedValue) '</RiferimentoNumeroLinea>
                            End If
                        End If
                    Next
                    XMLFile.WriteElementString("IdDocumento", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue)) '</IdDocumento>
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("Data", Year(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Day, "00")) '</Data>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue)) '</CodiceCommessaConvenzione>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCUP", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue)) '</CodiceCUP>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCIG", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue)) '</CodiceCIG>
                    End If
                    XMLFile.WriteEndElement() '</DatiConvenzione>
                End If
            Next

            ' The Ricezione pass has the same structure and writes DatiRicezione.
            For k = 0 To GrigliaRiferimentiDocumenti.RowCount - 1
                If GrigliaRiferimentiDocumenti.Rows(k).Cells(2).FormattedValue = "Ricezione" Then
                    XMLFile.WriteStartElement("DatiRicezione") '<DatiRicezione> 
                    For ii = 0 To GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount - 1
                        If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(0).FormattedValue = "Ricezione" Then
                            If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(1).FormattedValue = GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue Then
                                XMLFile.WriteElementString("RiferimentoNumeroLinea", GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(2).FormattedValue) '</RiferimentoNumeroLinea>
                            End If
                        End If
                    Next
                    XMLFile.WriteElementString("IdDocumento", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue)) '</IdDocumento>
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("Data", Year(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Day, "00")) '</Data>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue)) '</CodiceCommessaConvenzione>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCUP", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue)) '</CodiceCUP>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCIG", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue)) '</CodiceCIG>
                    End If
                    XMLFile.WriteEndElement() '</DatiRicezione>
                End If
            Next

            ' The Fatture Collegate pass has the same structure and writes DatiFattureCollegate.
            For k = 0 To GrigliaRiferimentiDocumenti.RowCount - 1
                If GrigliaRiferimentiDocumenti.Rows(k).Cells(2).FormattedValue = "Fatture Collegate" Then
                    XMLFile.WriteStartElement("DatiFattureCollegate") '<DatiFattureCollegate> 
                    For ii = 0 To GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount - 1
                        If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(0).FormattedValue = "Fatture Collegate" Then
                            If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(1).FormattedValue = GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue Then
                                XMLFile.WriteElementString("RiferimentoNumeroLinea", GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(2).FormattedValue) '</RiferimentoNumeroLinea>
                            End If
                        End If
                    Next
                    XMLFile.WriteElementString("IdDocumento", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue)) '</IdDocumento>
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("Data", Year(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Day, "00")) '</Data>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(5).FormattedValue)) '</CodiceCommessaConvenzione>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCUP", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(6).FormattedValue)) '</CodiceCUP>
                    End If
                    If Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue) <> "" Then
                        XMLFile.WriteElementString("CodiceCIG", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(7).FormattedValue)) '</CodiceCIG>
                    End If
                    XMLFile.WriteEndElement() '</DatiFattureCollegate>
                End If
            Next

            ' DDT differs from the other types. NumeroDDT and DataDDT come first and the line
            ' references after them. The date is not optional, so every DDT row needs a parseable
            ' date in column 3, or DateValue sends the export to Errore.
            For k = 0 To GrigliaRiferimentiDocumenti.RowCount - 1
                If GrigliaRiferimentiDocumenti.Rows(k).Cells(2).FormattedValue = "DDT" Then
                    XMLFile.WriteStartElement("DatiDDT") '<DatiDDT> 
                    XMLFile.WriteElementString("NumeroDDT", Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue)) '</NumeroDDT>
                    XMLFile.WriteElementString("DataDDT", Year(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaRiferimentiDocumenti.Rows(k).Cells(3).FormattedValue)).Day, "00")) '</DataDDT>

                    For ii = 0 To GrigliaCollegamentiRigheRiferimentiDocumenti.RowCount - 1
                        If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(0).FormattedValue = "DDT" Then
                            If GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(1).FormattedValue = GrigliaRiferimentiDocumenti.Rows(k).Cells(4).FormattedValue Then
                                XMLFile.WriteElementString("RiferimentoNumeroLinea", GrigliaCollegamentiRigheRiferimentiDocumenti.Rows(ii).Cells(2).FormattedValue) '</RiferimentoNumeroLinea>
                            End If
                        End If
                    Next

                    XMLFile.WriteEndElement() '</DatiDDT>
                End If
            Next
        End If


        'DATI TRASPORTO
        If DatiAccompagnatori.Checked = True Then
            ' DatiTrasporto is opened when the carrier is complete (DatiAccompagnatori checked,
            ' ControllaPIVA accepts the VAT number, and a name is given) or when a destination
            ' address exists. Either condition alone is enough.
            If ControllaPIVA(Trim(PartitaIvaVettore.Text)) = True And Trim(RagioneSocialeVettore.Text) <> "" Then
                EsportaXMLComunque = True
            End If
        End If
        If Trim(IndirizzoDestinazione.Text) <> "" Then
            EsportaXMLComunque = True
        End If
        If EsportaXMLComunque Then
            XMLFile.WriteStartElement("DatiTrasporto") '<DatiTrasporto>

            ' With DatiAccompagnatori unchecked, a transport block opened for a destination
            ' contains only IndirizzoResa.
            If DatiAccompagnatori.Checked = True Then
                'DATI VETTORE
                If ControllaPIVA(Trim(PartitaIvaVettore.Text)) = True And Trim(RagioneSocialeVettore.Text) <> "" Then
                    XMLFile.WriteStartElement("DatiAnagraficiVettore") '<DatiAnagraficiVettore>
                    XMLFile.WriteStartElement("IdFiscaleIVA") '<IdFiscaleIVA>
                    ' The carrier's country is fixed to "IT", matching the ControllaPIVA check
                    ' used to admit it.
                    XMLFile.WriteElementString("IdPaese", "IT") '</IdPaese>
                    XMLFile.WriteElementString("IdCodice", Trim(PartitaIvaVettore.Text)) '</IdCodice>
                    XMLFile.WriteEndElement() '</IdFiscaleIVA>
                    XMLFile.WriteStartElement("Anagrafica") '<Anagrafica>
                    XMLFile.WriteElementString("Denominazione", Trim(PulisciStringaFeXml(RagioneSocialeVettore.Text))) '</Denominazione>
                    XMLFile.WriteEndElement() '</Anagrafica>
                    XMLFile.WriteEndElement() '</DatiAnagraficiVettore>
                End If

                If Trim(TrasportoAMezzoDi.Text) <> "" Then
                    ' MezzoTrasporto, Descrizione and UnitaMisuraPeso are free text, written
                    ' trimmed and only when not blank.
                    XMLFile.WriteElementString("MezzoTrasporto", Trim(TrasportoAMezzoDi.Text)) '</MezzoTrasporto>
                End If

                If Trim(CausaleDocumento.Text) <> "" Then
                    ' CausaleTrasporto reuses the document's own Causale text.
                    XMLFile.WriteElementString("CausaleTrasporto", Trim(CausaleDocumento.Text)) '</CausaleTrasporto>
                End If

                If Val(Colli.Text) > 0 Then
                    ' Val reads the leading number, so "3 colli" gives 3 and "abc" gives 0, which
                    ' leaves NumeroColli out. The number is written without decimal formatting.
                    XMLFile.WriteElementString("NumeroColli", Val(Colli.Text)) '</NumeroColli>
                End If

                If Trim(Aspetto.Text) <> "" Then
                    XMLFile.WriteElementString("Descrizione", Trim(Aspetto.Text)) '</Descrizione>
                End If

                If Trim(UMPeso.Text) <> "" Then
                    XMLFile.WriteElementString("UnitaMisuraPeso", Trim(UMPeso.Text)) '</UnitaMisuraPeso>
                End If

                If ConvertiInNumero(Peso.Text) > 0 Then
                    ' The gross weight always gets two decimals from the "0.00" pattern before
                    ' ConvertiInNumeroPerXML.
                    XMLFile.WriteElementString("PesoLordo", ConvertiInNumeroPerXML(Format(ConvertiInNumero(Peso.Text), "0.00"))) '</PesoLordo>
                End If

                ' IsDateCris guards the conversion, so an invalid start date leaves the element
                ' out instead of raising.
                If IsDateCris(Trim(DataInizioTrasporto.Text)) Then
                    XMLFile.WriteElementString("DataInizioTrasporto", Year(DateValue(Trim(DataInizioTrasporto.Text))) & "-" & Format(DateValue(Trim(DataInizioTrasporto.Text)).Month, "00") & "-" & Format(DateValue(Trim(DataInizioTrasporto.Text)).Day, "00")) '</DataInizioTrasporto>
                End If
            End If
            'Tag consentita anche negli stati transfrontalieri intracomunitari
            If Trim(IndirizzoDestinazione.Text) <> "" And Trim(CapDestinazione.Text) <> "" And Trim(ComuneDestinazione.Text) <> "" Then
                ' IndirizzoResa needs address, CAP and comune. CAP becomes "00000" whenever the
                ' seller's country (IDPaeseCedente, not the destination) is not "IT". Provincia is
                ' optional, and Nazione falls back to "IT" unless the trimmed destination country
                ' is exactly two characters.
                XMLFile.WriteStartElement("IndirizzoResa") '<IndirizzoResa>
                XMLFile.WriteElementString("Indirizzo", TogliPallino(Trim(PulisciStringaFeXml(IndirizzoDestinazione.Text)))) '</Indirizzo>
                If UCase(IDPaeseCedente.Text) <> "IT" Then
                    XMLFile.WriteElementString("CAP", "00000") '</CAP>
                Else
                    XMLFile.WriteElementString("CAP", Trim(CapDestinazione.Text)) '</CAP>
                End If
                XMLFile.WriteElementString("Comune", Trim(PulisciStringaFeXml(ComuneDestinazione.Text))) '</Comune>
                If Trim(ProvinciaDestinazione.Text) <> "" Then
                    XMLFile.WriteElementString("Provincia", UCase(Trim(ProvinciaDestinazione.Text))) '</Provincia>
                End If
                If Trim(StatoDestinazione.Text).Length = 2 Then
                    XMLFile.WriteElementString("Nazione", UCase(Trim(StatoDestinazione.Text))) '</Nazione>
                Else
                    XMLFile.WriteElementString("Nazione", "IT") '</Nazione>
                End If

                XMLFile.WriteEndElement() '</IndirizzoResa>
            End If
            XMLFile.WriteEndElement() '</DatiTrasporto>
        End If


        XMLFile.WriteEndElement() '</DatiGenerali>

        '<DatiBeniServizi>

        XMLFile.WriteStartElement("DatiBeniServizi")

        i = 0

        ' ---------  Inizio ciclo di esportazione di tutte le righe  ---------
        If ModelloX.Checked = False Then

            'ciclo std
            For ii = 0 To Righe.RowCount - 1
                Descrizione = ""
                ' Standard mode: a row becomes a priced line when its quantity (column 3) is
                ' positive, its description (column 1) is not blank, its code (column 0) is
                ' neither g_CodiceRigaRivalsaINPS nor g_CodiceRigaContributoCassaPrevidenziale
                ' (compared upper-cased), and column 8 holds a VAT code. Rows failing this may
                ' still become descriptive lines in the Else branch.
                If ConvertiInNumeroPerDB(Righe.Rows(ii).Cells(3).FormattedValue) > 0 And Trim(Righe.Rows(ii).Cells(1).FormattedValue) <> "" And UCase(Righe.Rows(ii).Cells(0).FormattedValue) <> UCase(g_CodiceRigaRivalsaINPS) And UCase(Righe.Rows(ii).Cells(0).FormattedValue) <> UCase(g_CodiceRigaContributoCassaPrevidenziale) And Righe.Rows(ii).Cells(8).FormattedValue <> "" Then

                    i = i + 1

                    XMLFile.WriteStartElement("DettaglioLinee")
                    ' NumeroLinea is the counter i, not the grid index ii, so it can differ from
                    ' the row's position in Righe.
                    XMLFile.WriteElementString("NumeroLinea", i) '</NumeroLinea>
                    If Trim(Righe.Rows(ii).Cells(0).FormattedValue) <> "" Then
                        ' When EsistenzaCodiciArticoloFatturaPA returns True, up to ten (type,
                        ' value) pairs are read from rows 1 to 10 of VCodiciArticoloFatturaPA,
                        ' stopping at the first empty type. These are written before the item's
                        ' own code.
                        If EsistenzaCodiciArticoloFatturaPA(Righe.Rows(ii).Cells(0).FormattedValue) Then
                            For k = 1 To 10
                                If VCodiciArticoloFatturaPA(k, 1) = "" Then
                                    Exit For
                                End If
                                XMLFile.WriteStartElement("CodiceArticolo")
                                XMLFile.WriteElementString("CodiceTipo", Trim(PulisciStringaFeXml(VCodiciArticoloFatturaPA(k, 1)))) '</CodiceTipo>
                                XMLFile.WriteElementString("CodiceValore", Trim(PulisciStringaFeXml(VCodiciArticoloFatturaPA(k, 2)))) '</CodiceValore>
                                XMLFile.WriteEndElement() '</CodiceArticolo>
                            Next
                        End If
                        ' The item's own code is added unless NonEsportareCodiciArticolo is
                        ' checked. Its CodiceTipo is EtichettaCodiceArticoloCliente, or "CodArt"
                        ' when that label is blank.
                        If NonEsportareCodiciArticolo.Checked = False Then
                            XMLFile.WriteStartElement("CodiceArticolo")
                            If Trim(EtichettaCodiceArticoloCliente.Text) = "" Then
                                XMLFile.WriteElementString("CodiceTipo", "CodArt") '</CodiceTipo>
                            Else
                                XMLFile.WriteElementString("CodiceTipo", Trim(EtichettaCodiceArticoloCliente.Text)) '</CodiceTipo>
                            End If
                            XMLFile.WriteElementString("CodiceValore", Trim(PulisciStringaFeXml(Righe.Rows(ii).Cells(0).FormattedValue))) '</CodiceValore>
                            XMLFile.WriteEndElement() '</CodiceArticolo>
                        End If
                    End If
                    Descrizione = Righe.Rows(ii).Cells(1).FormattedValue
                    Descrizione = PulisciStringaFeXml(Descrizione)
                    ' The description is cleaned first and then cut to 1000 characters, so the
                    ' limit applies to the cleaned text.
                    If Len(Descrizione) > 1000 Then
                        XMLFile.WriteElementString("Descrizione", Descrizione.ToString.Substring(0, 1000)) '</Descrizione>
                    Else
                        XMLFile.WriteElementString("Descrizione", Descrizione) '</Descrizione>
                    End If

                    ' Importo holds the quantity from column 3 here, written with DecimaliQta
                    ' decimals.
                    Importo = ConvertiInNumero(Righe.Rows(ii).Cells(3).FormattedValue)

                    XMLFile.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(Importo, DecimaliQta))) '</Quantita>
                    If Trim(Righe.Rows(ii).Cells(2).FormattedValue) <> "" Then
                        ' UnitaMisura (column 2) is optional and written trimmed.
                        XMLFile.WriteElementString("UnitaMisura", Trim(Righe.Rows(ii).Cells(2).FormattedValue)) '</UnitaMisura>
                    End If

                    ' With prices entered VAT-included, column 4 is passed through SottraiIva with
                    ' the rate of the line's VAT code. Otherwise column 4 is used as is.
                    ' ImportoIva therefore holds the price that becomes PrezzoUnitario, not a VAT
                    ' amount.
                    If IvaInclusa.Checked = False Then
                        ImportoIva = ConvertiInNumero(Righe.Rows(ii).Cells(4).FormattedValue)
                    Else
                        ImportoIva = SottraiIva(ConvertiInNumero(Righe.Rows(ii).Cells(4).FormattedValue), TrovaValoreCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue))
                    End If

                    ' Column 5 holds the line's discount text. An empty result after
                    ' PulisciStringaCampoScontoTEXT writes no discount.
                    QtaItems = PulisciStringaCampoScontoTEXT(Righe.Rows(ii).Cells(5).FormattedValue)

                    If IvaInclusa.Checked = False Then
                        ' PrezzoTotale comes ready-made from the grid: column 9 normally, column
                        ' 15 when VAT is included. It is not recomputed here from quantity, price
                        ' and discounts.
                        NettoFinale = ConvertiInNumero(Righe.Rows(ii).Cells(9).FormattedValue)
                    Else
                        NettoFinale = ConvertiInNumero(Righe.Rows(ii).Cells(15).FormattedValue)
                    End If

                    If IvaInclusa.Checked = False Then
                        ' Without VAT included, the unit price uses DecimaliPrezzo decimals. The
                        ' VAT-included branch below always uses 8.
                        XMLFile.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(ImportoIva, DecimaliPrezzo))) '</PrezzoUnitario>
                    Else
                        XMLFile.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(ImportoIva, 8))) '</PrezzoUnitario>
                    End If
                    'If la riga esiste
                    If QtaItems <> "" Then
                        ' Discounts are read by position from 1 until
                        ' ValorePercentualeScontoDaTesto returns 0 or less. If it yields 10 for
                        ' position 1, 5 for position 2 and 0 for position 3, two
                        ' ScontoMaggiorazione elements are written, with 10 and 5 at two decimals.
                        ' Each value is computed twice, once for the test and once for the output.
                        AliquotaScontoBuonoFine = 1
                        While ValorePercentualeScontoDaTesto(QtaItems, AliquotaScontoBuonoFine) > 0
                            XMLFile.WriteStartElement("ScontoMaggiorazione") '<ScontoMaggiorazione>
                            XMLFile.WriteElementString("Tipo", "SC") '</Tipo>
                            XMLFile.WriteElementString("Percentuale", ConvertiInNumeroPerXML(FormatNumber(ValorePercentualeScontoDaTesto(QtaItems, AliquotaScontoBuonoFine), 2))) '</Percentuale>
                            XMLFile.WriteEndElement() '</ScontoMaggiorazione>
                            AliquotaScontoBuonoFine = AliquotaScontoBuonoFine + 1
                        End While
                    End If
                    ' PrezzoTotale uses g_DecimaliValuta decimals, while quantity and unit price
                    ' use their own settings.
                    XMLFile.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(NettoFinale, g_DecimaliValuta))) '</PrezzoTotale>
                    XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue)), 2))) '</AliquotaIVA>
                    ' The withholding flag is read from the formatted text of column 10 and must
                    ' be exactly "1".
                    If Righe.Rows(ii).Cells(10).FormattedValue = "1" Then
                        XMLFile.WriteElementString("Ritenuta", "SI") '</Ritenuta>
                    End If

                    ' For a priced line, Natura is written whenever the VAT code's class has one,
                    ' whatever the rate.
                    CodiceIva = TrovaClasseCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue)
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
                    End If
                    If Trim(RiferimentoAmministrazioneRighe.Text) <> "" Then
                        ' RiferimentoAmministrazioneRighe is one form value repeated on every
                        ' priced line.
                        XMLFile.WriteElementString("RiferimentoAmministrazione", Trim(RiferimentoAmministrazioneRighe.Text)) '</RiferimentoAmministrazione>
                    End If
                    'AltriDatiGestionali
                    If Righe.Rows(ii).Cells(18).FormattedValue <> "" Then
                        'If Lotto
                        XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                        ' A lot number in column 18 adds an AltriDatiGestionali with TipoDato
                        ' LOTTO. Column 19 adds RiferimentoData only when IsDateCris accepts it.
                        XMLFile.WriteElementString("TipoDato", "LOTTO") '</TipoDato>
                        XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(Righe.Rows(ii).Cells(18).FormattedValue))) '</RiferimentoTesto>
                        If IsDateCris(Righe.Rows(ii).Cells(19).FormattedValue) Then
                            XMLFile.WriteElementString("RiferimentoData", Year(DateValue(Trim(Righe.Rows(ii).Cells(19).FormattedValue))) & "-" & Format(DateValue(Trim(Righe.Rows(ii).Cells(19).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(Righe.Rows(ii).Cells(19).FormattedValue)).Day, "00")) '</Data>
                        End If
                        XMLFile.WriteEndElement() '</AltriDatiGestionali>
                    End If
                    If Righe.Rows(ii).Cells(14).FormattedValue <> "" Then
                        'Codice Identificativo Articolo Personalizzato
                        XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                        ' Column 14 holds the custom item identifier. Its TipoDato is the
                        ' configured name g_NomeCodiceIdentificativoArticolo.
                        XMLFile.WriteElementString("TipoDato", Trim(PulisciStringaFeXml(g_NomeCodiceIdentificativoArticolo))) '</TipoDato>
                        XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(Righe.Rows(ii).Cells(14).FormattedValue))) '</RiferimentoTesto>
                        XMLFile.WriteEndElement() '</AltriDatiGestionali>
                    End If
                    'Aggiunge nota storno quota omaggio
                    If Trim(Righe.Rows(ii).Cells(8).FormattedValue) = "OM" And ImportoIva < 0 Then
                        ' VAT code "OM" together with a negative unit price adds a fixed OMAGGIO
                        ' note.
                        XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                        XMLFile.WriteElementString("TipoDato", "OMAGGIO") '</TipoDato>
                        XMLFile.WriteElementString("RiferimentoTesto", "Storno importo per imponibile omaggio") '</RiferimentoTesto>
                        XMLFile.WriteEndElement() '</AltriDatiGestionali>
                    End If

                    'Costruzione griglia Altri Dati Gestionali
                    If GrigliaAltriDati.RowCount > 0 Then
                        For j = 0 To GrigliaAltriDati.RowCount - 1
                            ' Extra management data are linked by column 6 holding the Righe row
                            ' index ii, not the exported NumeroLinea. Reordering or removing rows
                            ' in Righe without updating column 6 attaches the data to a different
                            ' line. Columns 8 to 11 give type, text, number and date; the type is
                            ' always written and the others are optional.
                            If Val(GrigliaAltriDati.Rows(j).Cells(6).FormattedValue) = ii Then

                                XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                                XMLFile.WriteElementString("TipoDato", UCase(Trim(PulisciStringaFeXml(GrigliaAltriDati.Rows(j).Cells(8).FormattedValue)))) '</TipoDato>

                                If Trim(GrigliaAltriDati.Rows(j).Cells(9).FormattedValue) <> "" Then
                                    XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(GrigliaAltriDati.Rows(j).Cells(9).FormattedValue))) '</RiferimentoTesto>
                                End If

                                If ConvertiInNumero(GrigliaAltriDati.Rows(j).Cells(10).FormattedValue) <> 0 Then
                                    ' RiferimentoNumero is written with two decimals and only when
                                    ' it is not zero, so a value of 0 counts as absent.
                                    XMLFile.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(GrigliaAltriDati.Rows(j).Cells(10).FormattedValue), 2))) '</RiferimentoNumero>
                                End If

                                If IsDateCris(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue) Then
                                    XMLFile.WriteElementString("RiferimentoData", Year(DateValue(Trim(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue)).Day, "00")) '</RiferimentoData>
                                End If

                                XMLFile.WriteEndElement() '</AltriDatiGestionali>
                            End If
                        Next
                    End If

                    ' The form-level TipoDato block is added to every exported line, priced or
                    ' descriptive, after any per-row entries.
                    If Trim(TipoDato.Text) <> "" Then
                        XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                        XMLFile.WriteElementString("TipoDato", UCase(Trim(PulisciStringaFeXml(TipoDato.Text)))) '</TipoDato>
                        If Trim(RiferimentoTesto.Text) <> "" Then
                            XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(RiferimentoTesto.Text))) '</RiferimentoTesto>
                        End If
                        If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                            XMLFile.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2))) '</RiferimentoNumero>
                        End If
                        If IsDateCris(RiferimentoData.Text) Then
                            XMLFile.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Month, "00") & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Day, "00")) '</Data>
                        End If
                        XMLFile.WriteEndElement() '</AltriDatiGestionali>
                    End If
                    XMLFile.WriteEndElement() '</DettaglioLinee>
                Else
                    ' A row that fails the priced-line test becomes a descriptive line only when
                    ' all of these hold: EsportaRigheDescrittive is checked, its code is not a
                    ' rivalsa or cassa code, column 8 has no VAT code, the price in column 4 is 0,
                    ' and the description is not blank.
                    If EsportaRigheDescrittive.Checked Then
                        If UCase(Righe.Rows(ii).Cells(0).FormattedValue) <> UCase(g_CodiceRigaRivalsaINPS) And UCase(Righe.Rows(ii).Cells(0).FormattedValue) <> UCase(g_CodiceRigaContributoCassaPrevidenziale) Then
                            If Righe.Rows(ii).Cells(8).FormattedValue = "" And ConvertiInNumero(Righe.Rows(ii).Cells(4).FormattedValue) = 0 Then
                                If Trim(Righe.Rows(ii).Cells(1).FormattedValue) <> "" Then
                                    'Scrive righe solo descrittive
                                    '<DettaglioLinee>
                                    i = i + 1
                                    XMLFile.WriteStartElement("DettaglioLinee")
                                    XMLFile.WriteElementString("NumeroLinea", i)  '</NumeroLinea>
                                    ' On descriptive lines, article codes also need a positive
                                    ' quantity, so a code-only row without quantity gets just its
                                    ' description.
                                    If Trim(Righe.Rows(ii).Cells(0).FormattedValue) <> "" And ConvertiInNumeroPerDB(Righe.Rows(ii).Cells(3).FormattedValue) > 0 Then
                                        If EsistenzaCodiciArticoloFatturaPA(Righe.Rows(ii).Cells(0).FormattedValue) Then
                                            For k = 1 To 10
                                                If VCodiciArticoloFatturaPA(k, 1) = "" Then
                                                    Exit For
                                                End If
                                                XMLFile.WriteStartElement("CodiceArticolo")
                                                XMLFile.WriteElementString("CodiceTipo", Trim(PulisciStringaFeXml(VCodiciArticoloFatturaPA(k, 1)))) '</CodiceTipo>
                                                XMLFile.WriteElementString("CodiceValore", Trim(PulisciStringaFeXml(VCodiciArticoloFatturaPA(k, 2)))) '</CodiceValore>
                                                XMLFile.WriteEndElement() '</CodiceArticolo>
                                            Next
                                        End If
                                        If NonEsportareCodiciArticolo.Checked = False Then
                                            XMLFile.WriteStartElement("CodiceArticolo")
                                            If Trim(EtichettaCodiceArticoloCliente.Text) = "" Then
                                                XMLFile.WriteElementString("CodiceTipo", "CodArt") '</CodiceTipo>
                                            Else
                                                XMLFile.WriteElementString("CodiceTipo", Trim(EtichettaCodiceArticoloCliente.Text)) '</CodiceTipo>
                                            End If
                                            XMLFile.WriteElementString("CodiceValore", Trim(PulisciStringaFeXml(Righe.Rows(ii).Cells(0).FormattedValue))) '</CodiceValore>
                                            XMLFile.WriteEndElement() '</CodiceArticolo>
                                        End If
                                    End If
                                    Descrizione = Righe.Rows(ii).Cells(1).FormattedValue
                                    Descrizione = PulisciStringaFeXml(Descrizione)
                                    If Len(Descrizione) > 1000 Then
                                        XMLFile.WriteElementString("Descrizione", Descrizione.ToString.Substring(0, 1000)) '</Descrizione>
                                    Else
                                        XMLFile.WriteElementString("Descrizione", Descrizione) '</Descrizione>
                                    End If
                                    ' Quantita is written whenever the cell text is non-empty,
                                    ' including a text that converts to 0.
                                    If Righe.Rows(ii).Cells(3).FormattedValue <> "" Then
                                        XMLFile.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(Righe.Rows(ii).Cells(3).FormattedValue), DecimaliQta))) '</Quantita>
                                    End If
                                    If Trim(Righe.Rows(ii).Cells(2).FormattedValue) <> "" Then
                                        XMLFile.WriteElementString("UnitaMisura", Trim(Righe.Rows(ii).Cells(2).FormattedValue)) '</UnitaMisura>
                                    End If
                                    ' Prices are the fixed text "0.00". The VAT rate and Natura
                                    ' come from
                                    ' CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive, chosen
                                    ' at the start of the method, because these rows carry no VAT
                                    ' code of their own.
                                    XMLFile.WriteElementString("PrezzoUnitario", "0.00") '</PrezzoUnitario>
                                    XMLFile.WriteElementString("PrezzoTotale", "0.00")  '</PrezzoTotale>
                                    XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Text)), 2))) '</AliquotaIVA>

                                    CodiceIva = TrovaClasseCodiceIva(Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Text)
                                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                                        XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
                                    End If
                                    'Costruzione griglia Altri Dati Gestionali
                                    If GrigliaAltriDati.RowCount > 0 Then
                                        For j = 0 To GrigliaAltriDati.RowCount - 1
                                            ' Descriptive lines use the same row-index link to
                                            ' GrigliaAltriDati as priced lines.
                                            If Val(GrigliaAltriDati.Rows(j).Cells(6).FormattedValue) = ii Then

                                                XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                                                XMLFile.WriteElementString("TipoDato", UCase(Trim(PulisciStringaFeXml(GrigliaAltriDati.Rows(j).Cells(8).FormattedValue)))) '</TipoDato>

                                                If Trim(GrigliaAltriDati.Rows(j).Cells(9).FormattedValue) <> "" Then
                                                    XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(GrigliaAltriDati.Rows(j).Cells(9).FormattedValue))) '</RiferimentoTesto>
                                                End If

                                                If ConvertiInNumero(GrigliaAltriDati.Rows(j).Cells(10).FormattedValue) <> 0 Then
                                                    XMLFile.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(GrigliaAltriDati.Rows(j).Cells(10).FormattedValue), 2))) '</RiferimentoNumero>
                                                End If

                                                If IsDateCris(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue) Then
                                                    XMLFile.WriteElementString("RiferimentoData", Year(DateValue(Trim(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue))) & "-" & Format(DateValue(Trim(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue)).Month, "00") & "-" & Format(DateValue(Trim(GrigliaAltriDati.Rows(j).Cells(11).FormattedValue)).Day, "00")) '</RiferimentoData>
                                                End If

                                                XMLFile.WriteEndElement() '</AltriDatiGestionali>
                                            End If
                                        Next
                                    End If

                                    If Trim(TipoDato.Text) <> "" Then
                                        XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                                        XMLFile.WriteElementString("TipoDato", UCase(Trim(PulisciStringaFeXml(TipoDato.Text)))) '</TipoDato>
                                        If Trim(RiferimentoTesto.Text) <> "" Then
                                            XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(RiferimentoTesto.Text))) '</RiferimentoTesto>
                                        End If
                                        If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                                            XMLFile.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2))) '</RiferimentoNumero>
                                        End If
                                        If IsDateCris(RiferimentoData.Text) Then
                                            XMLFile.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Month, "00") & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Day, "00")) '</Data>
                                        End If
                                        XMLFile.WriteEndElement() '</AltriDatiGestionali>
                                    End If

                                    XMLFile.WriteEndElement() '</DettaglioLinee>
                                End If
                            End If
                        End If
                    End If
                End If
            Next

        Else ' - - - - Modello X - - - - - - - - -

            ' inizio ciclo MODELLO X
            For ii = 0 To Righe.RowCount - 1
                ' ModelloX uses a shorter line layout. A row needs a positive quantity, a
                ' description, and a VAT code that EsistenzaCodiceIva accepts; rivalsa and cassa
                ' rows are not excluded by their code. No article codes, unit of measure,
                ' discounts, withholding flag, lot or per-row management data are written.
                Descrizione = ""
                'Codice Iva 
                If ConvertiInNumeroPerDB(Righe.Rows(ii).Cells(3).FormattedValue) > 0 And Trim(Righe.Rows(ii).Cells(1).FormattedValue) <> "" And EsistenzaCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue) = True Then

                    i = i + 1

                    XMLFile.WriteStartElement("DettaglioLinee")
                    XMLFile.WriteElementString("NumeroLinea", i)  '</NumeroLinea>

                    'DESCRIZIONE RIGA
                    Descrizione = Trim(Righe.Rows(ii).Cells(1).FormattedValue)
                    ' Here the description is trimmed before cleaning, whereas standard mode
                    ' cleans the untrimmed cell text.
                    Descrizione = PulisciStringaFeXml(Descrizione)
                    If Len(Descrizione) > 1000 Then
                        XMLFile.WriteElementString("Descrizione", Descrizione.ToString.Substring(0, 1000)) '</Descrizione>
                    Else
                        XMLFile.WriteElementString("Descrizione", Descrizione) '</Descrizione>
                    End If

                    Importo = ConvertiInNumero(Righe.Rows(ii).Cells(3).FormattedValue)
                    XMLFile.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(Importo, DecimaliQta))) '</Quantita>

                    If IvaInclusa.Checked = False Then
                        ImportoIva = ConvertiInNumero(Righe.Rows(ii).Cells(4).FormattedValue)
                    Else
                        ImportoIva = SottraiIva(ConvertiInNumero(Righe.Rows(ii).Cells(4).FormattedValue), TrovaValoreCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue))
                    End If

                    If IvaInclusa.Checked = False Then
                        NettoFinale = ConvertiInNumero(Righe.Rows(ii).Cells(9).FormattedValue)
                    Else
                        ' With VAT included, PrezzoTotale is computed here as the quantity times
                        ' the SottraiIva unit price instead of being read from the grid: quantity
                        ' 2 and a converted price of 10 give 20. Without VAT included it is column
                        ' 9, as in standard mode.
                        NettoFinale = ConvertiInNumero(Righe.Rows(ii).Cells(3).FormattedValue) * SottraiIva(ConvertiInNumero(Righe.Rows(ii).Cells(4).FormattedValue), TrovaValoreCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue))
                    End If

                    If IvaInclusa.Checked = False Then
                        XMLFile.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(ImportoIva, DecimaliPrezzo))) '</PrezzoUnitario>
                    Else
                        XMLFile.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(ImportoIva, 8))) '</PrezzoUnitario>
                    End If
                    XMLFile.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(NettoFinale, g_DecimaliValuta))) '</PrezzoTotale>
                    XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue)), 2))) '</AliquotaIVA>

                    CodiceIva = TrovaClasseCodiceIva(Righe.Rows(ii).Cells(8).FormattedValue)
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
                    End If

                    'AltriDatiGestionali
                    If Trim(TipoDato.Text) <> "" Then
                        ' Only the form-level management data are written in ModelloX;
                        ' GrigliaAltriDati is not read in this mode.
                        XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                        XMLFile.WriteElementString("TipoDato", UCase(Trim(PulisciStringaFeXml(TipoDato.Text)))) '</TipoDato>
                        If Trim(RiferimentoTesto.Text) <> "" Then
                            XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(RiferimentoTesto.Text))) '</RiferimentoTesto>
                        End If
                        If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                            XMLFile.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2))) '</RiferimentoNumero>
                        End If
                        If IsDateCris(RiferimentoData.Text) Then
                            XMLFile.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Month, "00") & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Day, "00")) '</Data>
                        End If
                        XMLFile.WriteEndElement() '</AltriDatiGestionali>
                    End If

                    XMLFile.WriteEndElement() '</DettaglioLinee>
                Else
                    ' - - - esporta righe solo descrittive - - - 
                    If EsportaRigheDescrittive.Checked Then

                        ' ModelloX descriptive lines need a blank VAT code, a zero price and a
                        ' description. There is no exclusion by rivalsa or cassa code here.
                        If Righe.Rows(ii).Cells(8).FormattedValue = "" And ConvertiInNumero(Righe.Rows(ii).Cells(4).FormattedValue) = 0 Then


                            If Trim(Righe.Rows(ii).Cells(1).FormattedValue) <> "" Then
                                'Scrive righe solo descrittive
                                'inzio riga DETTAGLIO
                                i = i + 1
                                XMLFile.WriteStartElement("DettaglioLinee")
                                XMLFile.WriteElementString("NumeroLinea", i) '</NumeroLinea>

                                Descrizione = Righe.Rows(ii).Cells(1).FormattedValue
                                Descrizione = PulisciStringaFeXml(Descrizione)
                                If Len(Descrizione) > 1000 Then
                                    XMLFile.WriteElementString("Descrizione", Descrizione.ToString.Substring(0, 1000)) '</Descrizione>
                                Else
                                    XMLFile.WriteElementString("Descrizione", Descrizione) '</Descrizione>
                                End If

                                ' Quantita is written only when it converts to a non-zero number,
                                ' unlike standard mode, which tests for non-empty text.
                                If Not ConvertiInNumero(Righe.Rows(ii).Cells(3).FormattedValue) = 0 Then
                                    XMLFile.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(Righe.Rows(ii).Cells(3).FormattedValue), DecimaliQta))) '</Quantita>
                                End If

                                XMLFile.WriteElementString("PrezzoUnitario", "0.00") '</PrezzoUnitario>
                                XMLFile.WriteElementString("PrezzoTotale", "0.00") '</PrezzoTotale>
                                ' As in standard mode, the rate and Natura come from the VAT code
                                ' chosen for descriptive lines at the start.
                                XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Text)), 2))) '</AliquotaIVA>
                                CodiceIva = TrovaClasseCodiceIva(Me.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive.Text)

                                If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                                    XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
                                End If

                                'AltriDatiGestionali
                                If Trim(TipoDato.Text) <> "" Then
                                    XMLFile.WriteStartElement("AltriDatiGestionali") ' <AltriDatiGestionali>
                                    XMLFile.WriteElementString("TipoDato", UCase(Trim(PulisciStringaFeXml(TipoDato.Text)))) '</TipoDato>
                                    If Trim(RiferimentoTesto.Text) <> "" Then
                                        XMLFile.WriteElementString("RiferimentoTesto", Trim(PulisciStringaFeXml(RiferimentoTesto.Text))) '</RiferimentoTesto>
                                    End If
                                    If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                                        XMLFile.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2))) '</RiferimentoNumero>
                                    End If
                                    If IsDateCris(RiferimentoData.Text) Then
                                        XMLFile.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Month, "00") & "-" & Format(DateValue(Trim(RiferimentoData.Text)).Day, "00")) '</Data>
                                    End If
                                    XMLFile.WriteEndElement() '</AltriDatiGestionali>
                                End If
                                '</DettaglioLinee>
                                XMLFile.WriteEndElement()
                            End If
                        End If
                    End If
                End If
            Next
        End If



        'aggiunto 15/03/2012
        'Modificato 29_05_2013 Altre Spese : TipoCessionePrestazione: AC 4.1.2 Altre Spese
        If ConvertiInNumero(ImportoSpese.Text) > 0 Then
            ' Collection of expenses becomes an extra line after all grid rows, numbered by
            ' continuing i. It has TipoCessionePrestazione "AC", quantity 1, and unit and total
            ' price both equal to the amount, taxed with IvaSpese. The same amount is also
            ' reported as SpeseAccessorie in the VAT summaries below.
            i = i + 1
            XMLFile.WriteStartElement("DettaglioLinee")
            XMLFile.WriteElementString("NumeroLinea", i) '</NumeroLinea>
            XMLFile.WriteElementString("TipoCessionePrestazione", "AC") '</TipoCessionePrestazione>
            XMLFile.WriteElementString("Descrizione", Trim(DescrizioneSpese.Text)) '</Descrizione>
            ' ConvertiInNumero("1") gives the fixed quantity 1, formatted with DecimaliQta
            ' decimals like the grid quantities.
            XMLFile.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero("1"), DecimaliQta))) '</Quantita>
            XMLFile.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(ImportoSpese.Text, g_DecimaliValuta))) '</PrezzoUnitario>
            XMLFile.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(ImportoSpese.Text, g_DecimaliValuta))) '</PrezzoTotale>
            XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Trim(IvaSpese.Text))), 2))) '</AliquotaIVA>
            CodiceIva = TrovaClasseCodiceIva(Trim(IvaSpese.Text))
            If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
            End If
            XMLFile.WriteEndElement() '</DettaglioLinee>
        End If

        'aggiunta 2012 FatturaPA
        If ConvertiInNumero(ImportoSpeseIncasso.Text) > 0 Then
            ' Collection costs follow the same pattern as the expenses above, using
            ' DescrizioneSpeseIncasso and CodiceIvaSpeseIncasso.
            i = i + 1
            XMLFile.WriteStartElement("DettaglioLinee")
            XMLFile.WriteElementString("NumeroLinea", i) '</NumeroLinea>
            XMLFile.WriteElementString("TipoCessionePrestazione", "AC") '</TipoCessionePrestazione>
            XMLFile.WriteElementString("Descrizione", Trim(DescrizioneSpeseIncasso.Text)) '</Descrizione>
            XMLFile.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero("1"), DecimaliQta))) '</Quantita>
            XMLFile.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(ImportoSpeseIncasso.Text, g_DecimaliValuta))) '</PrezzoUnitario>
            XMLFile.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(ImportoSpeseIncasso.Text, g_DecimaliValuta))) '</PrezzoTotale>
            XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Trim(CodiceIvaSpeseIncasso.Text))), 2))) '</AliquotaIVA>
            CodiceIva = TrovaClasseCodiceIva(Trim(CodiceIvaSpeseIncasso.Text))
            If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
            End If
            XMLFile.WriteEndElement() '</DettaglioLinee>
        End If

        ' ---------  Inizio ciclo di esportazione percentuali Iva  ---------
        For ii = 0 To GrigliaIvaDocumento.RowCount - 1
            ' One DatiRiepilogo per row of GrigliaIvaDocumento: column 0 is the VAT code, 1 the
            ' rate, 2 the taxable amount and 3 the tax. The Natura flag and the expense sum are
            ' reset for each row, so values never carry from one code to the next.
            EsistenzaSpese = False
            ImportoSpeseAccessorie = 0

            XMLFile.WriteStartElement("DatiRiepilogo") '<DatiRiepilogo>
            ' The rate comes from column 1 of the summary grid and is not looked up again from the
            ' code.
            XMLFile.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(GrigliaIvaDocumento.Rows(ii).Cells(1).FormattedValue), 2))) '</AliquotaIVA>
            CodiceIva = TrovaClasseCodiceIva(GrigliaIvaDocumento.Rows(ii).Cells(0).FormattedValue)
            If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                XMLFile.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva)) '</Natura>
                EsistenzaSpese = True
            End If

            ' SpeseAccessorie adds up the expense amounts whose VAT code text equals this row's
            ' code exactly. Expenses of 10 and collection costs of 2 on the same code give 12; on
            ' different codes, each row receives only its own amount.
            If (ConvertiInNumero(ImportoSpese.Text) > 0 And IvaSpese.Text = GrigliaIvaDocumento.Rows(ii).Cells(0).FormattedValue) Then
                ImportoSpeseAccessorie = ConvertiInNumero(ImportoSpese.Text)
            End If
            If (ConvertiInNumero(ImportoSpeseIncasso.Text) > 0 And CodiceIvaSpeseIncasso.Text = GrigliaIvaDocumento.Rows(ii).Cells(0).FormattedValue) Then
                ImportoSpeseAccessorie = ImportoSpeseAccessorie + ConvertiInNumero(ImportoSpeseIncasso.Text)
            End If

            If ImportoSpeseAccessorie > 0 Then
                XMLFile.WriteElementString("SpeseAccessorie", ConvertiInNumeroPerXML(FormatNumber(ImportoSpeseAccessorie, g_DecimaliValuta))) '</SpeseAccessorie>
            End If

            ' ImponibileImporto and Imposta are copied from the grid with g_DecimaliValuta
            ' decimals and are not recomputed from the lines.
            XMLFile.WriteElementString("ImponibileImporto", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(GrigliaIvaDocumento.Rows(ii).Cells(2).FormattedValue), g_DecimaliValuta))) '</ImponibileImporto>
            XMLFile.WriteElementString("Imposta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(GrigliaIvaDocumento.Rows(ii).Cells(3).FormattedValue), g_DecimaliValuta))) '</Imposta>

            ' EsigibilitaIVA is written only when the tax is positive. With split payment it is
            ' "S" unless the code's class text is "Reverse charge", in which case nothing is
            ' written. Otherwise g_IvaPerCassa chooses between "D" and "I".
            If ConvertiInNumero(GrigliaIvaDocumento.Rows(ii).Cells(3).FormattedValue) > 0 Then
                If SplitPayment.Checked = True Then
                    If CodiceIva <> "Reverse charge" Then
                        XMLFile.WriteElementString("EsigibilitaIVA", "S") ' '</EsigibilitaIVA>
                    End If
                Else
                    If g_IvaPerCassa = True Then
                        XMLFile.WriteElementString("EsigibilitaIVA", "D") '</EsigibilitaIVA>
                    Else
                        XMLFile.WriteElementString("EsigibilitaIVA", "I") '</EsigibilitaIVA>
                    End If
                End If
            End If

            ' RiferimentoNormativo is added only for rows that received a Natura. The customer's
            ' own wording (DicituraIvaAnagrafica) is used when it is set and CodiceIvaAnagrafica
            ' matches this row's code. Otherwise the print wording from
            ' TrovaDicituraInStampaCodiceIva is used. Both are capped at 100 characters; the
            ' length test runs on the raw text and the cut on the cleaned text.
            If EsistenzaSpese = True Then
                'Inserito il 02/09/2014.
                'Se si è definito nell'anagrafica clienti un codice iva specifico
                If (DicituraIvaAnagrafica.Text <> "") And (CodiceIvaAnagrafica.Text = GrigliaIvaDocumento.Rows(ii).Cells(0).FormattedValue) Then
                    'Inserisci Dicitura iva da anagrafica
                    If Len(DicituraIvaAnagrafica.Text) > 100 Then
                        XMLFile.WriteElementString("RiferimentoNormativo", Mid(PulisciStringaFeXml(DicituraIvaAnagrafica.Text), 1, 100)) '</RiferimentoNormativo>
                    Else
                        XMLFile.WriteElementString("RiferimentoNormativo", PulisciStringaFeXml(DicituraIvaAnagrafica.Text)) '</RiferimentoNormativo>
                    End If

                Else
                    If Len(TrovaDicituraInStampaCodiceIva(GrigliaIvaDocumento.Rows(ii).Cells(0).FormattedValue)) > 100 Then
                        XMLFile.WriteElementString("RiferimentoNormativo", Mid(PulisciStringaFeXml(TrovaDicituraInStampaCodiceIva(GrigliaIvaDocumento.Rows(ii).Cells(0).FormattedValue)), 1, 100)) '</RiferimentoNormativo>
                    Else
                        XMLFile.WriteElementString("RiferimentoNormativo", PulisciStringaFeXml(TrovaDicituraInStampaCodiceIva(GrigliaIvaDocumento.Rows(ii).Cells(0).FormattedValue))) '</RiferimentoNormativo>
                    End If
                End If
            End If
            XMLFile.WriteEndElement() '</DatiRiepilogo>
        Next

        XMLFile.WriteEndElement() '</DatiBeniServizi>

        ' VB evaluates And before Or. The block is therefore written when CodicePagamento is not
        ' empty, or when Pagamento is not empty together with ScadenzeManuali and one of the
        ' manual bonifico/RiBa options.
        If CodicePagamento.Text <> "" Or Pagamento.Text <> "" And ScadenzeManuali.Checked And (BonificoPagamentoManuale.Checked Or RiBaPagamentoManuale.Checked) Then
            XMLFile.WriteStartElement("DatiPagamento") '<DatiPagamento>

            ' Controlli sull'IBAN
            If Trim(Iban.Text) <> "" And CheckIban.ValidateIBAN(TogliSpaziDaIban(Trim(Iban.Text))) = True Then
                CodiceIBAN = TogliSpaziDaIban(Trim(Iban.Text))
            Else
                CodiceIBAN = ""
            End If
            If Trim(IbanBancaCliente.Text) <> "" And CheckIban.ValidateIBAN(TogliSpaziDaIban(Trim(IbanBancaCliente.Text))) = True Then
                CodiceIBANBancaCliente = TogliSpaziDaIban(Trim(IbanBancaCliente.Text))
            Else
                CodiceIBANBancaCliente = ""
            End If

            ' CondizioniPagamento depends only on the number of due dates: one row gives TP02,
            ' more than one gives TP01, and none writes no condition.
            If GrigliaScadenze.RowCount = 1 Then
                ' in modo veloce solo un pagamento
                XMLFile.WriteElementString("CondizioniPagamento", "TP02") '</CondizioniPagamento>
            End If
            If GrigliaScadenze.RowCount > 1 Then
                ' solo più pagamenti dilazionati 
                XMLFile.WriteElementString("CondizioniPagamento", "TP01") '</CondizioniPagamento>
            End If

            ' With no due dates and a 100% discount on the net to pay, a single DettaglioPagamento
            ' with amount 0 is written. ModalitaPagamento is the first four characters of the code
            ' from TrovaDatiPagamentoDaCodice; a result shorter than four characters raises and
            ' ends in Errore.
            If GrigliaScadenze.RowCount = 0 And AbilitaScontoNettoDaPagare.Checked = True And ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) = 100 Then 'pagamento Proforma
                XMLFile.WriteStartElement("DettaglioPagamento") '<DettaglioPagamento>
                'ModalitaPagamento
                XMLFile.WriteElementString("ModalitaPagamento", TrovaDatiPagamentoDaCodice(CodicePagamento.Text, "CodicePerFatturaPA").Substring(0, 4)) '</ModalitaPagamento>
                XMLFile.WriteElementString("ImportoPagamento", ConvertiInNumeroPerXML(FormatNumber(0, g_DecimaliValuta))) '</ImportoPagamento>
                XMLFile.WriteEndElement() '</DettaglioPagamento>
            Else
                'normale
                For ii = 0 To GrigliaScadenze.RowCount - 1
                    'caso 2. controllo se esiste esiste la condizione presente nell'xml
                    If CodicePagamento.Text <> "" Then
                        ' One DettaglioPagamento is written per row of GrigliaScadenze (column 0
                        ' due date, column 1 amount). With no rows this loop writes nothing inside
                        ' DatiPagamento.
                        XMLFile.WriteStartElement("DettaglioPagamento") '<DettaglioPagamento>

                        'ModalitaPagamento
                        If Trim(CodicePagamento.Text) <> "" And TrovaDatiPagamentoDaCodice(CodicePagamento.Text, "CodicePerFatturaPA") <> "" Then
                            ' ModalitaPagamento needs a non-empty code from
                            ' TrovaDatiPagamentoDaCodice, and only its first four characters are
                            ' written.
                            XMLFile.WriteElementString("ModalitaPagamento", TrovaDatiPagamentoDaCodice(CodicePagamento.Text, "CodicePerFatturaPA").Substring(0, 4)) '</ModalitaPagamento>
                        End If

                        'se è più di un pagamento oppure se la data scadenza è successiva a quella del documento scrive la data
                        If GrigliaScadenze.RowCount > 1 Or (DateValue(GrigliaScadenze.Rows(0).Cells(0).FormattedValue) > DateValue(DataDocumento.Text)) Then

                            ' With several due dates, DataScadenzaPagamento is written for every
                            ' row. With a single one, it is written only if that date is after the
                            ' document date, so a payment due on the document date carries no due
                            ' date. The test always reads row 0, while the value written comes
                            ' from row ii.
                            XMLFile.WriteElementString("DataScadenzaPagamento", Year(DateValue(GrigliaScadenze.Rows(ii).Cells(0).FormattedValue)) & "-" & Format(DateValue(GrigliaScadenze.Rows(ii).Cells(0).FormattedValue).Month, "00") & "-" & Format(DateValue(GrigliaScadenze.Rows(ii).Cells(0).FormattedValue).Day, "00")) '</DataScadenzaPagamento>
                        End If
                        ' ImportoPagamento is the row's amount with g_DecimaliValuta decimals. It
                        ' is not checked against ImportoTotaleDocumento here.
                        XMLFile.WriteElementString("ImportoPagamento", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(GrigliaScadenze.Rows(ii).Cells(1).FormattedValue), g_DecimaliValuta))) '</ImportoPagamento>

                        ' The payment type decides which bank data follow: Bonifico uses the
                        ' form's own bank, IBAN and BIC, and Riba uses the customer's bank.
                        If TrovaTipoPagamento(CodicePagamento.Text) = "Bonifico" Then
                            If Trim(Banca.Text) <> "" Then
                                XMLFile.WriteElementString("IstitutoFinanziario", Trim(Banca.Text)) '</IstitutoFinanziario>
                            End If
                            If CodiceIBAN <> "" Then
                                XMLFile.WriteElementString("IBAN", CodiceIBAN) '</IBAN><ABI></ABI><CAB></CAB>
                                ' ABI and CAB are cut from fixed positions of the space-free IBAN:
                                ' characters 6 to 10 and 11 to 15. The first five characters are
                                ' skipped.
                                XMLFile.WriteElementString("ABI", Mid(CodiceIBAN, 6, 5))
                                XMLFile.WriteElementString("CAB", Mid(CodiceIBAN, 11, 5))
                            End If
                            If Trim(Bic.Text) <> "" Then
                                XMLFile.WriteElementString("BIC", Trim(Bic.Text)) '</BIC>
                            End If
                        End If

                        If TrovaTipoPagamento(CodicePagamento.Text) = "Riba" Then
                            If Trim(DescrizioneBancaCliente.Text) <> "" Then
                                XMLFile.WriteElementString("IstitutoFinanziario", Trim(DescrizioneBancaCliente.Text)) '</IstitutoFinanziario>
                            End If
                            If CodiceIBANBancaCliente <> "" Then
                                XMLFile.WriteElementString("IBAN", CodiceIBANBancaCliente) '</IBAN><ABI></ABI><CAB></CAB>
                                XMLFile.WriteElementString("ABI", Mid(CodiceIBANBancaCliente, 6, 5))
                                XMLFile.WriteElementString("CAB", Mid(CodiceIBANBancaCliente, 11, 5))
                            End If
                            If Trim(BicBancaCliente.Text) <> "" Then
                                XMLFile.WriteElementString("BIC", Trim(BicBancaCliente.Text)) '</BIC>
                            End If
                        End If
                        XMLFile.WriteEndElement() '</DettaglioPagamento>
                    Else
                        'caso 3. Riba Manuale o Bonifico Manuale
                        XMLFile.WriteStartElement("DettaglioPagamento") '<DettaglioPagamento>

                        ' In manual mode, ModalitaPagamento comes from the two check boxes. The
                        ' rest mirrors the coded case, with Bonifico using the own bank and RiBa
                        ' the customer's bank.
                        If BonificoPagamentoManuale.Checked Then
                            XMLFile.WriteElementString("ModalitaPagamento", "MP05") '</ModalitaPagamento>
                        End If
                        If RiBaPagamentoManuale.Checked Then
                            XMLFile.WriteElementString("ModalitaPagamento", "MP12") '</ModalitaPagamento>
                        End If

                        ' The same due-date rule applies as in the coded case: every row when
                        ' there are several, otherwise only a date after the document date.
                        If GrigliaScadenze.RowCount > 1 Or (DateValue(GrigliaScadenze.Rows(0).Cells(0).FormattedValue) > DateValue(DataDocumento.Text)) Then
                            XMLFile.WriteElementString("DataScadenzaPagamento", Year(DateValue(GrigliaScadenze.Rows(ii).Cells(0).FormattedValue)) & "-" & Format(DateValue(GrigliaScadenze.Rows(ii).Cells(0).FormattedValue).Month, "00") & "-" & Format(DateValue(GrigliaScadenze.Rows(ii).Cells(0).FormattedValue).Day, "00")) '</DataScadenzaPagamento>
                        End If
                        XMLFile.WriteElementString("ImportoPagamento", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(GrigliaScadenze.Rows(ii).Cells(1).FormattedValue), g_DecimaliValuta))) '</ImportoPagamento>

                        If BonificoPagamentoManuale.Checked Then
                            If Trim(Banca.Text) <> "" Then
                                XMLFile.WriteElementString("IstitutoFinanziario", Trim(Banca.Text)) '</IstitutoFinanziario>
                            End If
                            If CodiceIBAN <> "" Then
                                XMLFile.WriteElementString("IBAN", CodiceIBAN) '</IBAN><ABI></ABI><CAB></CAB>
                                XMLFile.WriteElementString("ABI", Mid(CodiceIBAN, 6, 5))
                                XMLFile.WriteElementString("CAB", Mid(CodiceIBAN, 11, 5))
                            End If
                            If Trim(Bic.Text) <> "" Then
                                XMLFile.WriteElementString("BIC", Trim(Bic.Text)) '</BIC>
                            End If
                        End If
                        If RiBaPagamentoManuale.Checked Then
                            If Trim(DescrizioneBancaCliente.Text) <> "" Then
                                XMLFile.WriteElementString("IstitutoFinanziario", Trim(DescrizioneBancaCliente.Text)) '</IstitutoFinanziario>
                            End If
                            If CodiceIBANBancaCliente <> "" Then
                                ' The value written equals CodiceIBANBancaCliente, because both
                                ' come from the same trimmed, space-free text.
                                XMLFile.WriteElementString("IBAN", FunzioniGenerali.TogliSpaziDaIban(Trim(IbanBancaCliente.Text))) '</IBAN><ABI></ABI><CAB></CAB>

                                XMLFile.WriteElementString("ABI", Mid(CodiceIBANBancaCliente, 6, 5))
                                XMLFile.WriteElementString("CAB", Mid(CodiceIBANBancaCliente, 11, 5))
                            End If
                            If Trim(BicBancaCliente.Text) <> "" Then
                                XMLFile.WriteElementString("BIC", Trim(BicBancaCliente.Text)) '</BIC>
                            End If
                        End If
                        XMLFile.WriteEndElement() '</DettaglioPagamento>

                    End If

                Next
            End If
            XMLFile.WriteEndElement() '</DatiPagamento>
        End If

        ' The attachment file is read only at this point, after the body has been written, and
        ' embedded as Base64 text. A file deleted or locked since it was chosen raises and ends in
        ' Errore.
        If Allegato <> "" Then
            XMLFile.WriteStartElement("Allegati")
            Dim FileByte() As Byte = My.Computer.FileSystem.ReadAllBytes(Allegato)
            ' Base64 grows the data by about a third, so a 300 KB file becomes about 400 KB of
            ' text inside the XML.
            Dim FileBase64 As String = Convert.ToBase64String(FileByte)

            Dim Estensione As String = TogliPuntoDaEstensione(EstensioneFileAllegato)

            ' NomeAttachment is the file name without its folder, taken from SafeFileName.
            XMLFile.WriteElementString("NomeAttachment", NomeAllegato)
            ' ZIP and RAR files also declare AlgoritmoCompressione with the same upper-cased
            ' extension. FormatoAttachment is always the upper-cased extension without its dot,
            ' for example PDF.
            If UCase(Estensione) = "ZIP" Or UCase(Estensione) = "RAR" Then
                XMLFile.WriteElementString("AlgoritmoCompressione", UCase(Estensione))
            End If

            XMLFile.WriteElementString("FormatoAttachment", UCase(Estensione))

            ' An empty description, for example from a cancelled InputBox, leaves
            ' DescrizioneAttachment out.
            If DescrizioneAttachment <> "" Then
                XMLFile.WriteElementString("DescrizioneAttachment", DescrizioneAttachment)
            End If
            XMLFile.WriteElementString("Attachment", FileBase64)
            XMLFile.WriteEndElement() '</Allegati>
        End If

        XMLFile.WriteEndElement() '</FatturaElettronicaBody>
        XMLFile.WriteEndElement() '</FatturaElettronica>

        ' Flush and Close write any buffered output and release the file. Nothing more is written
        ' to it after this point.
        XMLFile.Flush()
        XMLFile.Close()

        Console.ReadLine()

        ' Disarming the handler and leaving here stops a successful run from falling through into
        ' Errore, which would mark the export as failed and close the form.
        On Error GoTo 0
        Exit Sub
' Reached only through On Error. It shows the error number and text, then closes the form.
' ErroreCreazioneXML is set, so a send of this run is refused.
Errore:
        ErroreCreazioneXML = True
        ' The writer is closed only if it was created, so an error before the file was opened
        ' skips this step. Closing releases the output file.
        If XMLFile IsNot Nothing Then XMLFile.Close()
        MsgBox("Si è verificato un errore durante l'esportazione!" & Chr(13) & "Errore: " & Err.Number & " - " & Err.Description, MsgBoxStyle.Critical)
        Me.Close()
        Exit Sub

    End Sub

End Class
