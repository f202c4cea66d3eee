' Builds an electronic invoice XML file at the given path from the controls of this form and of
' F_Documenti, writing it in one forward pass with an XmlTextWriter. The pass runs through the
' transmission and party header, then the document's general data, linked-document grids,
' transport, line details, VAT summary, payment terms and an optional base64 attachment. Elements
' appear in the file in exactly the order the write calls run, and each WriteEndElement closes the
' most recently opened element, so moving a block changes the nesting. NumeroRigaDB numbers every
' DettaglioLinee in sequence across goods, descriptive and expense lines. Any runtime error jumps
' to ErrorHandler, which sets ErroreCreazioneXML, closes the writer and then closes the form.
Imports System.Data.OleDb
Imports System.IO
Imports System.Xml

Partial Public Class F_EsportazioneXML
    Inherits Form

    ''' <summary>
    ''' The attachment dialog and the size checks run before the writer is created, so a rejected
    ''' attachment ends the call with ErroreCreazioneXML set and nothing written at
    ''' PercorsoSalvataggioFileDaEsportare. Callers read ErroreCreazioneXML afterwards to learn
    ''' whether the file was completed.
    ''' </summary>
    Public Sub EsportaXML(ByVal PercorsoSalvataggioFileDaEsportare As String)
        ' From here until On Error GoTo 0, any runtime error goes to ErrorHandler. This includes
        ' DateValue on unparsable text, Substring on a string shorter than four characters and
        ' database reader failures. The handler closes the partly written file but does not delete
        ' it.
        On Error GoTo ErrorHandler

        Dim Decimali As Integer
        Dim DecimaliQta As Integer
        ' Declared before any write so that ErrorHandler can test it against Nothing. If the error
        ' comes before the writer is created, it is still Nothing and no Close is attempted.
        Dim XmlTextWriter As XmlTextWriter
        Dim RifNormativo As Boolean
        ' One OleDbCommand is shared by every RiferimentoNumeroLinea lookup in the five
        ' linked-document grids. Its text, parameters and connection are set again before each
        ' ExecuteReader.
        Dim Comando As New OleDbCommand
        Dim DescrizioneArticolo As String
        Dim Condizione As String
        ' Running NumeroLinea counter. It is reset at the start of DatiBeniServizi and raised by
        ' one right before each DettaglioLinee is opened, so numbering has no gaps even when grid
        ' rows are skipped.
        Dim NumeroRigaDB As Integer
        ' One-based position passed to ValorePercentualeScontoDaTesto to pull the first, second,
        ' third discount percentage from one row's discount text.
        Dim NTentativiSconto As Integer
        Dim CodiceIva As String
        ' Sum of the shipping expense and the collection expense whose VAT code matches the
        ' summary row being written. It is reset to 0 for each summary row.
        Dim SpeseAccessorieAlCodiceIVA As Double
        Dim IbanDestinatario As String
        Dim IbanBanca As String
        ' Full path of the chosen attachment. It stays empty when the option is unchecked or the
        ' dialog is cancelled, and that empty value is what skips the Allegati section near the
        ' end.
        Dim PercorsoInizialeFile As String = ""
        Dim NomeFile As String = ""
        Dim Estensione As String = ""
        Dim Descrizione As String = ""
        ' Decided before DatiTrasporto is opened, so the element is written only when at least one
        ' child group (carrier data or delivery address) will go inside it.
        Dim PresenteDatiTrasportoPerXML As Boolean
        ' In the withholding blocks this variable holds the withholding and Enasarco totals read
        ' from F_Documenti, made positive before writing.
        Dim ImportoScontoNettoDaPagare As Double
        Dim PrezzoUnitarioDaEsportare As Double
        Dim PrezzoTotaleDaEsportare As Double
        Dim ScontoDiRiga As String
        Dim QuantitaRiga As Double

        Dim PercorsoInizialeRicerca As String = FunzioniGenerali.LeggiVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente)

        ' In this method, only the attachment size checks and ErrorHandler set ErroreCreazioneXML
        ' back to True.
        ErroreCreazioneXML = False
        ' Starts false on every call and becomes true only when valid carrier data or a delivery
        ' address is found further down.
        PresenteDatiTrasportoPerXML = False

        ' The attachment is chosen here, before any XML is produced, but its bytes are read only
        ' when the Allegati section is written at the end.
        If AllegaFile.Checked Then
            ' The first filter entry lists the accepted extensions. The second lets the user pick
            ' any file, whose extension then goes uppercased into FormatoAttachment.
            OpenFileDialog1.Filter = "File |*.pdf;*.doc;*.docx;*.bmp;*.jpg;*.png;*.zip;*.rar|Tutti i file|*.*"
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Title = "Seleziona file da allegare alla FatturaPA ..."
            ' With no stored folder, the dialog opens on the user's desktop.
            If PercorsoInizialeRicerca <> "" Then
                OpenFileDialog1.InitialDirectory = PercorsoInizialeRicerca
            Else
                OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If
            ' On Cancel nothing is loaded: PercorsoInizialeFile, NomeFile, Estensione and
            ' Descrizione stay empty, and the export goes on without an attachment.
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                'Carico Percorso del File selezionato
                PercorsoInizialeFile = OpenFileDialog1.FileName
                'Carico Nome del File selezionato
                NomeFile = OpenFileDialog1.SafeFileName
                'Carico Estensione del File selezionato
                Estensione = Path.GetExtension(OpenFileDialog1.SafeFileName)
                'Carico Descrizione del File
                Descrizione = InputBox("Inserire la descrizione dell'allegato:", "Descrizione Allegato")
                ' Example: a description typed with surrounding spaces and 130 characters is
                ' trimmed, then cut to its first 100 characters. An empty InputBox result leaves
                ' Descrizione empty, so DescrizioneAttachment is omitted later.
                Descrizione = Trim(Descrizione)
                If Len(Descrizione) > 100 Then
                    Descrizione = Mid(Descrizione, 1, 100)
                End If
                ' Only the folder part of the chosen path is saved, for the next call's
                ' InitialDirectory.
                FunzioniGenerali.ScriviVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente, IO.Path.GetDirectoryName(PercorsoInizialeFile))

                ' The size limit applies only when the invoice will be sent through the web
                ' service. Otherwise any size is accepted.
                If InvioTramiteWebService = True Then
                    Dim info As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName)
                    ' The limit depends on the first three letters of the transmission format. For
                    ' example, "FPA12" gives "FPA" and a 5000 KB limit, while any other prefix
                    ' gets 500 KB. Exceeding the limit shows a message and leaves the method
                    ' before the writer exists.
                    If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then
                        If ConvertiByteinKB(info.Length) > 5000 Then
                            MsgBox("File troppo grande!" & vbCrLf & "Le dimensioni dell'allegato non possono superare i 5MB.", MsgBoxStyle.Exclamation)
                            ErroreCreazioneXML = True
                            Exit Sub
                        End If
                    Else
                        If ConvertiByteinKB(info.Length) > 500 Then
                            MsgBox("File troppo grande!" & vbCrLf & "Le dimensioni dell'allegato non possono superare i 500KB.", MsgBoxStyle.Exclamation)
                            ErroreCreazioneXML = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' Example: a configured quantity precision of 0 or 1 becomes 2, while a value of 3 is used
        ' as is. Prices follow the same rule below.
        If g_DecimaliQta < 2 Then
            DecimaliQta = 2
        Else
            DecimaliQta = g_DecimaliQta
        End If
        If g_DecimaliPrezzo < 2 Then
            Decimali = 2
        Else
            Decimali = g_DecimaliPrezzo
        End If

        ' Creating the writer creates or overwrites the target file at once, so from this point an
        ' error leaves a truncated file on disk.
        XmlTextWriter = New XmlTextWriter(PercorsoSalvataggioFileDaEsportare, System.Text.Encoding.UTF8)

        'Testata Xml
        XmlTextWriter.Formatting = Formatting.Indented

        ' The XML declaration must come first, before the stylesheet processing instruction and
        ' the root element.
        XmlTextWriter.WriteStartDocument()
        ' Only the exact text "FPA12" selects the first stylesheet, and every other format selects
        ' the second. The size check above uses the three-letter prefix instead.
        If FormatoTrasmissione.Text = "FPA12" Then
            XmlTextWriter.WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='fatturaPA_v1_2_1.xsl'")
        Else
            XmlTextWriter.WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='fatturaordinaria_v1_2_1.xsl'")
        End If
        ' The prefixed root name is written literally, and the namespace declarations that follow
        ' are added as plain attributes. The versione attribute repeats the transmission format
        ' text.
        XmlTextWriter.WriteStartElement("p:FatturaElettronica")
        XmlTextWriter.WriteAttributeString("versione", FormatoTrasmissione.Text)
        XmlTextWriter.WriteAttributeString("xmlns:xs", "http://www.w3.org/2001/XMLSchema")
        XmlTextWriter.WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#")
        XmlTextWriter.WriteAttributeString("xmlns:p", "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")
        XmlTextWriter.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")

        'FatturaElettronicaHeader
        XmlTextWriter.WriteStartElement("FatturaElettronicaHeader")

        'Dati Trasmissione
        XmlTextWriter.WriteStartElement("DatiTrasmissione")
        ' Transmitter identity: the country is uppercased and the code is written as typed.
        XmlTextWriter.WriteStartElement("IdTrasmittente")
        XmlTextWriter.WriteElementString("IdPaese", UCase(IDPaeseTrasmittente.Text))
        XmlTextWriter.WriteElementString("IdCodice", IDCodiceTrasmittente.Text)
        XmlTextWriter.WriteEndElement()
        ' ProgressivoInvio and FormatoTrasmissione are copied from the form without checks.
        XmlTextWriter.WriteElementString("ProgressivoInvio", ProgressivoInvioTrasmissione.Text)
        XmlTextWriter.WriteElementString("FormatoTrasmissione", FormatoTrasmissione.Text)
        XmlTextWriter.WriteElementString("CodiceDestinatario", UCase(CodiceDestinatarioTrasmissione.Text))
        ' The PEC address is written only when it is non-empty and FormatoEmailCorretto accepts
        ' the trimmed text. The value written is then passed through
        ' PulisciStringaDaCaratteriSpeciali, so the checked text and the written text can differ.
        If Trim(PECDestinatario.Text) <> "" Then
            If FunzioniGenerali.FormatoEmailCorretto(Trim(PECDestinatario.Text)) Then
                XmlTextWriter.WriteElementString("PECDestinatario", Trim(FunzioniGenerali.PulisciStringaDaCaratteriSpeciali(PECDestinatario.Text)))
            End If
        End If
        ' Closes DatiTrasmissione. The seller block that follows is a sibling inside the header.
        XmlTextWriter.WriteEndElement()

        'Cedente Prestatore
        XmlTextWriter.WriteStartElement("CedentePrestatore")

        'Dati Anagrafici
        XmlTextWriter.WriteStartElement("DatiAnagrafici")

        'ID Fiscale IVA
        XmlTextWriter.WriteStartElement("IdFiscaleIVA")
        ' Seller VAT id is taken from the form fields, trimmed, with the country uppercased.
        XmlTextWriter.WriteElementString("IdPaese", UCase(Trim(IDPaeseCedente.Text)))
        XmlTextWriter.WriteElementString("IdCodice", Trim(IDCodiceCedente.Text))
        XmlTextWriter.WriteEndElement()

        'Codice Fiscale
        If FatturaContoTerzi = False Then
            ' The seller's CodiceFiscale comes from configuration, not from the form. An
            ' 11-character value must pass ControllaPIVA, a 16-character one must pass
            ' ControllaCF, and any other length is left out. For third-party invoices the element
            ' is not written at all.
            If g_CodiceFiscaleInseritoInConfigurazioni.Length = 11 Then
                If FunzioniGenerali.ControllaPIVA(g_CodiceFiscaleInseritoInConfigurazioni) = True Then
                    XmlTextWriter.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni))
                End If
            End If
            If g_CodiceFiscaleInseritoInConfigurazioni.Length = 16 Then
                If FunzioniGenerali.ControllaCF(g_CodiceFiscaleInseritoInConfigurazioni) = True Then
                    XmlTextWriter.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni))
                End If
            End If
        End If

        'Anagrafica
        XmlTextWriter.WriteStartElement("Anagrafica")
        ' A legal person gets a single Denominazione. Otherwise Nome and Cognome are written, each
        ' cleaned with PulisciStringaFeXml and trimmed.
        If PersonaGiuridica.Checked = True Then
            'Persona Giuridica
            'Denominazione
            XmlTextWriter.WriteElementString("Denominazione", Trim(FunzioniGenerali.PulisciStringaFeXml(DenominazioneCedente.Text)))
        Else
            'Persona Fisica
            'Nome
            XmlTextWriter.WriteElementString("Nome", Trim(FunzioniGenerali.PulisciStringaFeXml(NomeCedente.Text)))

            'Cognome
            XmlTextWriter.WriteElementString("Cognome", Trim(FunzioniGenerali.PulisciStringaFeXml(CognomeCedente.Text)))
        End If
        XmlTextWriter.WriteEndElement()

        'Regime Fiscale
        XmlTextWriter.WriteElementString("RegimeFiscale", Mid(RegimeFiscaleCedente.Text, 1, 4))

        ' Closes the seller's DatiAnagrafici before Sede is opened.
        XmlTextWriter.WriteEndElement()

        'Sede
        XmlTextWriter.WriteStartElement("Sede")
        ' The address is cleaned, trimmed and passed through TogliPallino. The same chain is used
        ' for every address element in this method.
        XmlTextWriter.WriteElementString("Indirizzo", FunzioniGenerali.TogliPallino(Trim(FunzioniGenerali.PulisciStringaFeXml(IndirizzoCedente.Text))))
        XmlTextWriter.WriteElementString("CAP", Trim(CapCedente.Text))
        ' The seller's Comune is cleaned but not trimmed, unlike the buyer's Comune further down.
        XmlTextWriter.WriteElementString("Comune", FunzioniGenerali.PulisciStringaFeXml(ComuneCedente.Text))
        ' The seller's province also comes from configuration. It is written only for own-account
        ' invoices and only when ControllaCorrettezzaProvincia accepts it.
        If FatturaContoTerzi = False Then
            If FunzioniGenerali.ControllaCorrettezzaProvincia(g_ProvinciaInseritaInConfigurazioni) = True Then
                XmlTextWriter.WriteElementString("Provincia", UCase(g_ProvinciaInseritaInConfigurazioni))
            End If
        End If
        ' Nazione is written even when empty, uppercased.
        XmlTextWriter.WriteElementString("Nazione", UCase(NazioneCedente.Text))
        XmlTextWriter.WriteEndElement()

        '---------------------------------------------
        'Stabile Organizzazione
        If Trim(IndirizzoStabileOrganizzazione.Text) <> "" Then
            ' A permanent establishment block is written only when its address has non-blank text.
            ' It has no Provincia element.
            XmlTextWriter.WriteStartElement("StabileOrganizzazione")
            XmlTextWriter.WriteElementString("Indirizzo", FunzioniGenerali.TogliPallino(Trim(FunzioniGenerali.PulisciStringaFeXml(IndirizzoStabileOrganizzazione.Text))))
            XmlTextWriter.WriteElementString("CAP", Trim(CapStabileOrganizzazione.Text))
            XmlTextWriter.WriteElementString("Comune", FunzioniGenerali.PulisciStringaFeXml(ComuneStabileOrganizzazione.Text))
            XmlTextWriter.WriteElementString("Nazione", UCase(NazioneStabileOrganizzazione.Text))
            XmlTextWriter.WriteEndElement()
        End If
        '---------------------------------------------

        '---------------------------------------------
        'IscrizioneREA
        If Ufficio.Text <> "" Then
            ' The REA registration is written only when Ufficio has text. That text is not trimmed
            ' for the test but is trimmed for the output.
            XmlTextWriter.WriteStartElement("IscrizioneREA")
            XmlTextWriter.WriteElementString("Ufficio", UCase(Trim(Ufficio.Text)))
            XmlTextWriter.WriteElementString("NumeroREA", Trim(NumeroREA.Text))
            ' CapitaleSociale is left out when zero or negative. Otherwise it is rounded to
            ' g_DecimaliValuta decimals before conversion.
            If ConvertiInNumero(CapitaleSociale.Text) > 0 Then
                XmlTextWriter.WriteElementString("CapitaleSociale", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(CapitaleSociale.Text), g_DecimaliValuta)))
            End If
            ' One of the two codes is always written once the REA block exists, based on the
            ' sole-shareholder checkbox.
            If SocioUnico.Checked = True Then
                XmlTextWriter.WriteElementString("SocioUnico", "SU")
            Else
                XmlTextWriter.WriteElementString("SocioUnico", "SM")
            End If
            ' The liquidation status likewise always gets one of two codes, based on
            ' InLiquidazione.
            If InLiquidazione.Checked = True Then
                XmlTextWriter.WriteElementString("StatoLiquidazione", "LS")
            Else
                XmlTextWriter.WriteElementString("StatoLiquidazione", "LN")
            End If
            XmlTextWriter.WriteEndElement()
        End If
        '---------------------------------------------

        If Trim(RiferimentoAmministrazione.Text) <> "" Then
            ' The test uses trimmed text, but the value is written as typed, including any
            ' surrounding spaces.
            XmlTextWriter.WriteElementString("RiferimentoAmministrazione", RiferimentoAmministrazione.Text)
        End If
        ' Closes CedentePrestatore. The buyer block follows as a sibling in the header.
        XmlTextWriter.WriteEndElement()

        'Cessionario/Committente
        XmlTextWriter.WriteStartElement("CessionarioCommittente")

        'Dati Anagrafici
        XmlTextWriter.WriteStartElement("DatiAnagrafici")

        'ID Fiscale IVA
        If Trim(IDPaeseCessionario.Text) <> "" And Trim(IDCodiceCessionario.Text) <> "" Then
            ' The buyer's IdFiscaleIVA needs both country and code. With either one blank the
            ' whole element is left out, and only CodiceFiscale (if any) identifies the buyer.
            XmlTextWriter.WriteStartElement("IdFiscaleIVA")
            XmlTextWriter.WriteElementString("IdPaese", UCase(Trim(IDPaeseCessionario.Text)))
            XmlTextWriter.WriteElementString("IdCodice", Trim(IDCodiceCessionario.Text))
            XmlTextWriter.WriteEndElement()
        End If

        'Codice Fiscale
        If Trim(CodiceFiscaleCessionario.Text) <> "" Then
            ' The buyer's tax code is uppercased and trimmed. Unlike the seller's, it is not
            ' checked with ControllaCF.
            XmlTextWriter.WriteElementString("CodiceFiscale", UCase(Trim(CodiceFiscaleCessionario.Text)))
        End If

        'Anagrafica
        XmlTextWriter.WriteStartElement("Anagrafica")
        ' Same Denominazione or Nome/Cognome choice as the seller, driven by the buyer's own
        ' checkbox.
        If PersonaGiuridicaCessionario.Checked = True Then
            'Persona Giuridica
            'Denominazione
            XmlTextWriter.WriteElementString("Denominazione", Trim(FunzioniGenerali.PulisciStringaFeXml(DenominazioneCessionario.Text)))
        Else
            'Persona Fisica
            'Nome
            XmlTextWriter.WriteElementString("Nome", Trim(FunzioniGenerali.PulisciStringaFeXml(NomeCessionario.Text)))

            'Cognome
            XmlTextWriter.WriteElementString("Cognome", Trim(FunzioniGenerali.PulisciStringaFeXml(CognomeCessionario.Text)))
        End If
        ' Closes the buyer's Anagrafica.
        XmlTextWriter.WriteEndElement()

        ' Closes the buyer's DatiAnagrafici before Sede is opened.
        XmlTextWriter.WriteEndElement()

        'Sede
        XmlTextWriter.WriteStartElement("Sede")
        ' Buyer address: the CAP is trimmed but not validated.
        XmlTextWriter.WriteElementString("Indirizzo", FunzioniGenerali.TogliPallino(Trim(FunzioniGenerali.PulisciStringaFeXml(IndirizzoCessionario.Text))))
        XmlTextWriter.WriteElementString("CAP", Trim(CapCessionario.Text))
        XmlTextWriter.WriteElementString("Comune", Trim(FunzioniGenerali.PulisciStringaFeXml(ComuneCessionario.Text)))
        ' Provincia needs a valid code and a Nazione text exactly equal to "IT". The comparison is
        ' made before uppercasing, so a country typed as "it" drops the province even though
        ' Nazione is then written as "IT".
        If ControllaCorrettezzaProvincia(Trim(ProvinciaCessionario.Text)) = True And NazioneCessionario.Text = "IT" Then
            XmlTextWriter.WriteElementString("Provincia", UCase(Trim(ProvinciaCessionario.Text)))
        End If
        XmlTextWriter.WriteElementString("Nazione", UCase(NazioneCessionario.Text))
        XmlTextWriter.WriteEndElement()

        '---------------------------------------------
        'Indirizzo Cessionario Stabile Oraganizzazione
        If Trim(IndirizzoCessionarioStabileOrganizzazione.Text) <> "" Then
            ' Buyer's permanent establishment, written only when its address is non-blank. Every
            ' field here is trimmed.
            XmlTextWriter.WriteStartElement("StabileOrganizzazione")
            XmlTextWriter.WriteElementString("Indirizzo", FunzioniGenerali.TogliPallino(Trim(FunzioniGenerali.PulisciStringaFeXml(IndirizzoCessionarioStabileOrganizzazione.Text))))
            XmlTextWriter.WriteElementString("CAP", Trim(CapCessionarioStabileOrganizzazione.Text))
            XmlTextWriter.WriteElementString("Comune", Trim(FunzioniGenerali.PulisciStringaFeXml(ComuneCessionarioStabileOrganizzazione.Text)))
            XmlTextWriter.WriteElementString("Nazione", UCase(Trim(NazioneCessionarioStabileOrganizzazione.Text)))
            XmlTextWriter.WriteEndElement()
        End If
        '---------------------------------------------

        XmlTextWriter.WriteEndElement()

        'Soggetto Emittente - Possibilità solo che sia cessionario o Terzo
        If FatturaContoTerzi Then
            ' For third-party invoices the header ends with SoggettoEmittente fixed to "CC". The
            ' same flag suppressed the seller's CodiceFiscale and Provincia above.
            XmlTextWriter.WriteStartElement("SoggettoEmittente")
            XmlTextWriter.WriteString("CC")
            XmlTextWriter.WriteEndElement()
        End If

        ' Closes FatturaElettronicaHeader. Everything after this belongs to the single
        ' FatturaElettronicaBody.
        XmlTextWriter.WriteEndElement()

        'FatturaElettronicaBody
        XmlTextWriter.WriteStartElement("FatturaElettronicaBody")

        'Dati Generali
        XmlTextWriter.WriteStartElement("DatiGenerali")

        'Dati Generali Documento
        XmlTextWriter.WriteStartElement("DatiGeneraliDocumento")

        'Tipo Documento
        XmlTextWriter.WriteElementString("TipoDocumento", Mid(TipoDocumento.Text, 1, 4))

        'Divisa
        XmlTextWriter.WriteElementString("Divisa", "EUR")

        'Data
        XmlTextWriter.WriteElementString("Data", Year(DateValue(F_Documenti.DataDocumento.Text)) & "-" & Format(Month(DateValue(F_Documenti.DataDocumento.Text)), "00") & "-" & Format(DateAndTime.Day(DateValue(F_Documenti.DataDocumento.Text)), "00"))

        'Numero
        If F_Documenti.SerieDocumento.Visible = True And (F_Documenti.SerieDocumento.Text) <> "" Then
            ' The series is appended directly after the trimmed number when the series control is
            ' visible and non-empty. For example, number " 15" with series "/A" becomes "15/A".
            ' The series itself is not trimmed.
            XmlTextWriter.WriteElementString("Numero", Trim(F_Documenti.NumeroDocumento.Text) & F_Documenti.SerieDocumento.Text)
        Else
            XmlTextWriter.WriteElementString("Numero", Trim(F_Documenti.NumeroDocumento.Text))
        End If

        'Ritenuta
        If F_Documenti.AbilitaRitenuta.Checked = True Then
            ' The withholding block is written whenever withholding is enabled, even when the
            ' total is zero.
            ImportoScontoNettoDaPagare = ConvertiInNumero(F_Documenti.TotaleRitenuta.Text)

            XmlTextWriter.WriteStartElement("DatiRitenuta")
            ' The withholding type follows the seller's legal-person checkbox, not the buyer's.
            If PersonaGiuridica.Checked = True Then
                XmlTextWriter.WriteElementString("TipoRitenuta", "RT02") 'Persona Giuridica
            Else
                XmlTextWriter.WriteElementString("TipoRitenuta", "RT01") 'Persona Fisica
            End If
            ' Totals kept as negative on the document are made positive. For example, -40 becomes
            ' 40 before rounding to g_DecimaliValuta.
            If ImportoScontoNettoDaPagare < 0 Then
                ImportoScontoNettoDaPagare = ImportoScontoNettoDaPagare * -1
            End If
            XmlTextWriter.WriteElementString("ImportoRitenuta", ConvertiInNumeroPerXML(FormatNumber(ImportoScontoNettoDaPagare, g_DecimaliValuta)))
            ' The rate is rounded with currency decimals. A percentage of 20 is written with
            ' g_DecimaliValuta places.
            XmlTextWriter.WriteElementString("AliquotaRitenuta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.PercentualeRitenuta.Text), g_DecimaliValuta)))
            XmlTextWriter.WriteElementString("CausalePagamento", CodiceCausalePagamentoRitenuta.Text)
            XmlTextWriter.WriteEndElement()
        End If

        'Enasarco
        If F_Documenti.AbilitaEnasarco.Checked = True Then
            ' Unlike the withholding block, the Enasarco block is skipped when its total is zero.
            ' A negative total is flipped to positive in the same way.
            ImportoScontoNettoDaPagare = ConvertiInNumero(F_Documenti.TotaleEnasarco.Text)
            If ImportoScontoNettoDaPagare <> 0 Then
                XmlTextWriter.WriteStartElement("DatiRitenuta")
                XmlTextWriter.WriteElementString("TipoRitenuta", "RT04") 'Enasarco

                If ImportoScontoNettoDaPagare < 0 Then
                    ImportoScontoNettoDaPagare = ImportoScontoNettoDaPagare * -1
                End If
                XmlTextWriter.WriteElementString("ImportoRitenuta", ConvertiInNumeroPerXML(FormatNumber(ImportoScontoNettoDaPagare, g_DecimaliValuta)))
                XmlTextWriter.WriteElementString("AliquotaRitenuta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.PercentualeEnasarco.Text), g_DecimaliValuta)))
                XmlTextWriter.WriteElementString("CausalePagamento", CodiceCausalePagamentoEnasarco.Text)
                XmlTextWriter.WriteEndElement()
            End If
        End If

        '-----------------------------------------------------
        'Dati Bollo
        If ConvertiInNumero(F_Documenti.ImportoBollo.Text) > 0 Then
            ' DatiBollo is written only for a positive stamp amount, with BolloVirtuale fixed to
            ' "SI". ImportoBollo can be suppressed by NonEsportareImportoBollo, and FormatNumber
            ' without a digit count uses the regional default.
            XmlTextWriter.WriteStartElement("DatiBollo")
            XmlTextWriter.WriteElementString("BolloVirtuale", "SI")
            If NonEsportareImportoBollo.Checked = False Then
                XmlTextWriter.WriteElementString("ImportoBollo", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.ImportoBollo.Text))))
            End If
            XmlTextWriter.WriteEndElement()
        End If
        '-----------------------------------------------------

        For i = 0 To F_Documenti.Righe.RowCount - 2
            ' The loop stops one row before RowCount, so the grid's last row is never read. Rows
            ' whose code cell uppercases to "#CC" or "#RI" each produce one
            ' DatiCassaPrevidenziale, in grid order.
            If UCase(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) = "#CC" Then

                XmlTextWriter.WriteStartElement("DatiCassaPrevidenziale")
                ' TipoCassa is the first four characters of the configured fund type. AlCassa is
                ' the configured percentage. The amount is read from cell 4 and the rate from the
                ' VAT code in cell 9.
                XmlTextWriter.WriteElementString("TipoCassa", Mid(Trim(g_TipoCassaFatturaPA), 1, 4))
                XmlTextWriter.WriteElementString("AlCassa", ConvertiInNumeroPerXML(FormatNumber(g_PercentualeContributoCassaPrevidenziale)))
                XmlTextWriter.WriteElementString("ImportoContributoCassa", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(4).FormattedValue))))
                XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)), 2)))
                ' Cell 11 is a checkbox. Its raw Value, not its formatted text, decides whether
                ' the fund contribution is subject to withholding.
                If F_Documenti.Righe.Rows(i).Cells(11).Value = True Then
                    XmlTextWriter.WriteElementString("Ritenuta", "SI")
                End If
                ' Natura is considered only for a zero VAT rate. Even then it is written only when
                ' the code's class maps to a non-empty nature.
                If ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)) = 0 Then
                    CodiceIva = TrovaClasseCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
                    End If
                End If
                XmlTextWriter.WriteEndElement()

            ElseIf UCase(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) = "#RI" Then

                XmlTextWriter.WriteStartElement("DatiCassaPrevidenziale")
                ' The "#RI" row uses the fixed fund type TC22 and the configured rivalsa
                ' percentage. The rest of the block mirrors the "#CC" case.
                XmlTextWriter.WriteElementString("TipoCassa", "TC22")
                XmlTextWriter.WriteElementString("AlCassa", ConvertiInNumeroPerXML(FormatNumber(g_PercentualeRivalsaINPS)))
                XmlTextWriter.WriteElementString("ImportoContributoCassa", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(4).FormattedValue))))
                XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)), 2)))
                If F_Documenti.Righe.Rows(i).Cells(11).Value = True Then
                    XmlTextWriter.WriteElementString("Ritenuta", "SI")
                End If
                If ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)) = 0 Then
                    CodiceIva = TrovaClasseCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
                    End If
                End If
                XmlTextWriter.WriteEndElement()

            End If
        Next

        'Sconto / Maggiorazione
        If F_Documenti.AbilitaScontoNettoDaPagare.Checked And ConvertiInNumero(F_Documenti.PercentualeScontoNettoDaPagare.Text) > 0 Then
            ' The document-level discount is written only when enabled and its percentage is above
            ' zero.
            XmlTextWriter.WriteStartElement("ScontoMaggiorazione")
            XmlTextWriter.WriteElementString("Tipo", "SC")
            XmlTextWriter.WriteElementString("Percentuale", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.PercentualeScontoNettoDaPagare.Text))))
            ' Importo is the net-to-pay amount minus what CalcolaSconto returns for that amount
            ' and percentage. For example, with a net of 200 and a return value of 180, the
            ' written Importo is 20.
            XmlTextWriter.WriteElementString("Importo", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.LabelNettoDaPagare.Text) - CalcolaSconto(ConvertiInNumero(F_Documenti.LabelNettoDaPagare.Text), ConvertiInNumero(F_Documenti.PercentualeScontoNettoDaPagare.Text), 0))))
            XmlTextWriter.WriteEndElement()
        End If

        'Importo Totale Documento
        XmlTextWriter.WriteElementString("ImportoTotaleDocumento", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.TotaleDocumento.Text))))

        'Causale
        If Trim(Causale.Text) <> "" Then
            ' Causale is trimmed but not passed through PulisciStringaFeXml. XmlTextWriter still
            ' escapes markup characters such as & and < in element text.
            XmlTextWriter.WriteElementString("Causale", Trim(Causale.Text))
        End If

        If Art73.Checked = True Then
            ' Art73 is written only when checked, and only with the value "SI".
            XmlTextWriter.WriteElementString("Art73", "SI")
        End If

        ' Closes DatiGeneraliDocumento. The linked-document grids and transport data that follow
        ' are its siblings inside DatiGenerali.
        XmlTextWriter.WriteEndElement()

        'Griglia Ordini
        If GrigliaOrdini.RowCount > 0 Then
            ' Each order row becomes one DatiOrdineAcquisto. All five reference grids use the same
            ' cell layout: 0 date, 1 document id, 2 commessa code, 3 CUP, 4 CIG.
            For i = 0 To GrigliaOrdini.RowCount - 1
                XmlTextWriter.WriteStartElement("DatiOrdineAcquisto")
                ' Line references are looked up only when the grid has more than one row. With a
                ' single row, no RiferimentoNumeroLinea is written.
                If GrigliaOrdini.RowCount > 1 Then
                    ' The document index is concatenated into the SQL as the result of Val, so a
                    ' non-numeric Indice text becomes 0. The row's document id is bound to the
                    ' positional "?" parameter, which OleDb matches by order.
                    Condizione = "Select NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & (Val(F_Documenti.Indice.Text)) & " and Tipo = 'GrigliaOrdini' and NumeroDocumentoPA = ?"
                    Comando.CommandText = Condizione
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("?", ConvertiInStringa(GrigliaOrdini.Rows(i).Cells(1).FormattedValue))
                    Comando.Connection = ConnessioneDB
                    ' Each returned NumeroLinea becomes one RiferimentoNumeroLinea, written before
                    ' IdDocumento. No matching rows means no references.
                    Dim DrRigaOrdine As OleDbDataReader = Comando.ExecuteReader()
                    If DrRigaOrdine.HasRows Then
                        While DrRigaOrdine.Read
                            XmlTextWriter.WriteElementString("RiferimentoNumeroLinea", DrRigaOrdine("NumeroLinea"))
                        End While
                    End If
                    Comando.Dispose()
                    DrRigaOrdine.Close()
                End If
                ' IdDocumento is written even when the cell is blank.
                XmlTextWriter.WriteElementString("IdDocumento", Trim(GrigliaOrdini.Rows(i).Cells(1).FormattedValue))
                ' The date is optional here. DateValue parses it with the current locale, and the
                ' parts are reassembled as year-month-day with zero padding, so month 3 is written
                ' as 03.
                If Trim(GrigliaOrdini.Rows(i).Cells(0).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("Data", Year(DateValue(Trim(GrigliaOrdini.Rows(i).Cells(0).FormattedValue))) & "-" & Format(Month(DateValue(Trim(GrigliaOrdini.Rows(i).Cells(0).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(GrigliaOrdini.Rows(i).Cells(0).FormattedValue))), "00"))
                End If
                If Trim(GrigliaOrdini.Rows(i).Cells(2).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaOrdini.Rows(i).Cells(2).FormattedValue))
                End If
                If Trim(GrigliaOrdini.Rows(i).Cells(3).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCUP", Trim(GrigliaOrdini.Rows(i).Cells(3).FormattedValue))
                End If
                If Trim(GrigliaOrdini.Rows(i).Cells(4).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCIG", Trim(GrigliaOrdini.Rows(i).Cells(4).FormattedValue))
                End If
                XmlTextWriter.WriteEndElement()
            Next
        End If


        'Griglia Contratto
        If GrigliaContratto.RowCount > 0 Then
            ' Contracts use the same logic as orders, with Tipo 'GrigliaContratto' in the lookup
            ' and DatiContratto as the element.
            For i = 0 To GrigliaContratto.RowCount - 1
                XmlTextWriter.WriteStartElement("DatiContratto")
                If GrigliaContratto.RowCount > 1 Then
                    Condizione = "Select NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & (Val(F_Documenti.Indice.Text)) & " and Tipo = 'GrigliaContratto' and NumeroDocumentoPA = ?"
                    Comando.CommandText = Condizione
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("?", ConvertiInStringa(GrigliaContratto.Rows(i).Cells(1).FormattedValue))
                    Comando.Connection = ConnessioneDB
                    Dim DrRigaContratto As OleDbDataReader = Comando.ExecuteReader()
                    If DrRigaContratto.HasRows Then
                        While DrRigaContratto.Read
                            XmlTextWriter.WriteElementString("RiferimentoNumeroLinea", DrRigaContratto("NumeroLinea"))
                        End While
                    End If
                    Comando.Dispose()
                    DrRigaContratto.Close()
                End If
                XmlTextWriter.WriteElementString("IdDocumento", Trim(GrigliaContratto.Rows(i).Cells(1).FormattedValue))
                If Trim(GrigliaContratto.Rows(i).Cells(0).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("Data", Year(DateValue(Trim(GrigliaContratto.Rows(i).Cells(0).FormattedValue))) & "-" & Format(Month(DateValue(Trim(GrigliaContratto.Rows(i).Cells(0).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(GrigliaContratto.Rows(i).Cells(0).FormattedValue))), "00"))
                End If
                If Trim(GrigliaContratto.Rows(i).Cells(2).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaContratto.Rows(i).Cells(2).FormattedValue))
                End If
                If Trim(GrigliaContratto.Rows(i).Cells(3).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCUP", Trim(GrigliaContratto.Rows(i).Cells(3).FormattedValue))
                End If
                If Trim(GrigliaContratto.Rows(i).Cells(4).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCIG", Trim(GrigliaContratto.Rows(i).Cells(4).FormattedValue))
                End If
                XmlTextWriter.WriteEndElement()
            Next
        End If

        'Griglia Convenzione
        If GrigliaConvenzione.RowCount > 0 Then
            ' Conventions use Tipo 'GrigliaConvenzione' and write DatiConvenzione elements, in the
            ' same layout as orders.
            For i = 0 To GrigliaConvenzione.RowCount - 1
                XmlTextWriter.WriteStartElement("DatiConvenzione")
                If GrigliaConvenzione.RowCount > 1 Then
                    Condizione = "Select NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & (Val(F_Documenti.Indice.Text)) & " and Tipo = 'GrigliaConvenzione' and NumeroDocumentoPA = ?"
                    Comando.CommandText = Condizione
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("?", ConvertiInStringa(GrigliaConvenzione.Rows(i).Cells(1).FormattedValue))
                    Comando.Connection = ConnessioneDB
                    Dim DrRigaConvenzione As OleDbDataReader = Comando.ExecuteReader()
                    If DrRigaConvenzione.HasRows Then
                        While DrRigaConvenzione.Read
                            XmlTextWriter.WriteElementString("RiferimentoNumeroLinea", DrRigaConvenzione("NumeroLinea"))
                        End While
                    End If
                    Comando.Dispose()
                    DrRigaConvenzione.Close()
                End If
                XmlTextWriter.WriteElementString("IdDocumento", Trim(GrigliaConvenzione.Rows(i).Cells(1).FormattedValue))
                If Trim(GrigliaConvenzione.Rows(i).Cells(0).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("Data", Year(DateValue(Trim(GrigliaConvenzione.Rows(i).Cells(0).FormattedValue))) & "-" & Format(Month(DateValue(Trim(GrigliaConvenzione.Rows(i).Cells(0).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(GrigliaConvenzione.Rows(i).Cells(0).FormattedValue))), "00"))
                End If
                If Trim(GrigliaConvenzione.Rows(i).Cells(2).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaConvenzione.Rows(i).Cells(2).FormattedValue))
                End If
                If Trim(GrigliaConvenzione.Rows(i).Cells(3).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCUP", Trim(GrigliaConvenzione.Rows(i).Cells(3).FormattedValue))
                End If
                If Trim(GrigliaConvenzione.Rows(i).Cells(4).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCIG", Trim(GrigliaConvenzione.Rows(i).Cells(4).FormattedValue))
                End If
                XmlTextWriter.WriteEndElement()
            Next
        End If

        'Griglia Ricezione
        If GrigliaRicezione.RowCount > 0 Then
            ' Receipts use Tipo 'GrigliaRicezione' and write DatiRicezione elements, in the same
            ' layout as orders.
            For i = 0 To GrigliaRicezione.RowCount - 1
                XmlTextWriter.WriteStartElement("DatiRicezione")
                If GrigliaRicezione.RowCount > 1 Then
                    Condizione = "Select NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & (Val(F_Documenti.Indice.Text)) & " and Tipo = 'GrigliaRicezione' and NumeroDocumentoPA = ?"
                    Comando.CommandText = Condizione
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("?", ConvertiInStringa(GrigliaRicezione.Rows(i).Cells(1).FormattedValue))
                    Comando.Connection = ConnessioneDB
                    Dim DrRigaRicezione As OleDbDataReader = Comando.ExecuteReader()
                    If DrRigaRicezione.HasRows Then
                        While DrRigaRicezione.Read
                            XmlTextWriter.WriteElementString("RiferimentoNumeroLinea", DrRigaRicezione("NumeroLinea"))
                        End While
                    End If
                    Comando.Dispose()
                    DrRigaRicezione.Close()
                End If
                XmlTextWriter.WriteElementString("IdDocumento", Trim(GrigliaRicezione.Rows(i).Cells(1).FormattedValue))
                If Trim(GrigliaRicezione.Rows(i).Cells(0).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("Data", Year(DateValue(Trim(GrigliaRicezione.Rows(i).Cells(0).FormattedValue))) & "-" & Format(Month(DateValue(Trim(GrigliaRicezione.Rows(i).Cells(0).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(GrigliaRicezione.Rows(i).Cells(0).FormattedValue))), "00"))
                End If
                If Trim(GrigliaRicezione.Rows(i).Cells(2).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaRicezione.Rows(i).Cells(2).FormattedValue))
                End If
                If Trim(GrigliaRicezione.Rows(i).Cells(3).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCUP", Trim(GrigliaRicezione.Rows(i).Cells(3).FormattedValue))
                End If
                If Trim(GrigliaRicezione.Rows(i).Cells(4).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCIG", Trim(GrigliaRicezione.Rows(i).Cells(4).FormattedValue))
                End If
                XmlTextWriter.WriteEndElement()
            Next
        End If

        'Griglia Fatture
        If GrigliaFatture.RowCount > 0 Then
            ' Linked invoices use Tipo 'GrigliaFatture' and write DatiFattureCollegate elements,
            ' in the same layout as orders.
            For i = 0 To GrigliaFatture.RowCount - 1
                XmlTextWriter.WriteStartElement("DatiFattureCollegate")
                If GrigliaFatture.RowCount > 1 Then
                    Condizione = "Select NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & (Val(F_Documenti.Indice.Text)) & " and Tipo = 'GrigliaFatture' and NumeroDocumentoPA = ?"
                    Comando.CommandText = Condizione
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("?", ConvertiInStringa(GrigliaFatture.Rows(i).Cells(1).FormattedValue))
                    Comando.Connection = ConnessioneDB
                    Dim DrRigaFatture As OleDbDataReader = Comando.ExecuteReader()
                    If DrRigaFatture.HasRows Then
                        While DrRigaFatture.Read
                            XmlTextWriter.WriteElementString("RiferimentoNumeroLinea", DrRigaFatture("NumeroLinea"))
                        End While
                    End If
                    Comando.Dispose()
                    DrRigaFatture.Close()
                End If
                XmlTextWriter.WriteElementString("IdDocumento", Trim(GrigliaFatture.Rows(i).Cells(1).FormattedValue))
                If Trim(GrigliaFatture.Rows(i).Cells(0).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("Data", Year(DateValue(Trim(GrigliaFatture.Rows(i).Cells(0).FormattedValue))) & "-" & Format(Month(DateValue(Trim(GrigliaFatture.Rows(i).Cells(0).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(GrigliaFatture.Rows(i).Cells(0).FormattedValue))), "00"))
                End If
                If Trim(GrigliaFatture.Rows(i).Cells(2).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCommessaConvenzione", Trim(GrigliaFatture.Rows(i).Cells(2).FormattedValue))
                End If
                If Trim(GrigliaFatture.Rows(i).Cells(3).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCUP", Trim(GrigliaFatture.Rows(i).Cells(3).FormattedValue))
                End If
                If Trim(GrigliaFatture.Rows(i).Cells(4).FormattedValue) <> "" Then
                    XmlTextWriter.WriteElementString("CodiceCIG", Trim(GrigliaFatture.Rows(i).Cells(4).FormattedValue))
                End If
                XmlTextWriter.WriteEndElement()
            Next
        End If

        'Griglia DDT
        If GrigliaDDT.RowCount > 0 Then
            ' For delivery notes, NumeroDDT and DataDDT come first and the line references after
            ' them, the reverse of the other grids. The date has no blank check, so an empty or
            ' unparsable cell makes DateValue raise and sends control to ErrorHandler.
            For i = 0 To GrigliaDDT.RowCount - 1
                XmlTextWriter.WriteStartElement("DatiDDT")
                XmlTextWriter.WriteElementString("NumeroDDT", Trim(GrigliaDDT.Rows(i).Cells(1).FormattedValue))
                XmlTextWriter.WriteElementString("DataDDT", Year(DateValue(Trim(GrigliaDDT.Rows(i).Cells(0).FormattedValue))) & "-" & Format(Month(DateValue(Trim(GrigliaDDT.Rows(i).Cells(0).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(GrigliaDDT.Rows(i).Cells(0).FormattedValue))), "00"))
                If GrigliaDDT.RowCount > 1 Then
                    Condizione = "Select NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & (Val(F_Documenti.Indice.Text)) & " and Tipo = 'GrigliaDDT' and NumeroDocumentoPA = ?"
                    Comando.CommandText = Condizione
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("?", ConvertiInStringa(GrigliaDDT.Rows(i).Cells(1).FormattedValue))
                    Comando.Connection = ConnessioneDB
                    Dim DrRigaDDT As OleDbDataReader = Comando.ExecuteReader()
                    If DrRigaDDT.HasRows Then
                        While DrRigaDDT.Read
                            XmlTextWriter.WriteElementString("RiferimentoNumeroLinea", DrRigaDDT("NumeroLinea"))
                        End While
                    End If
                    Comando.Dispose()
                    DrRigaDDT.Close()
                End If
                XmlTextWriter.WriteEndElement()
            Next
        End If

        ' Carrier data counts only when accompanying data is enabled, ControllaPIVA accepts the
        ' carrier's VAT number and a carrier name is present.
        If (F_Documenti.DatiAccompagnatori.Checked = True) Then
            If (FunzioniGenerali.ControllaPIVA(Trim(F_Documenti.PartitaIvaVettore.Text))) And (Trim(F_Documenti.RagioneSocialeVettore.Text) <> "") Then
                PresenteDatiTrasportoPerXML = True
            End If
        End If
        ' A delivery address alone is also enough to open DatiTrasporto, even when accompanying
        ' data is off.
        If Trim(F_Documenti.IndirizzoDestinazione.Text) <> "" Then
            PresenteDatiTrasportoPerXML = True
        End If
        If PresenteDatiTrasportoPerXML Then
            XmlTextWriter.WriteStartElement("DatiTrasporto")

            '-----------------------------------------------
            If F_Documenti.DatiAccompagnatori.Checked = True Then
                ' The same carrier test is repeated so that DatiAnagraficiVettore is written only
                ' in the case that set the flag.
                If (FunzioniGenerali.ControllaPIVA(Trim(F_Documenti.PartitaIvaVettore.Text))) And (Trim(F_Documenti.RagioneSocialeVettore.Text) <> "") Then

                    XmlTextWriter.WriteStartElement("DatiAnagraficiVettore")
                    XmlTextWriter.WriteStartElement("IdFiscaleIVA")
                    ' The carrier's country is fixed to "IT". The code is the trimmed VAT number
                    ' that passed ControllaPIVA.
                    XmlTextWriter.WriteElementString("IdPaese", "IT")
                    XmlTextWriter.WriteElementString("IdCodice", Trim(F_Documenti.PartitaIvaVettore.Text))
                    XmlTextWriter.WriteEndElement()
                    XmlTextWriter.WriteStartElement("Anagrafica")
                    XmlTextWriter.WriteElementString("Denominazione", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.RagioneSocialeVettore.Text)))
                    XmlTextWriter.WriteEndElement()
                    XmlTextWriter.WriteEndElement()

                End If

                ' Transport means, reason, parcels, appearance, weight unit, weight and start date
                ' are each optional. They are written only when accompanying data is enabled, in
                ' this order.
                If Trim(F_Documenti.TrasportoAMezzoDi.Text) <> "" Then
                    XmlTextWriter.WriteElementString("MezzoTrasporto", Trim(F_Documenti.TrasportoAMezzoDi.Text))
                End If
                If Trim(F_Documenti.Causale.Text) <> "" Then
                    XmlTextWriter.WriteElementString("CausaleTrasporto", Trim(F_Documenti.Causale.Text))
                End If

                ' Val reads the leading digits. For example, "3 colli" gives 3, while text with no
                ' leading number gives 0 and the element is skipped.
                If Val(F_Documenti.Colli.Text) > 0 Then
                    XmlTextWriter.WriteElementString("NumeroColli", Val(F_Documenti.Colli.Text))
                End If

                If Trim(F_Documenti.Aspetto.Text) <> "" Then
                    XmlTextWriter.WriteElementString("Descrizione", Trim(F_Documenti.Aspetto.Text))
                End If

                If Trim(F_Documenti.UMPeso.Text) <> "" Then
                    XmlTextWriter.WriteElementString("UnitaMisuraPeso", Trim(F_Documenti.UMPeso.Text))
                End If

                If ConvertiInNumero(F_Documenti.Peso.Text) > 0 Then
                    ' The weight is formatted with two decimals, so 12.5 becomes 12.50, then
                    ' converted for XML. Zero or negative weights are omitted.
                    XmlTextWriter.WriteElementString("PesoLordo", ConvertiInNumeroPerXML(Format(ConvertiInNumero(F_Documenti.Peso.Text), "0.00")))
                End If

                ' The start date is checked with IsDateCris before DateValue runs, so an
                ' invalid date is skipped instead of raising an error.
                If IsDateCris(Trim(F_Documenti.DataInizioTrasporto.Text)) = True Then
                    XmlTextWriter.WriteElementString("DataInizioTrasporto", Year(DateValue(Trim(F_Documenti.DataInizioTrasporto.Text))) & "-" & Format(Month(DateValue(Trim(F_Documenti.DataInizioTrasporto.Text))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(F_Documenti.DataInizioTrasporto.Text))), "00"))
                End If

            End If
            '-----------------------------------------------


            '-----------------------------------------------
            If Trim(F_Documenti.IndirizzoDestinazione.Text) <> "" Then
                ' IndirizzoResa is written whenever the destination address has text, independent
                ' of the carrier block.
                XmlTextWriter.WriteStartElement("IndirizzoResa")
                XmlTextWriter.WriteElementString("Indirizzo", FunzioniGenerali.TogliPallino(Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.IndirizzoDestinazione.Text))))
                ' The CAP test looks at the seller's country, not the destination's. A seller
                ' outside IT gets "00000" in every delivery address.
                If UCase(IDPaeseCedente.Text) <> "IT" Then
                    XmlTextWriter.WriteElementString("CAP", "00000")
                Else
                    XmlTextWriter.WriteElementString("CAP", Trim(F_Documenti.CapDestinazione.Text))
                End If
                XmlTextWriter.WriteElementString("Comune", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.ComuneDestinazione.Text)))
                If Trim(F_Documenti.ProvinciaDestinazione.Text) <> "" Then
                    XmlTextWriter.WriteElementString("Provincia", UCase(Trim(F_Documenti.ProvinciaDestinazione.Text)))
                End If
                ' Only a two-character state text is used, uppercased. For example, "fr" becomes
                ' "FR", while a longer name or a blank falls back to "IT".
                If Trim(F_Documenti.StatoDestinazione.Text).Length = 2 Then
                    XmlTextWriter.WriteElementString("Nazione", UCase(Trim(F_Documenti.StatoDestinazione.Text)))
                Else
                    XmlTextWriter.WriteElementString("Nazione", "IT")
                End If

                XmlTextWriter.WriteEndElement()
            End If
            '-----------------------------------------------

            XmlTextWriter.WriteEndElement()

        End If

        ' Closes DatiGenerali. DatiBeniServizi, with all invoice lines and the VAT summary,
        ' follows as its sibling.
        XmlTextWriter.WriteEndElement()

        'Dati Beni/Servizi
        XmlTextWriter.WriteStartElement("DatiBeniServizi")

        ' Line numbering restarts at 1 for the first DettaglioLinee written by either row model.
        NumeroRigaDB = 0

        'Corpo Fattura
        If F_Documenti.ModelloX.Checked = False Then
            'Stampa Con Modello Standard
            For i = 0 To F_Documenti.Righe.RowCount - 2
                DescrizioneArticolo = ""
                ' A row becomes a priced line only if its quantity is positive, its description is
                ' non-blank, its code is neither of the configured rivalsa or fund row codes, and
                ' its VAT code cell is non-empty. Failing rows may still go out as descriptive
                ' lines in the Else branch.
                If (ConvertiInNumeroPerDB(F_Documenti.Righe.Rows(i).Cells(3).FormattedValue) > 0) And (Trim(F_Documenti.Righe.Rows(i).Cells(1).FormattedValue) <> "") And (UCase(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) <> UCase(g_CodiceRigaRivalsaINPS)) And (UCase(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) <> UCase(g_CodiceRigaContributoCassaPrevidenziale)) And F_Documenti.Righe.Rows(i).Cells(9).FormattedValue <> "" Then
                    '-------------------------
                    NumeroRigaDB = NumeroRigaDB + 1
                    ' NumeroRigaDB counts lines actually written, not grid positions. With grid
                    ' rows 0 and 2 exported and row 1 skipped, they get numbers 1 and 2.
                    XmlTextWriter.WriteStartElement("DettaglioLinee")
                    XmlTextWriter.WriteElementString("NumeroLinea", NumeroRigaDB)

                    'Codice Articolo
                    If Trim(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) <> "" Then

                        '-----------------------------------------------------
                        If EsistenzaCodiciArticoloFatturaPA(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) Then
                            ' When EsistenzaCodiciArticoloFatturaPA returns True, up to ten
                            ' type/value pairs are read from VCodiciArticoloFatturaPA. Reading
                            ' stops at the first empty type, and each pair becomes its own
                            ' CodiceArticolo.
                            For j = 1 To 10
                                If VCodiciArticoloFatturaPA(j, 1) = "" Then
                                    Exit For
                                End If
                                XmlTextWriter.WriteStartElement("CodiceArticolo")
                                XmlTextWriter.WriteElementString("CodiceTipo", Trim(FunzioniGenerali.PulisciStringaFeXml(VCodiciArticoloFatturaPA(j, 1))))
                                XmlTextWriter.WriteElementString("CodiceValore", Trim(FunzioniGenerali.PulisciStringaFeXml(VCodiciArticoloFatturaPA(j, 2))))
                                XmlTextWriter.WriteEndElement()
                            Next
                        End If
                        '-----------------------------------------------------


                        If NonEsportareCodiciArticolo.Checked = False Then
                            ' The row's own code is added as a further CodiceArticolo unless
                            ' suppressed. Its CodiceTipo is "CodArt" when no customer label is
                            ' set, otherwise the label text.
                            XmlTextWriter.WriteStartElement("CodiceArticolo")
                            If Trim(EtichettaCodiceArticoloCliente.Text) = "" Then
                                XmlTextWriter.WriteElementString("CodiceTipo", "CodArt")
                            Else
                                XmlTextWriter.WriteElementString("CodiceTipo", Trim(EtichettaCodiceArticoloCliente.Text))
                            End If
                            XmlTextWriter.WriteElementString("CodiceValore", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue)))
                            XmlTextWriter.WriteEndElement()
                        End If

                    End If

                    ' The description is cleaned first and then capped at 1000 characters. A
                    ' 1200-character text keeps its first 1000.
                    DescrizioneArticolo = F_Documenti.Righe.Rows(i).Cells(1).FormattedValue

                    DescrizioneArticolo = FunzioniGenerali.PulisciStringaFeXml(DescrizioneArticolo)
                    If Len(DescrizioneArticolo) > 1000 Then
                        XmlTextWriter.WriteElementString("Descrizione", (DescrizioneArticolo.ToString).Substring(0, 1000))
                    Else
                        XmlTextWriter.WriteElementString("Descrizione", DescrizioneArticolo)
                    End If

                    ' The quantity is tested above with ConvertiInNumeroPerDB but written from
                    ' ConvertiInNumero, rounded to DecimaliQta places.
                    QuantitaRiga = ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(3).FormattedValue)
                    XmlTextWriter.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(QuantitaRiga, DecimaliQta)))

                    If Trim(F_Documenti.Righe.Rows(i).Cells(2).FormattedValue) <> "" Then
                        XmlTextWriter.WriteElementString("UnitaMisura", Trim(F_Documenti.Righe.Rows(i).Cells(2).FormattedValue))
                    End If

                    ' With VAT-inclusive prices, the unit price is reduced by SottraiIva using the
                    ' rate of the row's VAT code. Otherwise cell 4 is used as is.
                    If F_Documenti.IvaInclusa.Checked = False Then
                        PrezzoUnitarioDaEsportare = ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(4).FormattedValue)
                    Else
                        PrezzoUnitarioDaEsportare = SottraiIva(ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(4).FormattedValue), TrovaValoreCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue))
                    End If
                    ' The discount cell text is normalised once here and parsed percentage by
                    ' percentage in the loop below.
                    ScontoDiRiga = FunzioniGenerali.PulisciStringaCampoScontoTEXT(F_Documenti.Righe.Rows(i).Cells(6).FormattedValue)

                    ' The line total comes from cell 10 for net prices and from cell 23 for
                    ' VAT-inclusive prices. It is not recomputed from quantity and unit price.
                    If F_Documenti.IvaInclusa.Checked = False Then
                        PrezzoTotaleDaEsportare = ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(10).FormattedValue)
                    Else
                        PrezzoTotaleDaEsportare = ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(23).FormattedValue)
                    End If

                    If F_Documenti.IvaInclusa.Checked = False Then
                        XmlTextWriter.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(PrezzoUnitarioDaEsportare, Decimali)))
                    Else
                        ' A unit price derived by removing VAT keeps eight decimals, so a value
                        ' such as 8.196721311 is written as 8.19672131 instead of being cut to
                        ' Decimali places.
                        XmlTextWriter.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(PrezzoUnitarioDaEsportare, 8)))
                    End If

                    If ScontoDiRiga <> "" Then
                        NTentativiSconto = 1
                        ' Each positive percentage becomes one ScontoMaggiorazione of type SC, in
                        ' text order. For example, if the calls return 10, then 5, then 0, two
                        ' discounts of 10 and 5 are written and the loop stops.
                        Do While ValorePercentualeScontoDaTesto(ScontoDiRiga, NTentativiSconto) > 0
                            XmlTextWriter.WriteStartElement("ScontoMaggiorazione")
                            XmlTextWriter.WriteElementString("Tipo", "SC")
                            XmlTextWriter.WriteElementString("Percentuale", ConvertiInNumeroPerXML(FormatNumber(ValorePercentualeScontoDaTesto(ScontoDiRiga, NTentativiSconto), 2)))
                            XmlTextWriter.WriteEndElement()
                            NTentativiSconto = NTentativiSconto + 1
                        Loop
                    End If

                    ' PrezzoTotale is rounded to currency decimals after any discount elements,
                    ' keeping the element order the writer needs for this line.
                    XmlTextWriter.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(PrezzoTotaleDaEsportare, g_DecimaliValuta)))

                    ' The rate is found from the VAT code in cell 9 and rounded to two decimals.
                    XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)), 2)))

                    'Ritenuta
                    If F_Documenti.Righe.Rows(i).Cells(11).Value = True Then
                        ' The same checkbox cell 11 used for fund rows marks this line as subject
                        ' to withholding.
                        XmlTextWriter.WriteElementString("Ritenuta", "SI")
                    End If

                    'Natura
                    CodiceIva = TrovaClasseCodiceIva(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue)
                    ' Unlike the fund blocks, Natura is written here whenever the code's class has
                    ' a nature, whatever the rate.
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
                    End If


                    'Altri Dati Gestionali
                    If F_Documenti.Righe.Rows(i).Cells(27).FormattedValue <> "" Then
                        ' A lot number in cell 27 adds an AltriDatiGestionali of type LOTTO. Its
                        ' date from cell 28 is added only when IsDateCris accepts it.
                        XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                        XmlTextWriter.WriteElementString("TipoDato", "LOTTO")
                        XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.Righe.Rows(i).Cells(27).FormattedValue)))
                        If IsDateCris(F_Documenti.Righe.Rows(i).Cells(28).FormattedValue) = True Then
                            XmlTextWriter.WriteElementString("RiferimentoData", Year(DateValue(Trim(F_Documenti.Righe.Rows(i).Cells(28).FormattedValue))) & "-" & Format(Month(DateValue(Trim(F_Documenti.Righe.Rows(i).Cells(28).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(F_Documenti.Righe.Rows(i).Cells(28).FormattedValue))), "00"))
                        End If
                        XmlTextWriter.WriteEndElement()
                    End If

                    ' Cell 20 adds a block whose TipoDato is the configured identifier name,
                    ' cleaned.
                    If F_Documenti.Righe.Rows(i).Cells(20).FormattedValue <> "" Then
                        XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                        XmlTextWriter.WriteElementString("TipoDato", Trim(FunzioniGenerali.PulisciStringaFeXml(g_NomeCodiceIdentificativoArticolo)))
                        XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.Righe.Rows(i).Cells(20).FormattedValue)))
                        XmlTextWriter.WriteEndElement()
                    End If

                    '------------------------------------------------------------------
                    'Storno IVA Omaggio
                    If Trim(F_Documenti.Righe.Rows(i).Cells(9).FormattedValue) = "OM" And PrezzoUnitarioDaEsportare < 0 Then
                        ' A row with VAT code "OM" and a negative unit price gets a fixed OMAGGIO
                        ' block with a fixed reference text.
                        XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                        XmlTextWriter.WriteElementString("TipoDato", "OMAGGIO")
                        XmlTextWriter.WriteElementString("RiferimentoTesto", "Storno importo per imponibile omaggio")
                        XmlTextWriter.WriteEndElement()
                    End If
                    '------------------------------------------------------------------

                    'Altri Dati Gestionali da Inserire Manualmente
                    If F_Documenti.GrigliaAltriDati.RowCount > 0 Then
                        For k = 0 To F_Documenti.GrigliaAltriDati.RowCount - 1
                            ' Cell 6 of GrigliaAltriDati holds the zero-based grid row it belongs
                            ' to, compared with i. Type is uppercased, a zero number is omitted
                            ' and the date is written only when IsDateCris accepts it.
                            If Val(F_Documenti.GrigliaAltriDati.Rows(k).Cells(6).FormattedValue) = i Then
                                XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                                XmlTextWriter.WriteElementString("TipoDato", UCase(Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.GrigliaAltriDati.Rows(k).Cells(8).FormattedValue))))
                                If Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(9).FormattedValue) <> "" Then
                                    XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.GrigliaAltriDati.Rows(k).Cells(9).FormattedValue)))
                                End If
                                If ConvertiInNumero(F_Documenti.GrigliaAltriDati.Rows(k).Cells(10).FormattedValue) <> 0 Then
                                    XmlTextWriter.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.GrigliaAltriDati.Rows(k).Cells(10).FormattedValue), 2)))
                                End If
                                If IsDateCris(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue) = True Then
                                    XmlTextWriter.WriteElementString("RiferimentoData", Year(DateValue(Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue))) & "-" & Format(Month(DateValue(Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue))), "00"))
                                End If
                                XmlTextWriter.WriteEndElement()
                            End If
                        Next
                    End If
                    '----------------------------------------------------------------------
                    If AbilitaSezioneAltriDatiGestionali.Checked And Trim(TipoDato.Text) <> "" Then
                        ' The form-level management data goes to every line when the combo shows
                        ' the all-rows entry. Otherwise Val of its first three characters must
                        ' equal the one-based grid position i + 1, not NumeroLinea. For example,
                        ' "12 " matches grid row 11 even if skipped rows gave it a lower line
                        ' number.
                        If LineaAltriDatiGestionali.Text = "« Associa a tutte le righe »" Or Val(Mid(LineaAltriDatiGestionali.Text, 1, 3)) = i + 1 Then
                            XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                            XmlTextWriter.WriteElementString("TipoDato", UCase(Trim(FunzioniGenerali.PulisciStringaFeXml(TipoDato.Text))))
                            If Trim(RiferimentoTesto.Text) <> "" Then
                                XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(RiferimentoTesto.Text)))
                            End If
                            If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                                XmlTextWriter.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2)))
                            End If
                            If IsDateCris(RiferimentoData.Text) = True Then
                                XmlTextWriter.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(Month(DateValue(Trim(RiferimentoData.Text))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(RiferimentoData.Text))), "00"))
                            End If
                            XmlTextWriter.WriteEndElement()
                        End If
                    End If
                    '----------------------------------------------------------------------

                    XmlTextWriter.WriteEndElement()
                    '-------------------------
                Else
                    ' Descriptive rows are exported only when the option is checked and the row is
                    ' not a rivalsa or fund row.
                    If EsportaRigheDescrittive.Checked Then
                        If UCase(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) <> UCase(g_CodiceRigaRivalsaINPS) And UCase(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) <> UCase(g_CodiceRigaContributoCassaPrevidenziale) Then
                            ' A descriptive row must have an empty VAT code, a zero price and a
                            ' non-blank description. Rows that meet none of the branches are left
                            ' out of the XML entirely.
                            If F_Documenti.Righe.Rows(i).Cells(9).FormattedValue = "" And (ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(4).FormattedValue) = 0) Then
                                If Trim(F_Documenti.Righe.Rows(i).Cells(1).FormattedValue) <> "" Then

                                    '-------------------------
                                    NumeroRigaDB = NumeroRigaDB + 1
                                    ' Descriptive lines share the same NumeroLinea sequence as
                                    ' priced lines.
                                    XmlTextWriter.WriteStartElement("DettaglioLinee")
                                    XmlTextWriter.WriteElementString("NumeroLinea", NumeroRigaDB)

                                    'Codice Articolo
                                    If (Trim(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) <> "") And (ConvertiInNumeroPerDB(F_Documenti.Righe.Rows(i).Cells(3).FormattedValue) > 0) Then

                                        '-----------------------------------------------------
                                        If EsistenzaCodiciArticoloFatturaPA(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue) Then
                                            ' Article codes for a descriptive line are written
                                            ' only when the row also has a code and a positive
                                            ' quantity.
                                            For j = 1 To 10
                                                If VCodiciArticoloFatturaPA(j, 1) = "" Then
                                                    Exit For
                                                End If
                                                XmlTextWriter.WriteStartElement("CodiceArticolo")
                                                XmlTextWriter.WriteElementString("CodiceTipo", Trim(FunzioniGenerali.PulisciStringaFeXml(VCodiciArticoloFatturaPA(j, 1))))
                                                XmlTextWriter.WriteElementString("CodiceValore", Trim(FunzioniGenerali.PulisciStringaFeXml(VCodiciArticoloFatturaPA(j, 2))))
                                                XmlTextWriter.WriteEndElement()
                                            Next
                                        End If
                                        '-----------------------------------------------------

                                        If NonEsportareCodiciArticolo.Checked = False Then
                                            XmlTextWriter.WriteStartElement("CodiceArticolo")
                                            If Trim(EtichettaCodiceArticoloCliente.Text) = "" Then
                                                XmlTextWriter.WriteElementString("CodiceTipo", "CodArt")
                                            Else
                                                XmlTextWriter.WriteElementString("CodiceTipo", Trim(EtichettaCodiceArticoloCliente.Text))
                                            End If
                                            XmlTextWriter.WriteElementString("CodiceValore", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.Righe.Rows(i).Cells(0).FormattedValue)))
                                            XmlTextWriter.WriteEndElement()
                                        End If

                                    End If
                                    DescrizioneArticolo = F_Documenti.Righe.Rows(i).Cells(1).FormattedValue
                                    DescrizioneArticolo = FunzioniGenerali.PulisciStringaFeXml(DescrizioneArticolo)
                                    If Len(DescrizioneArticolo) > 1000 Then
                                        XmlTextWriter.WriteElementString("Descrizione", (DescrizioneArticolo.ToString).Substring(0, 1000))
                                    Else
                                        XmlTextWriter.WriteElementString("Descrizione", DescrizioneArticolo)
                                    End If
                                    ' Quantity is optional for descriptive lines and written only
                                    ' when the cell has text.
                                    If F_Documenti.Righe.Rows(i).Cells(3).FormattedValue <> "" Then
                                        XmlTextWriter.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.Righe.Rows(i).Cells(3).FormattedValue), DecimaliQta)))
                                    End If

                                    If Trim(F_Documenti.Righe.Rows(i).Cells(2).FormattedValue) <> "" Then
                                        XmlTextWriter.WriteElementString("UnitaMisura", Trim(F_Documenti.Righe.Rows(i).Cells(2).FormattedValue))
                                    End If
                                    ' Price and total are fixed zero strings, written without
                                    ' ConvertiInNumeroPerXML.
                                    XmlTextWriter.WriteElementString("PrezzoUnitario", "0.00")
                                    XmlTextWriter.WriteElementString("PrezzoTotale", "0.00")

                                    ' Descriptive lines take their rate and Natura from the
                                    ' document-level code
                                    ' CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive, since
                                    ' the row itself has none.
                                    XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive)), 2)))

                                    CodiceIva = TrovaClasseCodiceIva(F_Documenti.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive)
                                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                                        XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
                                    End If

                                    'Altri Dati Gestionali da Inserire Manualmente
                                    If F_Documenti.GrigliaAltriDati.RowCount > 0 Then
                                        For k = 0 To F_Documenti.GrigliaAltriDati.RowCount - 1
                                            ' Manual management data is matched by the same
                                            ' zero-based row index as for priced lines.
                                            If Val(F_Documenti.GrigliaAltriDati.Rows(k).Cells(6).FormattedValue) = i Then
                                                XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                                                XmlTextWriter.WriteElementString("TipoDato", UCase(Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.GrigliaAltriDati.Rows(k).Cells(8).FormattedValue))))
                                                If Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(9).FormattedValue) <> "" Then
                                                    XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.GrigliaAltriDati.Rows(k).Cells(9).FormattedValue)))
                                                End If
                                                If ConvertiInNumero(F_Documenti.GrigliaAltriDati.Rows(k).Cells(10).FormattedValue) <> 0 Then
                                                    XmlTextWriter.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.GrigliaAltriDati.Rows(k).Cells(10).FormattedValue), 2)))
                                                End If
                                                If IsDateCris(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue) = True Then
                                                    XmlTextWriter.WriteElementString("RiferimentoData", Year(DateValue(Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue))) & "-" & Format(Month(DateValue(Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(F_Documenti.GrigliaAltriDati.Rows(k).Cells(11).FormattedValue))), "00"))
                                                End If
                                                XmlTextWriter.WriteEndElement()
                                            End If
                                        Next
                                    End If
                                    '----------------------------------------------------------------------
                                    If AbilitaSezioneAltriDatiGestionali.Checked And Trim(TipoDato.Text) <> "" Then
                                        ' Descriptive lines use the same i + 1 line matching as
                                        ' priced lines.
                                        If LineaAltriDatiGestionali.Text = "« Associa a tutte le righe »" Or Val(Mid(LineaAltriDatiGestionali.Text, 1, 3)) = i + 1 Then
                                            XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                                            XmlTextWriter.WriteElementString("TipoDato", UCase(Trim(FunzioniGenerali.PulisciStringaFeXml(TipoDato.Text))))
                                            If Trim(RiferimentoTesto.Text) <> "" Then
                                                XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(RiferimentoTesto.Text)))
                                            End If
                                            If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                                                XmlTextWriter.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2)))
                                            End If
                                            If IsDateCris(RiferimentoData.Text) = True Then
                                                XmlTextWriter.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(Month(DateValue(Trim(RiferimentoData.Text))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(RiferimentoData.Text))), "00"))
                                            End If
                                            XmlTextWriter.WriteEndElement()
                                        End If
                                    End If
                                    '----------------------------------------------------------------------

                                    XmlTextWriter.WriteEndElement()

                                    '-------------------------
                                End If
                            End If
                        End If
                    End If
                End If

            Next

        Else

            'Modello OFT
            For i = 1 To F_Documenti.ScrollBarRigheOFT.Maximum

                DescrizioneArticolo = ""
                ' The alternative model reads the shared VRigaOFT array from index 1 to the
                ' scrollbar's Maximum. Column 1 is the description, 2 the quantity, 3 the price, 4
                ' the VAT code and 5 the total. A line needs a positive quantity, a non-empty
                ' description and a VAT code that EsistenzaCodiceIva recognises.
                If (ConvertiInNumero(VRigaOFT(i, 2)) > 0) And (VRigaOFT(i, 1) <> "") And EsistenzaCodiceIva(VRigaOFT(i, 4)) = True Then

                    '-------------------------
                    NumeroRigaDB = NumeroRigaDB + 1
                    XmlTextWriter.WriteStartElement("DettaglioLinee")
                    XmlTextWriter.WriteElementString("NumeroLinea", NumeroRigaDB)

                    ' In this model rows carry no article codes, so the description follows
                    ' NumeroLinea directly.
                    DescrizioneArticolo = FunzioniGenerali.PulisciStringaFeXml(Trim(VRigaOFT(i, 1)))

                    If Len(DescrizioneArticolo) > 1000 Then
                        XmlTextWriter.WriteElementString("Descrizione", (DescrizioneArticolo.ToString).Substring(0, 1000))
                    Else
                        XmlTextWriter.WriteElementString("Descrizione", DescrizioneArticolo)
                    End If

                    ' The quantity is rounded to DecimaliQta, the same as in the grid model.
                    QuantitaRiga = ConvertiInNumero(VRigaOFT(i, 2))
                    XmlTextWriter.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(QuantitaRiga, DecimaliQta)))

                    If F_Documenti.IvaInclusa.Checked = False Then
                        PrezzoUnitarioDaEsportare = ConvertiInNumero(VRigaOFT(i, 3))
                    Else
                        PrezzoUnitarioDaEsportare = SottraiIva(ConvertiInNumero(VRigaOFT(i, 3)), TrovaValoreCodiceIva(VRigaOFT(i, 4)))
                    End If


                    If F_Documenti.IvaInclusa.Checked = False Then
                        PrezzoTotaleDaEsportare = ConvertiInNumero(VRigaOFT(i, 5))
                    Else
                        ' For VAT-inclusive prices the total is rebuilt as quantity times the
                        ' reduced unit price. A quantity of 3 gives three times the SottraiIva
                        ' result, rounded only when written.
                        PrezzoTotaleDaEsportare = ConvertiInNumero(VRigaOFT(i, 2)) * SottraiIva(ConvertiInNumero(VRigaOFT(i, 3)), TrovaValoreCodiceIva(VRigaOFT(i, 4)))
                    End If

                    If F_Documenti.IvaInclusa.Checked = False Then
                        XmlTextWriter.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(PrezzoUnitarioDaEsportare, Decimali)))
                    Else
                        XmlTextWriter.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(PrezzoUnitarioDaEsportare, 8)))
                    End If

                    XmlTextWriter.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(PrezzoTotaleDaEsportare, g_DecimaliValuta)))

                    XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(VRigaOFT(i, 4))), 2)))
                    CodiceIva = TrovaClasseCodiceIva(VRigaOFT(i, 4))
                    If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                        XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
                    End If


                    '----------------------------------------------------------------------
                    If AbilitaSezioneAltriDatiGestionali.Checked And Trim(TipoDato.Text) <> "" Then
                        ' The array index is already one-based, so the match uses i itself, unlike
                        ' the i + 1 used for grid rows.
                        If LineaAltriDatiGestionali.Text = "« Associa a tutte le righe »" Or Val(Mid(LineaAltriDatiGestionali.Text, 1, 3)) = i Then
                            XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                            XmlTextWriter.WriteElementString("TipoDato", UCase(Trim(FunzioniGenerali.PulisciStringaFeXml(TipoDato.Text))))
                            If Trim(RiferimentoTesto.Text) <> "" Then
                                XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(RiferimentoTesto.Text)))
                            End If
                            If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                                XmlTextWriter.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2)))
                            End If
                            If IsDateCris(RiferimentoData.Text) = True Then
                                XmlTextWriter.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(Month(DateValue(Trim(RiferimentoData.Text))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(RiferimentoData.Text))), "00"))
                            End If
                            XmlTextWriter.WriteEndElement()
                        End If
                    End If
                    '----------------------------------------------------------------------


                    XmlTextWriter.WriteEndElement()
                    '-------------------------
                Else
                    If EsportaRigheDescrittive.Checked Then
                        ' A descriptive row in this model has an empty VAT code and a zero price.
                        ' Its description must be non-blank.
                        If VRigaOFT(i, 4) = "" And ConvertiInNumero(VRigaOFT(i, 3)) = 0 Then
                            If Trim(VRigaOFT(i, 1)) <> "" Then
                                '-------------------------
                                NumeroRigaDB = NumeroRigaDB + 1
                                XmlTextWriter.WriteStartElement("DettaglioLinee")
                                XmlTextWriter.WriteElementString("NumeroLinea", NumeroRigaDB)

                                ' This description is cleaned without trimming, unlike the priced
                                ' path above.
                                DescrizioneArticolo = FunzioniGenerali.PulisciStringaFeXml(VRigaOFT(i, 1))
                                If Len(DescrizioneArticolo) > 1000 Then
                                    XmlTextWriter.WriteElementString("Descrizione", (DescrizioneArticolo.ToString).Substring(0, 1000))
                                Else
                                    XmlTextWriter.WriteElementString("Descrizione", DescrizioneArticolo)
                                End If

                                If VRigaOFT(i, 2) <> "" Then
                                    XmlTextWriter.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(VRigaOFT(i, 2)), DecimaliQta)))
                                End If
                                XmlTextWriter.WriteElementString("PrezzoUnitario", "0.00")
                                XmlTextWriter.WriteElementString("PrezzoTotale", "0.00")

                                XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive)), 2)))
                                ' Descriptive lines again take rate and Natura from the
                                ' document-level descriptive VAT code.
                                CodiceIva = TrovaClasseCodiceIva(F_Documenti.CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive)
                                If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                                    XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
                                End If

                                '----------------------------------------------------------------------
                                If AbilitaSezioneAltriDatiGestionali.Checked And Trim(TipoDato.Text) <> "" Then
                                    If LineaAltriDatiGestionali.Text = "« Associa a tutte le righe »" Or Val(Mid(LineaAltriDatiGestionali.Text, 1, 3)) = i Then
                                        XmlTextWriter.WriteStartElement("AltriDatiGestionali")
                                        XmlTextWriter.WriteElementString("TipoDato", UCase(Trim(FunzioniGenerali.PulisciStringaFeXml(TipoDato.Text))))
                                        If Trim(RiferimentoTesto.Text) <> "" Then
                                            XmlTextWriter.WriteElementString("RiferimentoTesto", Trim(FunzioniGenerali.PulisciStringaFeXml(RiferimentoTesto.Text)))
                                        End If
                                        If ConvertiInNumero(RiferimentoNumero.Text) <> 0 Then
                                            XmlTextWriter.WriteElementString("RiferimentoNumero", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), 2)))
                                        End If
                                        If IsDateCris(RiferimentoData.Text) = True Then
                                            XmlTextWriter.WriteElementString("RiferimentoData", Year(DateValue(Trim(RiferimentoData.Text))) & "-" & Format(Month(DateValue(Trim(RiferimentoData.Text))), "00") & "-" & Format(DateAndTime.Day(DateValue(Trim(RiferimentoData.Text))), "00"))
                                        End If
                                        XmlTextWriter.WriteEndElement()
                                    End If
                                End If
                                '----------------------------------------------------------------------

                                XmlTextWriter.WriteEndElement()

                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' A positive shipping expense adds one more line with the next NumeroLinea. It is marked
        ' AC, with quantity 1 and its own VAT code.
        If ConvertiInNumero(F_Documenti.ImportoSpese.Text) > 0 Then
            NumeroRigaDB = NumeroRigaDB + 1
            XmlTextWriter.WriteStartElement("DettaglioLinee")
            XmlTextWriter.WriteElementString("NumeroLinea", NumeroRigaDB)

            XmlTextWriter.WriteElementString("TipoCessionePrestazione", "AC")

            ' The expense description is trimmed but not cleaned with PulisciStringaFeXml.
            XmlTextWriter.WriteElementString("Descrizione", Trim(F_Documenti.DescrizioneSpese.Text))
            XmlTextWriter.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero("1"), DecimaliQta)))
            ' FormatNumber receives the raw text of the amount, so it is converted implicitly
            ' before rounding to g_DecimaliValuta.
            XmlTextWriter.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(F_Documenti.ImportoSpese.Text, g_DecimaliValuta)))
            XmlTextWriter.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(F_Documenti.ImportoSpese.Text, g_DecimaliValuta)))
            XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Trim(F_Documenti.IvaSpese.Text))), 2)))

            CodiceIva = TrovaClasseCodiceIva(Trim(F_Documenti.IvaSpese.Text))
            If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
            End If

            XmlTextWriter.WriteEndElement()
        End If

        ' A positive collection expense adds its own AC line after the shipping one. With three
        ' goods lines and both expenses, the expenses get numbers 4 and 5.
        If ConvertiInNumero(F_Documenti.ImportoSpeseIncasso.Text) > 0 Then
            NumeroRigaDB = NumeroRigaDB + 1
            XmlTextWriter.WriteStartElement("DettaglioLinee")
            XmlTextWriter.WriteElementString("NumeroLinea", NumeroRigaDB)

            XmlTextWriter.WriteElementString("TipoCessionePrestazione", "AC")

            XmlTextWriter.WriteElementString("Descrizione", Trim(F_Documenti.DescrizioneSpeseIncasso.Text))
            XmlTextWriter.WriteElementString("Quantita", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero("1"), DecimaliQta)))
            XmlTextWriter.WriteElementString("PrezzoUnitario", ConvertiInNumeroPerXML(FormatNumber(F_Documenti.ImportoSpeseIncasso.Text, g_DecimaliValuta)))
            XmlTextWriter.WriteElementString("PrezzoTotale", ConvertiInNumeroPerXML(FormatNumber(F_Documenti.ImportoSpeseIncasso.Text, g_DecimaliValuta)))
            XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(Trim(F_Documenti.CodiceIvaSpeseIncasso.Text))), 2)))
            CodiceIva = TrovaClasseCodiceIva(Trim(F_Documenti.CodiceIvaSpeseIncasso.Text))
            If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
            End If

            XmlTextWriter.WriteEndElement()
        End If

        'Griglia di Riferimento - Riepilogo
        For j = 0 To F_Documenti.GrigliaIvaDocumento.RowCount - 1
            'Update 8.6.5
            RifNormativo = False
            ' One DatiRiepilogo per row of the document's VAT grid. Cell 0 is the VAT code, 1 the
            ' rate, 2 the taxable amount and 3 the tax.
            XmlTextWriter.WriteStartElement("DatiRiepilogo")
            XmlTextWriter.WriteElementString("AliquotaIVA", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(1).FormattedValue), 2)))
            CodiceIva = TrovaClasseCodiceIva(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(0).FormattedValue)
            If TrovaNaturaClasseIva(CodiceIva) <> "" Then
                XmlTextWriter.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceIva))
                ' A row that gets Natura is flagged so that a RiferimentoNormativo is added at the
                ' end of the same summary.
                RifNormativo = True
            End If
            SpeseAccessorieAlCodiceIVA = 0
            ' Expenses are attributed to the summary row whose code matches their own code. For
            ' example, shipping 10 and collection 2.5, both on this row's code, give
            ' SpeseAccessorie 12.5.
            If (ConvertiInNumero(F_Documenti.ImportoSpese.Text) > 0) And (F_Documenti.IvaSpese.Text = F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(0).FormattedValue) Then
                SpeseAccessorieAlCodiceIVA = ConvertiInNumero(F_Documenti.ImportoSpese.Text)
            End If
            If (ConvertiInNumero(F_Documenti.ImportoSpeseIncasso.Text) > 0) And (F_Documenti.CodiceIvaSpeseIncasso.Text = F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(0).FormattedValue) Then
                SpeseAccessorieAlCodiceIVA = SpeseAccessorieAlCodiceIVA + ConvertiInNumero(F_Documenti.ImportoSpeseIncasso.Text)
            End If
            If SpeseAccessorieAlCodiceIVA > 0 Then
                XmlTextWriter.WriteElementString("SpeseAccessorie", ConvertiInNumeroPerXML(FormatNumber(SpeseAccessorieAlCodiceIVA, g_DecimaliValuta)))
            End If
            XmlTextWriter.WriteElementString("ImponibileImporto", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(2).FormattedValue), g_DecimaliValuta)))
            XmlTextWriter.WriteElementString("Imposta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(3).FormattedValue), g_DecimaliValuta)))

            'Scrittura Esigibilità IVA
            If ConvertiInNumero(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(3).FormattedValue) > 0 Then
                If F_Documenti.SplitPayment.Checked Then
                    If CodiceIva <> "Reverse charge" Then
                        XmlTextWriter.WriteElementString("EsigibilitaIVA", "S") 'Scissione Pagmenti - Split Payment
                    End If
                Else
                    ' The label text is compared including its literal double quotes. Any other
                    ' text, including a blank label, gives "D".
                    If F_Documenti.LabelEsigibilitaIva.Text = """IMMEDIATA""" Then
                        XmlTextWriter.WriteElementString("EsigibilitaIVA", "I")  'Immediata
                    Else
                        XmlTextWriter.WriteElementString("EsigibilitaIVA", "D") 'Differita
                    End If
                End If
            End If

            'Implementazione 8.6.5
            If RifNormativo = True Then
                ' The customer-specific VAT wording wins when it is non-empty and the customer's
                ' VAT code matches this row. Otherwise the printed wording of the row's code is
                ' used.
                If Not F_Documenti.DicituraIvaAnagrafica = "" And F_Documenti.CodiceIvaAnagrafica = F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(0).FormattedValue Then
                    ' Length is tested on the raw text, but the cut is applied to the cleaned
                    ' text. At most 100 characters are written.
                    If Len(F_Documenti.DicituraIvaAnagrafica) > 100 Then
                        XmlTextWriter.WriteElementString("RiferimentoNormativo", Mid(FunzioniGenerali.PulisciStringaFeXml(F_Documenti.DicituraIvaAnagrafica), 1, 100))
                    Else
                        XmlTextWriter.WriteElementString("RiferimentoNormativo", FunzioniGenerali.PulisciStringaFeXml(F_Documenti.DicituraIvaAnagrafica))
                    End If
                Else
                    If Len(FunzioniGenerali.TrovaDicituraInStampaCodiceIva(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(0).FormattedValue)) > 100 Then
                        XmlTextWriter.WriteElementString("RiferimentoNormativo", Mid(FunzioniGenerali.PulisciStringaFeXml(FunzioniGenerali.TrovaDicituraInStampaCodiceIva(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(0).FormattedValue)), 1, 100))
                    Else
                        XmlTextWriter.WriteElementString("RiferimentoNormativo", FunzioniGenerali.PulisciStringaFeXml(FunzioniGenerali.TrovaDicituraInStampaCodiceIva(F_Documenti.GrigliaIvaDocumento.Rows(j).Cells(0).FormattedValue)))
                    End If
                End If
            End If

            XmlTextWriter.WriteEndElement()
        Next

        ' Closes DatiBeniServizi before the optional payment and attachment sections.
        XmlTextWriter.WriteEndElement()

        ' DatiPagamento is written when a payment code exists, or when a payment text exists with
        ' manual due dates and manual bank transfer or RiBa selected.
        If F_Documenti.CodicePagamento.Text <> "" Or (F_Documenti.Pagamento.Text <> "" And F_Documenti.ScadenzeManuali.Checked = True And (F_Documenti.BonificoPagamentoManuale.Checked = True Or F_Documenti.RiBaPagamentoManuale.Checked = True)) Then
            XmlTextWriter.WriteStartElement("DatiPagamento")
            ' Spaces are removed before ValidateIBAN. An IBAN that fails validation is treated as
            ' empty, so no IBAN, ABI or CAB is written for it.
            If Trim(F_Documenti.Iban.Text) <> "" And CheckIban.ValidateIBAN(FunzioniGenerali.TogliSpaziDaIban(Trim(F_Documenti.Iban.Text))) Then
                IbanDestinatario = FunzioniGenerali.TogliSpaziDaIban(Trim(F_Documenti.Iban.Text))
            Else
                IbanDestinatario = ""
            End If
            If Trim(F_Documenti.IbanBancaCliente.Text) <> "" And CheckIban.ValidateIBAN(FunzioniGenerali.TogliSpaziDaIban(Trim(F_Documenti.IbanBancaCliente.Text))) Then
                IbanBanca = FunzioniGenerali.TogliSpaziDaIban(Trim(F_Documenti.IbanBancaCliente.Text))
            Else
                IbanBanca = ""
            End If
            ' One due date gives TP02 and several give TP01. With no due dates, no
            ' CondizioniPagamento is written.
            If F_Documenti.GrigliaScadenze.RowCount = 1 Then
                XmlTextWriter.WriteElementString("CondizioniPagamento", "TP02") 'Pagamento completo
            End If
            If F_Documenti.GrigliaScadenze.RowCount > 1 Then
                XmlTextWriter.WriteElementString("CondizioniPagamento", "TP01") 'rateale
            End If
            ' A document with no due dates and a 100% discount gets a single payment detail with
            ' amount 0. Its method is the first four characters of the code looked up for
            ' CodicePagamento.
            If F_Documenti.GrigliaScadenze.RowCount = 0 And F_Documenti.AbilitaScontoNettoDaPagare.Checked = True And ConvertiInNumero(F_Documenti.PercentualeScontoNettoDaPagare.Text) = 100 Then
                'Pagamento completo a seconda dei casi
                XmlTextWriter.WriteStartElement("DettaglioPagamento")
                ' Substring(0, 4) raises when the looked-up text is shorter than four characters,
                ' which ends the export in ErrorHandler.
                XmlTextWriter.WriteElementString("ModalitaPagamento", TrovaDatiPagamentoDaCodice(F_Documenti.CodicePagamento.Text, "CodicePerFatturaPA").Substring(0, 4))
                XmlTextWriter.WriteElementString("ImportoPagamento", ConvertiInNumeroPerXML(FormatNumber(0, g_DecimaliValuta)))
                XmlTextWriter.WriteEndElement()
            Else
                For i = 0 To F_Documenti.GrigliaScadenze.RowCount - 1
                    ' A non-empty payment code takes the method from the lookup. Otherwise the
                    ' manual checkboxes choose it in the Else branch.
                    If F_Documenti.CodicePagamento.Text <> "" Then
                        XmlTextWriter.WriteStartElement("DettaglioPagamento")
                        If Trim(F_Documenti.CodicePagamento.Text) <> "" And TrovaDatiPagamentoDaCodice(F_Documenti.CodicePagamento.Text, "CodicePerFatturaPA") <> "" Then
                            XmlTextWriter.WriteElementString("ModalitaPagamento", TrovaDatiPagamentoDaCodice(F_Documenti.CodicePagamento.Text, "CodicePerFatturaPA").Substring(0, 4))
                        End If
                        ' A due date is written when there are several installments, or when the
                        ' single one falls after the document date. One installment due on the
                        ' invoice date gets no DataScadenzaPagamento.
                        If F_Documenti.GrigliaScadenze.RowCount > 1 Or DateValue(F_Documenti.GrigliaScadenze.Rows(0).Cells(0).FormattedValue) > DateValue(F_Documenti.DataDocumento.Text) Then
                            XmlTextWriter.WriteElementString("DataScadenzaPagamento", Year(DateValue(F_Documenti.GrigliaScadenze.Rows(i).Cells(0).FormattedValue)) & "-" & Format(Month(DateValue(F_Documenti.GrigliaScadenze.Rows(i).Cells(0).FormattedValue)), "00") & "-" & Format(DateAndTime.Day(DateValue(F_Documenti.GrigliaScadenze.Rows(i).Cells(0).FormattedValue)), "00"))
                        End If
                        XmlTextWriter.WriteElementString("ImportoPagamento", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.GrigliaScadenze.Rows(i).Cells(1).FormattedValue), g_DecimaliValuta)))
                        ' For bank transfers the bank name, IBAN and BIC come from the seller-side
                        ' fields Banca, Iban and Bic.
                        If TrovaTipoPagamento(F_Documenti.CodicePagamento.Text) = "Bonifico" Then
                            If Trim(F_Documenti.Banca.Text) <> "" Then
                                XmlTextWriter.WriteElementString("IstitutoFinanziario", Trim(F_Documenti.Banca.Text))
                            End If
                            If IbanDestinatario <> "" Then
                                XmlTextWriter.WriteElementString("IBAN", IbanDestinatario)
                                ' ABI and CAB are cut from fixed positions of the cleaned IBAN. In
                                ' the Italian layout, characters 6-10 form ABI and 11-15 form CAB.
                                XmlTextWriter.WriteElementString("ABI", Mid(IbanDestinatario, 6, 5))
                                XmlTextWriter.WriteElementString("CAB", Mid(IbanDestinatario, 11, 5))
                            End If
                            If Trim(F_Documenti.Bic.Text) <> "" Then
                                XmlTextWriter.WriteElementString("BIC", Trim(F_Documenti.Bic.Text))
                            End If
                        End If
                        ' For RiBa the bank name, IBAN and BIC come from the customer's bank
                        ' fields instead.
                        If TrovaTipoPagamento(F_Documenti.CodicePagamento.Text) = "Riba" Then
                            If Trim(F_Documenti.DescrizioneBancaCliente.Text) <> "" Then
                                XmlTextWriter.WriteElementString("IstitutoFinanziario", Trim(F_Documenti.DescrizioneBancaCliente.Text))
                            End If
                            If IbanBanca <> "" Then
                                XmlTextWriter.WriteElementString("IBAN", IbanBanca)
                                XmlTextWriter.WriteElementString("ABI", Mid(IbanBanca, 6, 5))
                                XmlTextWriter.WriteElementString("CAB", Mid(IbanBanca, 11, 5))
                            End If
                            If Trim(F_Documenti.BicBancaCliente.Text) <> "" Then
                                XmlTextWriter.WriteElementString("BIC", Trim(F_Documenti.BicBancaCliente.Text))
                            End If
                        End If
                        XmlTextWriter.WriteEndElement()
                    Else
                        ' Manual payments use fixed codes per checkbox. The due-date and amount
                        ' rules match the coded branch above.
                        XmlTextWriter.WriteStartElement("DettaglioPagamento")
                        If F_Documenti.BonificoPagamentoManuale.Checked = True Then
                            XmlTextWriter.WriteElementString("ModalitaPagamento", "MP05")
                        End If
                        If F_Documenti.RiBaPagamentoManuale.Checked = True Then
                            XmlTextWriter.WriteElementString("ModalitaPagamento", "MP12")
                        End If
                        If F_Documenti.GrigliaScadenze.RowCount > 1 Or DateValue(F_Documenti.GrigliaScadenze.Rows(0).Cells(0).FormattedValue) > DateValue(F_Documenti.DataDocumento.Text) Then
                            XmlTextWriter.WriteElementString("DataScadenzaPagamento", Year(DateValue(F_Documenti.GrigliaScadenze.Rows(i).Cells(0).FormattedValue)) & "-" & Format(Month(DateValue(F_Documenti.GrigliaScadenze.Rows(i).Cells(0).FormattedValue)), "00") & "-" & Format(DateAndTime.Day(DateValue(F_Documenti.GrigliaScadenze.Rows(i).Cells(0).FormattedValue)), "00"))
                        End If
                        XmlTextWriter.WriteElementString("ImportoPagamento", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.GrigliaScadenze.Rows(i).Cells(1).FormattedValue), g_DecimaliValuta)))
                        If F_Documenti.BonificoPagamentoManuale.Checked = True Then
                            If Trim(F_Documenti.Banca.Text) <> "" Then
                                XmlTextWriter.WriteElementString("IstitutoFinanziario", Trim(F_Documenti.Banca.Text))
                            End If
                            If IbanDestinatario <> "" Then
                                XmlTextWriter.WriteElementString("IBAN", IbanDestinatario)
                                XmlTextWriter.WriteElementString("ABI", Mid(IbanDestinatario, 6, 5))
                                XmlTextWriter.WriteElementString("CAB", Mid(IbanDestinatario, 11, 5))
                            End If
                            If Trim(F_Documenti.Bic.Text) <> "" Then
                                XmlTextWriter.WriteElementString("BIC", Trim(F_Documenti.Bic.Text))
                            End If
                        End If
                        If F_Documenti.RiBaPagamentoManuale.Checked = True Then
                            If Trim(F_Documenti.DescrizioneBancaCliente.Text) <> "" Then
                                XmlTextWriter.WriteElementString("IstitutoFinanziario", Trim(F_Documenti.DescrizioneBancaCliente.Text))
                            End If
                            If IbanBanca <> "" Then
                                ' Here the IBAN text is cleaned again from the field. IbanBanca is
                                ' still used for the ABI and CAB cuts.
                                XmlTextWriter.WriteElementString("IBAN", FunzioniGenerali.TogliSpaziDaIban(Trim(F_Documenti.IbanBancaCliente.Text)))
                                XmlTextWriter.WriteElementString("ABI", Mid(IbanBanca, 6, 5))
                                XmlTextWriter.WriteElementString("CAB", Mid(IbanBanca, 11, 5))
                            End If
                            If Trim(F_Documenti.BicBancaCliente.Text) <> "" Then
                                XmlTextWriter.WriteElementString("BIC", Trim(F_Documenti.BicBancaCliente.Text))
                            End If
                        End If
                        XmlTextWriter.WriteEndElement()
                    End If
                Next
            End If
            ' Closes DatiPagamento. The Allegati section that may follow is also inside the body.
            XmlTextWriter.WriteEndElement()
        End If

        'Allegati
        If PercorsoInizialeFile <> "" Then

            ' Allegati exists only when a file was chosen at the start of the method.
            XmlTextWriter.WriteStartElement("Allegati")

            Dim TestoAllegato As String

            ' The whole file is read into memory and converted to base64, which grows it by about
            ' a third. A 300 KB file becomes about 400 KB of text.
            Dim bytesAllegato As Byte() = My.Computer.FileSystem.ReadAllBytes(PercorsoInizialeFile)
            TestoAllegato = System.Convert.ToBase64String(bytesAllegato)

            Dim EstensioneSenzaPunto As String
            ' The extension comes from Path.GetExtension with its dot. TogliPuntoDaEstensione
            ' strips it, so ".zip" becomes "zip" and then "ZIP".
            EstensioneSenzaPunto = TogliPuntoDaEstensione(Estensione)

            XmlTextWriter.WriteElementString("NomeAttachment", NomeFile)

            ' Only ZIP and RAR get an AlgoritmoCompressione element, which is written before
            ' FormatoAttachment.
            If UCase(EstensioneSenzaPunto) = "ZIP" Or UCase(EstensioneSenzaPunto) = "RAR" Then
                XmlTextWriter.WriteElementString("AlgoritmoCompressione", UCase(EstensioneSenzaPunto))
            End If
            XmlTextWriter.WriteElementString("FormatoAttachment", UCase(EstensioneSenzaPunto))
            If Descrizione <> "" Then
                XmlTextWriter.WriteElementString("DescrizioneAttachment", Descrizione)
            End If
            ' The base64 text is written as one element value. Formatting.Indented does not wrap
            ' it.
            XmlTextWriter.WriteElementString("Attachment", TestoAllegato)

            XmlTextWriter.WriteEndElement() 'Chiudo Allegati
        End If

        'Chiudo Fattura Elettronica
        XmlTextWriter.WriteEndElement()
        ' Closes the root element. The previous WriteEndElement closed FatturaElettronicaBody.
        XmlTextWriter.WriteEndElement()

        ' Flush pushes buffered output to the file before Close releases it.
        XmlTextWriter.Flush()
        XmlTextWriter.Close()

        Console.ReadLine()

        ' The error handler is turned off before the normal exit, so control does not fall into
        ' ErrorHandler.
        On Error GoTo 0
        Exit Sub
ErrorHandler:
        ' Marks the export as failed for the caller, whatever step raised.
        ErroreCreazioneXML = True
        If XmlTextWriter IsNot Nothing Then
            XmlTextWriter.Close()
        End If
        ' The message shows the VB error number and description from the Err object.
        MsgBox("Si è verificato un errore durante l'esportazione!" & vbCr & "Errore: " & Err.Number & " - " & Err.Description, MsgBoxStyle.Critical)
        ' After reporting, the form itself is closed, so the user cannot retry from the same form
        ' instance.
        Close()

    End Sub


End Class
