' Builds a simplified electronic invoice as an XML file at the given path, from this form's header
' fields, configuration globals and the open document in F_Documenti. It can also embed one file
' chosen by the user. The export runs in a fixed order: pick and size-check the attachment, then
' write the header (transmission, seller, buyer), then the body (general data, one DatiBeniServizi
' block per grid row, then the attachment), then close the file. ErroreCreazioneXML is the shared
' flag that tells the caller whether the export failed. The rest of the class has helpers for the
' attachment extension, the error grid's layout and events, and the seller-type field toggling.
Imports System.IO
Imports System.Text
Imports Ionic.Zip
Imports System.Math
Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Newtonsoft.Json
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

#Region "Esporta"

    ''' <summary>
    ''' Writes the whole invoice in one forward-only pass, so elements must be opened and closed in
    ''' exactly the nesting order shown. On a size rejection or runtime error it sets
    ''' ErroreCreazioneXML to True and returns early, leaving no complete file.
    ''' </summary>
    Public Sub EsportaXMLSemplificato(PercorsoSalvataggioFileDaEsportare As String)
        Dim MyCommand As New OleDb.OleDbCommand
        ' Any runtime error from here on jumps to Errore, which closes the writer, reports the
        ' error number and description, and closes the form.
        On Error GoTo Errore
        Dim SqlStr As String
        Dim Conto As Integer
        Dim TemNumeto, TempData, TempTesto, NomeFIscalePA As String
        Dim Riga As String
        Dim iCount, iCountFatture As Integer
        Dim NrDocumento As String
        Dim NrRFB, CodiceCUP, CodiceCIG, NumeroTelefono As String
        Dim ImponibileRiga As Double
        Dim StabileInseritaXML As Boolean
        Dim InizioFattura As Boolean
        Dim nProgFattura As Integer
        Dim IvaAssoggettataARit As String
        Dim AliqIva, CodiceIva As String
        Dim bol_ripetizione_importi As Boolean
        Dim ModPag, note, nomeAttachement, TestoNomeAttach As String
        Dim NrMeseDtPag, NrGiorniDtPag, ImportoRata, TipoPagamento As String
        Dim NumeroDecimali, g As Integer
        Dim TotaleIva, NumeroFattura, IDFornitoreSDI, G_SegnoDecimale As String
        Dim StrDataDocPA, StrNomeFornitoreSDI As String
        Dim FilePA As Boolean
        Dim MemorizzaPercorsoAllegato As String
        Dim MemorizzaEstensione As String
        Dim MemorizzaNomeFileAllegato As String
        Dim MemorizzaDescrizioneAllegato As String
        Dim FE_NomeFileXML, FE_TempNomeFileXML, NomeFileSenzaEstensione, FE_EstensioneFile As String
        Dim Indirizzo As String
        Dim MemorizzaArrotondato As Double
        Dim RFBTrovato As Boolean

        ' Empty strings here mean "no attachment". The attachment section near the end is written
        ' only when the path is non-empty.
        MemorizzaPercorsoAllegato = ""
        MemorizzaNomeFileAllegato = ""
        MemorizzaEstensione = ""
        MemorizzaDescrizioneAllegato = ""
        ' Reset on every run so the caller sees only this export's outcome. It is set to True on an
        ' oversized attachment or a runtime error.
        ErroreCreazioneXML = False

        FilePA = False

        Dim MemorizzNomeFileConPercorso As String

        Dim FE_InizialeRicercaAllegato As String

        ' The last folder used for attachments is stored per machine and per user, because the key
        ' joins the computer name and g_Utente. An empty value falls back to the Desktop below.
        FE_InizialeRicercaAllegato = LeggiVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente)

        ' The attachment is picked before any XML is written, so an oversized file can abort the
        ' export before the output file is created.
        If AllegaFile.Checked Then

            OpenFileDialog1.Filter = "File |*.pdf;*.doc;*.docx;*.bmp;*.jpg;*.png;*.zip;*.rar|Tutti i file|*.*"""
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Title = "Seleziona file da allegare alla FatturaPA ..."
            If FE_InizialeRicercaAllegato <> "" Then
                OpenFileDialog1.InitialDirectory = FE_InizialeRicercaAllegato
            Else
                OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End If

            ' If the dialog is cancelled, all four Memorizza values stay empty and the invoice has
            ' no Allegati block.
            If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                MemorizzaPercorsoAllegato = OpenFileDialog1.FileName
                MemorizzaNomeFileAllegato = OpenFileDialog1.SafeFileName
                MemorizzaEstensione = Path.GetExtension(OpenFileDialog1.SafeFileName)
                ' The description is trimmed and cut to its first 100 characters. An empty
                ' description just leaves DescrizioneAttachment out later.
                MemorizzaDescrizioneAllegato = Trim(InputBox("Inserire la descrizione dell'allegato:", "Descrizione Allegato"))
                If Len(MemorizzaDescrizioneAllegato) > 100 Then
                    MemorizzaDescrizioneAllegato = Mid(MemorizzaDescrizioneAllegato, 1, 100)
                End If

                ' Saves the chosen file's folder under the same key read above, so the next export
                ' opens the dialog there.
                ScriviVarString("F_EsportazioneXML_PercorsoInizialeRicercaAllegato_" & My.Computer.Name & "_" & g_Utente, Path.GetDirectoryName(MemorizzaPercorsoAllegato))

                ' The size check runs only when sending through the web service. Otherwise any
                ' size is accepted.
                If InvioTramiteWebService Then

                    Dim fileA As System.IO.FileInfo

                    fileA = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName)
                    ' Formats whose first three characters are "FPA" get the larger limit, 5000
                    ' from ConvertiByteinKB; every other format gets 500. The messages call these
                    ' 5MB and 500KB.
                    If Mid(FormatoTrasmissione.Text, 1, 3) = "FPA" Then

                        If ConvertiByteinKB(fileA.Length) > 5000 Then
                            MsgBox("File troppo grande!" & vbNewLine & "Le dimensioni dell'allegato non possono superare i 5MB.", MsgBoxStyle.Exclamation)
                            ErroreCreazioneXML = True
                            Exit Sub
                        End If
                    Else
                        If ConvertiByteinKB(fileA.Length) > 500 Then
                            MsgBox("File troppo grande!" & vbNewLine & "Le dimensioni dell'allegato non possono superare i 500KB.", MsgBoxStyle.Exclamation)
                            ErroreCreazioneXML = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' g is never below 2: a configured quantity precision of 1 gives 2, and 3 stays 3.
        If g_DecimaliQta < 2 Then
            g = 2
        Else
            g = g_DecimaliQta
        End If

        ' Price precision is clamped the same way, to at least 2 decimals.
        If g_DecimaliPrezzo < 2 Then
            NumeroDecimali = 2
        Else
            NumeroDecimali = g_DecimaliPrezzo
        End If

        '####################################################################################################################################

        Dim writer As New XmlTextWriter(PercorsoSalvataggioFileDaEsportare, System.Text.Encoding.UTF8)

        ' Indented formatting only affects layout. The element order written below is what defines
        ' the document structure.
        writer.Formatting = System.Xml.Formatting.Indented

        ''''genera il codice xml

        writer.WriteStartDocument()
        ' The stylesheet processing instruction comes right after the declaration, so viewers that
        ' honour it can render the file with FSM_10.xsl.
        writer.WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='FSM_10.xsl'")

        ' Prefixed names and the xmlns declarations are written as literal text. The prefixes p,
        ' xs, ds and xsi therefore only resolve through the attributes written just below.
        writer.WriteStartElement("p:FatturaElettronicaSemplificata")

        writer.WriteAttributeString("xmlns:xs", "http://www.w3.org/2001/XMLSchema")
        writer.WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#")
        writer.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
        writer.WriteAttributeString("xmlns:p", "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.0")
        ' The root's versione attribute repeats the transmission format text, the same value
        ' written later as FormatoTrasmissione.
        writer.WriteAttributeString("versione", FormatoTrasmissione.Text)

        '''''' Inizio sezione Header ''''''

        writer.WriteStartElement("FatturaElettronicaHeader")

        '*** aggiunge una riga all'elemento apena scritto ***
        writer.WriteStartElement("DatiTrasmissione")
        '*** Sottolivello ***

        writer.WriteStartElement("IdTrasmittente")
        writer.WriteElementString("IdPaese", UCase(IDPaeseTrasmittente.Text))
        writer.WriteElementString("IdCodice", IDCodiceTrasmittente.Text)
        writer.WriteEndElement()

        writer.WriteElementString("ProgressivoInvio", ProgressivoInvioTrasmissione.Text)
        writer.WriteElementString("FormatoTrasmissione", FormatoTrasmissione.Text)
        writer.WriteElementString("CodiceDestinatario", UCase(CodiceDestinatarioTrasmissione.Text))

        ' PECDestinatario is written only when it is non-blank and passes FormatoEmailCorretto. An
        ' invalid address is left out with no message.
        If Trim(PECDestinatario.Text) <> "" Then

            If FormatoEmailCorretto(Trim(PECDestinatario.Text)) Then
                writer.WriteElementString("PECDestinatario", Trim(PulisciStringaDaCaratteriSpeciali(PECDestinatario.Text)))
            End If

        End If

        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: DatiTrasmissione
        '*** Fine sottolivello ***

        writer.WriteStartElement("CedentePrestatore")

        '*** Sottolivello ***

        writer.WriteStartElement("IdFiscaleIVA")
        writer.WriteElementString("IdPaese", UCase(Trim(IDPaeseCedente.Text)))
        writer.WriteElementString("IdCodice", Trim(IDCodiceCedente.Text))
        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: IdFiscaleIVA

        '' IO QUI DEVO FARE IL CHECK SE E' UNA PARTITA IVA O UN CODICE FISCALE
        If g_CodiceFiscaleInseritoInConfigurazioni.Length = 11 Then
            ' An 11-character code is checked with ControllaPIVA and a 16-character one with
            ' ControllaCF. Any other length, or a failed check, leaves CodiceFiscale out.
            If ControllaPIVA(g_CodiceFiscaleInseritoInConfigurazioni) Then
                writer.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni))
            End If
        End If
        If g_CodiceFiscaleInseritoInConfigurazioni.Length = 16 Then
            If ControllaCF(g_CodiceFiscaleInseritoInConfigurazioni) Then
                writer.WriteElementString("CodiceFiscale", UCase(g_CodiceFiscaleInseritoInConfigurazioni))
            End If
        End If

        ' A legal entity is written with Denominazione; otherwise Nome and Cognome are written.
        ' This matches the fields enabled by the PersonaGiuridica handlers at the end of the file.
        If PersonaGiuridica.Checked Then
            writer.WriteElementString("Denominazione", Trim(PulisciStringaFeXml(DenominazioneCedente.Text)))
        Else
            writer.WriteElementString("Nome", Trim(PulisciStringaFeXml(NomeCedente.Text)))
            writer.WriteElementString("Cognome", Trim(PulisciStringaFeXml(CognomeCedente.Text)))
        End If

        writer.WriteStartElement("Sede")
        writer.WriteElementString("Indirizzo", TogliPallino(Trim(PulisciStringaFeXml(IndirizzoCedente.Text))))
        writer.WriteElementString("CAP", Trim(CapCedente.Text))
        writer.WriteElementString("Comune", PulisciStringaFeXml(ComuneCedente.Text))

        ' For third-party invoices Provincia is always left out. Otherwise it is written only if
        ' the configured province passes ControllaCorrettezzaProvincia.
        If Not FatturaContoTerzi Then
            If ControllaCorrettezzaProvincia(g_ProvinciaInseritaInConfigurazioni) Then
                writer.WriteElementString("Provincia", UCase(g_ProvinciaInseritaInConfigurazioni))
            End If
        End If

        writer.WriteElementString("Nazione", UCase(NazioneCedente.Text))

        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: Sede
        'Inizio 19-12-2023
        'Modifiche da circolare AE 13-12-2023 n°25 (funzionanti dal 1° Gennaio 2024)
        If Trim(IndirizzoStabileOrganizzazione.Text) <> "" Then
            ' The permanent establishment block is written only when its address is non-blank. Its
            ' CAP, Comune and Nazione are then written even if empty.
            writer.WriteStartElement("StabileOrganizzazione")
            writer.WriteElementString("Indirizzo", TogliPallino(Trim(PulisciStringaFeXml(IndirizzoStabileOrganizzazione.Text))))
            writer.WriteElementString("CAP", Trim(CapStabileOrganizzazione.Text))
            writer.WriteElementString("Comune", PulisciStringaFeXml(ComuneStabileOrganizzazione.Text))
            writer.WriteElementString("Nazione", UCase(NazioneStabileOrganizzazione.Text))
            writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: StabileOrganizzazione
        End If
        'Fine 19-12-2023

        If Ufficio.Text <> "" Then

            ' The REA block exists only when Ufficio is filled. SocioUnico and StatoLiquidazione
            ' are then always written, as SU/SM and LS/LN from the two checkboxes.
            writer.WriteStartElement("IscrizioneREA")

            writer.WriteElementString("Ufficio", UCase(Trim(Ufficio.Text)))
            writer.WriteElementString("NumeroREA", Trim(NumeroREA.Text))

            ' Share capital is written only when it is above zero, formatted to g_DecimaliValuta
            ' decimals and converted for XML by ConvertiInNumeroPerXML.
            If ConvertiInNumero(CapitaleSociale.Text) > 0 Then
                writer.WriteElementString("CapitaleSociale", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(CapitaleSociale.Text), g_DecimaliValuta)))
            End If

            If SocioUnico.Checked = True Then
                writer.WriteElementString("SocioUnico", "SU")
            Else
                writer.WriteElementString("SocioUnico", "SM")
            End If

            If InLiquidazione.Checked = True Then
                writer.WriteElementString("StatoLiquidazione", "LS")
            Else
                writer.WriteElementString("StatoLiquidazione", "LN")
            End If

            writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: IscrizioneREA

        End If

        ' Only the first four characters of the combo text are kept; TipoDocumento below works the
        ' same way.
        writer.WriteElementString("RegimeFiscale", Mid(RegimeFiscaleCedente.Text, 1, 4))

        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: CedentePrestatore

        '*** Fine sottolivello ***

        '*** Sottolivello ***

        writer.WriteStartElement("CessionarioCommittente")

        ' IdentificativiFiscali is always opened and closed, even if neither the VAT pair nor the
        ' fiscal code is present.
        writer.WriteStartElement("IdentificativiFiscali")

        ' The buyer's VAT id needs both the country and the code to be non-blank. If either is
        ' missing, the whole IdFiscaleIVA element is skipped.
        If Trim(IDPaeseCessionario.Text) <> "" And Trim(IDCodiceCessionario.Text) <> "" Then

            writer.WriteStartElement("IdFiscaleIVA")
            writer.WriteElementString("IdPaese", UCase(Trim(IDPaeseCessionario.Text)))
            writer.WriteElementString("IdCodice", UCase(Trim(IDCodiceCessionario.Text)))
            writer.WriteEndElement() 'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: IdFiscaleIVA

        End If

        ' The buyer's fiscal code is written as typed, upper-cased, with no validity check, unlike
        ' the seller's.
        If Trim(CodiceFiscaleCessionario.Text) <> "" Then
            writer.WriteElementString("CodiceFiscale", UCase(Trim(CodiceFiscaleCessionario.Text)))
        End If

        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: IdentificativiFiscali
        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: CessionarioCommittente

        ' The same FatturaContoTerzi flag that drops the seller's Provincia also adds
        ' SoggettoEmittente with value CC.
        If FatturaContoTerzi Then
            writer.WriteStartElement("SoggettoEmittente")
            writer.WriteString("CC")
            writer.WriteEndElement()                                    'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: SoggettoEmittente
        End If

        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: FatturaElettronicaHeader

        '''' Fine sezione Header '''' 

        '''' Inizio sezione Body '''' 

        writer.WriteStartElement("FatturaElettronicaBody")
        ' The currency is fixed to EUR. The date is rebuilt as year-month-day with zero padding,
        ' so a month of 3 becomes "03".
        writer.WriteStartElement("DatiGenerali")
        writer.WriteStartElement("DatiGeneraliDocumento")


        '''' Tipo Fattura ''''

        writer.WriteElementString("TipoDocumento", Mid(TipoDocumento.Text, 1, 4))
        writer.WriteElementString("Divisa", "EUR")
        writer.WriteElementString("Data", Year(DateValue(F_Documenti.DataDocumento.Text)) & "-" & Format(Month(DateValue(F_Documenti.DataDocumento.Text)), "00") & "-" & Format(DateAndTime.Day(DateValue(F_Documenti.DataDocumento.Text)), "00"))


        '**** MODIFICA DOPO CONFUSIONE ****
        If F_Documenti.SerieDocumento.Visible = True And F_Documenti.SerieDocumento.Text <> "" Then
            ' The series is appended straight after the number with no separator: number "12" and
            ' series "/A" give "12/A". A hidden or empty series gives just the number.
            writer.WriteElementString("Numero", Trim(F_Documenti.NumeroDocumento.Text) & F_Documenti.SerieDocumento.Text)
        Else
            writer.WriteElementString("Numero", Trim(F_Documenti.NumeroDocumento.Text))
        End If

        ' BolloVirtuale SI appears only when the stamp amount on the document is above zero.
        ' Otherwise the element is left out.
        If ConvertiInNumero(F_Documenti.ImportoBollo.Text) > 0 Then
            writer.WriteElementString("BolloVirtuale", "SI")
        End If
        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: DatiGeneraliDocumento
        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: DatiGenerali


        ' The loop stops at RowCount - 2, so the grid's last row is never exported.
        For iCount = 0 To F_Documenti.Righe.RowCount - 2

            '' righe

            writer.WriteStartElement("DatiBeniServizi")
            ' Each grid row opens its own DatiBeniServizi element before the filter below. A row
            ' that fails the filter still produces an empty DatiBeniServizi.
            Riga = ""

            ' A row is exported only if cell 3 is above zero, the description in cell 1 is
            ' non-blank, and the VAT code in cell 9 is non-empty.
            If (ConvertiInNumeroPerDB(F_Documenti.Righe.Rows(iCount).Cells(3).FormattedValue) > 0 And Trim(F_Documenti.Righe.Rows(iCount).Cells(1).FormattedValue) <> "") And
                F_Documenti.Righe.Rows(iCount).Cells(9).FormattedValue <> "" Then
                Riga = F_Documenti.Righe.Rows(iCount).Cells(1).FormattedValue
                Riga = PulisciStringaFeXml(Riga)
                ' The description is cleaned first and then cut to 1000 characters, so the limit
                ' applies to the cleaned text.
                If Len(Riga) > 1000 Then
                    writer.WriteElementString("Descrizione", Riga.ToString.Substring(0, 1000))
                Else
                    writer.WriteElementString("Descrizione", Riga)
                End If

                ' When the document's prices exclude VAT, the row total in cell 10 goes through
                ' AggiungiIva with the rate found for the row's VAT code. When VAT is included,
                ' cell 10 is used as it is.
                If F_Documenti.IvaInclusa.Checked = False Then
                    ImponibileRiga = AggiungiIva(ConvertiInNumero(F_Documenti.Righe.Rows(iCount).Cells(10).FormattedValue), ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.Righe.Rows(iCount).Cells(9).FormattedValue)))
                Else
                    ImponibileRiga = ConvertiInNumero(F_Documenti.Righe.Rows(iCount).Cells(10).FormattedValue)
                End If

                '''' I dati IVA ''''

                writer.WriteElementString("Importo", ConvertiInNumeroPerXML(FormatNumber(ImponibileRiga, g_DecimaliValuta)))

                writer.WriteStartElement("DatiIVA")

                ' Imposta comes from cell 24 of the row, formatted to g_DecimaliValuta decimals.
                ' It is not recomputed from Importo and the rate.
                writer.WriteElementString("Imposta", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(F_Documenti.Righe.Rows(iCount).Cells(24).FormattedValue), g_DecimaliValuta)))
                ' Aliquota is the rate looked up from the VAT code, always formatted to 2 decimals
                ' whatever the currency precision.
                writer.WriteElementString("Aliquota", ConvertiInNumeroPerXML(FormatNumber(ConvertiInNumero(TrovaValoreCodiceIva(F_Documenti.Righe.Rows(iCount).Cells(9).FormattedValue)), 2)))

                writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: DatiIVA

                Dim VaiInDatiRipartizione As Boolean = False
                Dim CodiceNatura As String
                Dim CodiceClasseIVATrovato, TrovaDicituraIva As String

                'MODIFICHE DEL 18/08/2022 

                CodiceClasseIVATrovato = TrovaClasseCodiceIva(F_Documenti.Righe.Rows(iCount).Cells(9).FormattedValue)        'NEL DATABASE IVA
                ' The VAT code is mapped to its class and then to a Natura code. Natura is written
                ' only when that lookup is non-empty, and only then is RiferimentoNormativo
                ' written.
                If TrovaNaturaClasseIva(CodiceClasseIVATrovato) <> "" Then
                    writer.WriteElementString("Natura", TrovaNaturaClasseIva(CodiceClasseIVATrovato))
                    VaiInDatiRipartizione = True
                End If

                'Inizio 19-12-2023
                'Modifiche da circolare AE 13-12-2023 n°25 (funzionanti dal 1° Gennaio 2024)
                If VaiInDatiRipartizione = True Then
                    ' The customer's own VAT wording wins only if it is non-empty and its VAT code
                    ' equals cell 0 of GrigliaIvaDocumento at the same index as the current row.
                    ' Otherwise the print wording of that VAT code is used.
                    If F_Documenti.DicituraIvaAnagrafica <> "" And F_Documenti.CodiceIvaAnagrafica = F_Documenti.GrigliaIvaDocumento.Rows(iCount).Cells(0).FormattedValue Then
                        ' The length test is made on the raw text, but the cut to 100 characters
                        ' is made on the cleaned text.
                        If Len(F_Documenti.DicituraIvaAnagrafica) > 100 Then
                            writer.WriteElementString("RiferimentoNormativo", Mid(PulisciStringaFeXml(F_Documenti.DicituraIvaAnagrafica), 1, 100))
                        Else
                            writer.WriteElementString("RiferimentoNormativo", PulisciStringaFeXml(F_Documenti.DicituraIvaAnagrafica))
                        End If

                    Else
                        'fine 19-12-2023
                        If Len(TrovaDicituraInStampaCodiceIva(F_Documenti.GrigliaIvaDocumento.Rows(iCount).Cells(0).FormattedValue)) > 100 Then
                            ' Same 100-character limit for the wording from the VAT code table;
                            ' the lookup is repeated for the test and for the write.
                            writer.WriteElementString("RiferimentoNormativo", Mid(PulisciStringaFeXml(TrovaDicituraInStampaCodiceIva(F_Documenti.GrigliaIvaDocumento.Rows(iCount).Cells(0).FormattedValue)), 1, 100))
                        Else
                            writer.WriteElementString("RiferimentoNormativo", PulisciStringaFeXml(TrovaDicituraInStampaCodiceIva(F_Documenti.GrigliaIvaDocumento.Rows(iCount).Cells(0).FormattedValue)))
                        End If
                    End If
                    'Fine 18/08/2022

                End If


            End If

            '''' Chiudo l'elemento di riga
            writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: DatiBeniServizi

        Next

        ' The attachment is written after all rows, inside FatturaElettronicaBody and before it
        ' closes, so Allegati is the body's last child.
        If MemorizzaPercorsoAllegato <> "" Then
            writer.WriteStartElement("Allegati")
            ' The whole file is read into memory and Base64-encoded into one string, so its size
            ' is bounded only by the earlier check when the web service is used.
            Dim bytes As Byte() = My.Computer.FileSystem.ReadAllBytes(MemorizzaPercorsoAllegato)
            Dim bytestring As String = Convert.ToBase64String(bytes)
            FE_EstensioneFile = TogliPuntoDaEstensione(MemorizzaEstensione)

            writer.WriteElementString("NomeAttachment", MemorizzaNomeFileAllegato)
            ' For a ZIP or RAR extension in any letter case, AlgoritmoCompressione is written too.
            ' FormatoAttachment is always the upper-cased extension without the dot, for example
            ' "PDF".
            If UCase(FE_EstensioneFile) = "ZIP" Or UCase(FE_EstensioneFile) = "RAR" Then
                writer.WriteElementString("AlgoritmoCompressione", UCase(FE_EstensioneFile))
            End If
            writer.WriteElementString("FormatoAttachment", UCase(FE_EstensioneFile))

            If MemorizzaDescrizioneAllegato <> "" Then
                writer.WriteElementString("DescrizioneAttachment", MemorizzaDescrizioneAllegato)
            End If

            ' Attachment carries the Base64 text of the file, written after the name, format and
            ' description elements.
            writer.WriteElementString("Attachment", bytestring)
            writer.WriteEndElement()
        End If


        '' chiudo l'ultimo elemento della fattura
        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: FatturaElettronicaBody
        writer.WriteEndElement()                                        'Questo elemento termina il livello di scrittura dell'elemento scritto, ovvero: FatturaElettronicaSemplificata

        ''chiudo il file xml
        writer.Flush()
        ' Closing the writer releases the output file. On the error path the handler does this
        ' instead.
        writer.Close()

        Console.ReadLine()
        ' Turns the error handler off before the normal exit, so the Errore block runs only on a
        ' real failure.
        On Error GoTo 0

        Exit Sub


' Runs for any runtime error after the On Error statement, including errors while writing. The
' file may then be left incomplete.
Errore:
        ErroreCreazioneXML = True
        ' The writer is closed only if it was created. An error before it was constructed finds it
        ' Nothing.
        If writer IsNot Nothing Then writer.Close()
        MsgBox("Si è verificato un errore durante l'esportazione!" & Chr(13) & "Errore: " & Err.Number & " - " & Err.Description, MsgBoxStyle.Critical)
        Me.Close()
        Exit Sub

    End Sub


    ''' <summary>
    ''' Strips every dot from the text, not just a leading one: ".pdf" gives "pdf" and "a.b.c" gives
    ''' "abc". An empty input returns "".
    ''' </summary>
    Function TogliPuntoDaEstensione(FileTMP As String) As String
        Dim FileOUT As String = ""
        Dim K As Integer
        ' Mid is 1-based, so K runs from 1 to the string length.
        For K = 1 To Len(FileTMP)
            If Mid(FileTMP, K, 1) <> "." Then
                FileOUT = FileOUT & Mid(FileTMP, K, 1)
            End If
        Next K
        Return FileOUT
    End Function

    Private Sub NomeFileBlocco02_TextChanged(sender As Object, e As EventArgs) Handles NomeFileBlocco02.TextChanged
    End Sub

    Private Sub NomeFileBlocco03_LostFocus(sender As Object, e As EventArgs) Handles NomeFileBlocco03.LostFocus
        ' Val reads the leading digits and the result is zero-padded to five: "42" gives "00042",
        ' "12abc" gives "00012", and non-numeric text gives "00000".
        NomeFileBlocco03.Text = Format(Val(NomeFileBlocco03.Text), "00000")
    End Sub

    ''' <summary>
    ''' Rebuilds the error grid from scratch as two unsortable columns: a narrow image column and a
    ''' text column that fills the remaining width.
    ''' </summary>
    Public Sub DimensionaGrigliaErrori()
        Dim i As Integer
        ' The grid is hidden and unbound while its columns are replaced, then shown again at the
        ' end.
        GrigliaErrori.Visible = False
        GrigliaErrori.DataSource = Nothing
        GrigliaErrori.RowCount = 1
        GrigliaErrori.ColumnCount = 0
        GrigliaErrori.Refresh()

        ' The image column is 15 pixels wide and centred. The text column below uses Fill so it
        ' takes all remaining width.
        Dim ImmagineGrid As New DataGridViewImageColumn
        ImmagineGrid.HeaderText = ""
        ImmagineGrid.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ImmagineGrid.Width = 15

        Dim TestoColonnaGrid As New DataGridViewTextBoxColumn
        TestoColonnaGrid.HeaderText = " "
        TestoColonnaGrid.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        TestoColonnaGrid.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        GrigliaErrori.Columns.Insert(0, ImmagineGrid)
        GrigliaErrori.Columns.Insert(1, TestoColonnaGrid)

        ' Sorting is turned off on every column so rows keep the order they were added in.
        For i = 0 To GrigliaErrori.ColumnCount - 1
            GrigliaErrori.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaErrori.ClearSelection()
        GrigliaErrori.Visible = True

    End Sub

    ''' <summary>
    ''' Each time rows are added, the first cell of the grid's last row gets the ImmaginePallino
    ''' picture as its marker.
    ''' </summary>
    Private Sub GrigliaErrori_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        GrigliaErrori.Rows(GrigliaErrori.RowCount - 1).Cells(0).Value = ImmaginePallino.Image
    End Sub

    ''' <summary>
    ''' Selection is cleared on mouse-up and on every selection change, so the grid never shows a
    ''' highlighted row.
    ''' </summary>
    Private Sub GrigliaErrori_MouseUp(sender As Object, e As MouseEventArgs)
        GrigliaErrori.ClearSelection()
    End Sub

    Private Sub GrigliaErrori_SelectionChanged(sender As Object, e As EventArgs)
        GrigliaErrori.ClearSelection()
    End Sub


#End Region


    ''' <summary>
    ''' The folder dialog starts at the current path if it exists, otherwise at the Desktop.
    ''' Creating new folders is not offered.
    ''' </summary>
    Private Sub SelezionaPercorso_Click(sender As Object, e As EventArgs) Handles SelezionaPercorso.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        If System.IO.Directory.Exists(Trim(PercorsoFile.Text)) Then
            FolderBrowserDialog1.SelectedPath = Trim(PercorsoFile.Text)
        Else
            FolderBrowserDialog1.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        End If
        FolderBrowserDialog1.ShowDialog()
        ' SelectedPath was preset above, so after the dialog closes the text box gets either the
        ' chosen folder or that starting folder.
        If FolderBrowserDialog1.SelectedPath <> "" Then
            Me.PercorsoFile.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Only the fields that apply to the chosen seller type are enabled. Enabled fields take the
    ''' background colour of IDPaeseTrasmittente, and disabled ones turn white.
    ''' </summary>
    Private Sub PersonaGiuridica_CheckedChanged(sender As Object, e As EventArgs) Handles PersonaGiuridica.CheckedChanged
        If PersonaGiuridica.Checked Then
            NomeCedente.Enabled = False
            CognomeCedente.Enabled = False
            DenominazioneCedente.Enabled = True
            NomeCedente.BackColor = Color.White
            CognomeCedente.BackColor = Color.White
            DenominazioneCedente.BackColor = IDPaeseTrasmittente.BackColor
        Else
            NomeCedente.Enabled = True
            CognomeCedente.Enabled = True
            DenominazioneCedente.Enabled = False
            NomeCedente.BackColor = IDPaeseTrasmittente.BackColor
            CognomeCedente.BackColor = IDPaeseTrasmittente.BackColor
            DenominazioneCedente.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' This handler also tests PersonaGiuridica.Checked, so it reaches the same state as the
    ''' handler above whichever of the two options fired.
    ''' </summary>
    Private Sub PersonaFisica_CheckedChanged(sender As Object, e As EventArgs) Handles PersonaFisica.CheckedChanged
        If PersonaGiuridica.Checked Then
            NomeCedente.Enabled = False
            CognomeCedente.Enabled = False
            DenominazioneCedente.Enabled = True
            NomeCedente.BackColor = Color.White
            CognomeCedente.BackColor = Color.White
            DenominazioneCedente.BackColor = IDPaeseTrasmittente.BackColor
        Else
            NomeCedente.Enabled = True
            CognomeCedente.Enabled = True
            DenominazioneCedente.Enabled = False
            NomeCedente.BackColor = IDPaeseTrasmittente.BackColor
            CognomeCedente.BackColor = IDPaeseTrasmittente.BackColor
            DenominazioneCedente.BackColor = Color.White
        End If
    End Sub

End Class
