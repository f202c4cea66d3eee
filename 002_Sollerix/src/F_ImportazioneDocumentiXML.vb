Imports System.IO
Imports System.Xml
Imports System.Data.OleDb
Imports System.Security.Cryptography.Pkcs

''' <summary>
''' Registers a received e-invoice (XML, or signed .p7m) as a supplier document of the archive:
''' the supplier's data in the header (linked to the supplier's card when its VAT number is known),
''' the lines in TabellaRighe, the VAT summary in TabellaIvaDelDocumento and the due dates in
''' TabellaScadenzeDocumenti. The supplier's number and date become the document's reference; the
''' document gets the next number of the chosen type for the year. FileDaImportare, when set before
''' ShowDialog, is loaded at once.
''' </summary>
Public Class F_ImportazioneDocumentiXML

    ''' <summary>File to load when the window opens ("" lets the user choose).</summary>
    Public FileDaImportare As String = ""

    ''' <summary>
    ''' Holds the root of the last file that loaded as an e-invoice. It is Nothing after a failed
    ''' load, and Importa_Click refuses to run while it is Nothing.
    ''' </summary>
    Private Fattura As XmlElement

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_ImportazioneDocumentiXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        TipoDocumento.Items.Clear()
        For Each Tipo In TipiDocumentoFornitore()
            TipoDocumento.Items.Add(Tipo)
        Next
        ' The first supplier type is preselected. Importa_Click later takes its code from the text
        ' before " - ".
        If TipoDocumento.Items.Count > 0 Then TipoDocumento.SelectedIndex = 0
        ' FileDaImportare is read only here in Load, so it has to be assigned before the window is
        ' shown.
        If FileDaImportare <> "" Then CaricaFile(FileDaImportare)
    End Sub

    ''' <summary>Document types that are supplier documents, as "Codice - Documento".</summary>
    Public Shared Function TipiDocumentoFornitore() As List(Of String)
        Dim Tipi As New List(Of String)
        ' The join keeps only types whose parameter row has DocumentoAFornitore = 1. The list is
        ' sorted by description, not by code.
        Dim Comando As New OleDbCommand("Select T.Codice, T.Documento FROM TabellaTipiDiDocumenti T INNER JOIN TabellaParametriDocumenti P ON T.Codice = P.CodiceDocumentoAssociato WHERE P.DocumentoAFornitore = 1 ORDER BY T.Documento", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Tipi.Add(Lettore("Codice") & " - " & Lettore("Documento"))
        End While
        Lettore.Close()
        Comando.Dispose()
        Return Tipi
    End Function

    ''' <summary>Reads an e-invoice file (a .p7m is unwrapped first); Nothing when it is not one.</summary>
    Public Shared Function LeggiFattura(ByVal NomeFile As String) As XmlElement
        Dim Dati() As Byte = File.ReadAllBytes(NomeFile)
        ' The extension test ignores case. For a .p7m, the CMS envelope is decoded and its
        ' embedded content replaces the file bytes before parsing.
        If Path.GetExtension(NomeFile).ToLower = ".p7m" Then
            Dim Firmato As New SignedCms()
            Firmato.Decode(Dati)
            Dati = Firmato.ContentInfo.Content
        End If
        Dim Documento As New XmlDocument()
        Documento.XmlResolver = Nothing
        ' Loading from the bytes lets XmlDocument take the encoding from the data and its
        ' declaration.
        Using Flusso As New MemoryStream(Dati)
            Documento.Load(Flusso)
        End Using
        ' Only the root's local name is checked, whatever its namespace prefix. Other XML gives
        ' Nothing, while decode and parse errors propagate to the caller.
        If Documento.DocumentElement.LocalName <> "FatturaElettronica" Then Return Nothing
        Return Documento.DocumentElement
    End Function

    Private Sub SelezionaFile_Click(sender As Object, e As EventArgs) Handles SelezionaFile.Click
        Dim Scelta As New OpenFileDialog
        Scelta.Filter = "Fattura Elettronica (*.xml,*.p7m)|*.xml;*.p7m"
        Scelta.Title = "Seleziona fattura elettronica ..."
        If Scelta.ShowDialog() = DialogResult.OK Then CaricaFile(Scelta.FileName)
    End Sub

    ''' <summary>Loads the file and shows its supplier and lines.</summary>
    Public Sub CaricaFile(ByVal NomeFile As String)
        PercorsoFile.Text = NomeFile
        ' The previous preview and supplier label are cleared first, so a failed load leaves
        ' nothing of the earlier file on screen.
        Griglia.DataSource = Nothing
        LabelFornitore.Text = ""
        Try
            Fattura = LeggiFattura(NomeFile)
        Catch ex As Exception
            ' Any exception (unreadable file, bad envelope, malformed XML) is handled the same way
            ' as a file that is not an e-invoice.
            Fattura = Nothing
        End Try
        If Fattura Is Nothing Then
            MsgBox("Attenzione, il file selezionato non è una fattura elettronica.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Generali As String = "FatturaElettronicaBody/DatiGenerali/DatiGeneraliDocumento/"
        ' The date goes through DataDaXML, but the total is shown as the raw XML text, with a
        ' decimal point.
        LabelFornitore.Text = "Fornitore: " & NomeFornitore(Fattura) & "   -   Documento n° " & V(Fattura, Generali & "Numero") & " del " & DataDaXML(V(Fattura, Generali & "Data")) & "   -   Totale: " & V(Fattura, Generali & "ImportoTotaleDocumento")
        ' The preview columns are plain text and show the XML values unconverted; they are for
        ' display only, since ImportaDocumento re-reads Fattura itself.
        Dim Righe As New DataTable
        For Each Colonna In {"Linea", "Descrizione", "Quantità", "Prezzo", "Totale", "IVA %"}
            Righe.Columns.Add(Colonna)
        Next
        For Each Linea In F_AnteprimaDiSTampaVisualizzatoreXML.Figli(Fattura, "FatturaElettronicaBody/DatiBeniServizi/DettaglioLinee")
            Righe.Rows.Add(V(Linea, "NumeroLinea"), V(Linea, "Descrizione"), V(Linea, "Quantita"), V(Linea, "PrezzoUnitario"), V(Linea, "PrezzoTotale"), V(Linea, "AliquotaIVA"))
        Next
        Griglia.DataSource = Righe
    End Sub

    Private Sub Importa_Click(sender As Object, e As EventArgs) Handles Importa.Click
        If Fattura Is Nothing Then
            MsgBox("Selezionare una fattura elettronica!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If TipoDocumento.Text = "" Then
            MsgBox("Selezionare il tipo di documento!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Takes the text before the first " - ". For example, "FF - Fattura fornitore" gives "FF".
        Dim Codice As String = Trim(Split(TipoDocumento.Text, " - ")(0))
        Dim Messaggio As String = ""
        Cursor = Cursors.WaitCursor
        Dim Indice As Long = ImportaDocumento(Fattura, Codice, Messaggio)
        Cursor = Cursors.Default
        ' An Indice of 0 is the failure signal; Messaggio then carries the reason set by
        ' ImportaDocumento.
        If Indice = 0 Then
            MsgBox(Messaggio, MsgBoxStyle.Exclamation)
        Else
            ' The log entry records the file name and the new document's Indice, and is written
            ' only when logging is not disabled.
            If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Importazione fattura elettronica " & Path.GetFileName(PercorsoFile.Text) & " (ID documento: " & Indice & ")", False)
            MsgBox("Documento importato!", MsgBoxStyle.Information)
            Me.Close()
        End If
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the first body of the invoice as a document of type CodiceDocumentoTMP. Returns the
    ''' new document's Indice, or 0 with the reason in Messaggio (e.g. already imported).
    ''' </summary>
    Public Shared Function ImportaDocumento(ByVal FatturaTMP As XmlElement, ByVal CodiceDocumentoTMP As String, ByRef Messaggio As String) As Long
        Dim Generali As String = "FatturaElettronicaBody/DatiGenerali/DatiGeneraliDocumento/"
        Dim Cedente As String = "FatturaElettronicaHeader/CedentePrestatore/"
        Dim NumeroFornitore As String = V(FatturaTMP, Generali & "Numero")
        Dim DataFornitore As String = DataDaXML(V(FatturaTMP, Generali & "Data"))
        Dim PartitaIva As String = V(FatturaTMP, Cedente & "DatiAnagrafici/IdFiscaleIVA/IdCodice")
        Messaggio = ""
        ' A date that DataDaXML could not convert comes back as "", so the import stops here
        ' before anything is written.
        If Not IsDateCris(DataFornitore) Then
            Messaggio = "Data del documento non valida."
            Return 0
        End If

        ' One command is reused for every statement. OleDb binds ? placeholders by position, so
        ' each reuse clears the parameters and adds them in placeholder order.
        Dim Comando As New OleDbCommand("Select Documento FROM TabellaTipiDiDocumenti where Codice = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("@Codice", CodiceDocumentoTMP)
        Dim Tipo As Object = Comando.ExecuteScalar()
        ' ExecuteScalar returns Nothing when no row matches the code.
        If Tipo Is Nothing OrElse IsDBNull(Tipo) Then
            Messaggio = "Tipo di documento inesistente: " & CodiceDocumentoTMP
            Return 0
        End If
        Dim TipoDocumentoTMP As String = CStr(Tipo)

        ' The same supplier document is registered once.
        Comando.Parameters.Clear()
        ' The duplicate key is type, supplier number and supplier VAT number; the supplier's date
        ' is not part of it.
        Comando.CommandText = "Select count(*) FROM TabellaDocumenti where CodiceDocumento = ? and NumeroRiferimento = ? and PartitaIva = ?"
        Comando.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumentoTMP)
        Comando.Parameters.AddWithValue("@NumeroRiferimento", NumeroFornitore)
        Comando.Parameters.AddWithValue("@PartitaIva", PartitaIva)
        If CInt(Comando.ExecuteScalar()) > 0 Then
            Messaggio = "Documento già importato (n° " & NumeroFornitore & " del " & DataFornitore & ")."
            Return 0
        End If

        ' The supplier's card, if one has this VAT number.
        Dim IndiceAnagrafica As Long = 0
        Dim CodiceAnagrafica As String = ""
        If PartitaIva <> "" Then
            Comando.Parameters.Clear()
            ' The card is matched on the VAT number as written or with the "IT" prefix, e.g.
            ' "01234567890" or "IT01234567890". The first row read wins. With no VAT number, the
            ' index stays 0 and the code stays "".
            Comando.CommandText = "Select Indice, Codice FROM TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ?"
            Comando.Parameters.AddWithValue("@PartitaIva", PartitaIva)
            Comando.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva)
            Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
            If Lettore.Read() Then
                IndiceAnagrafica = CLng(Lettore("Indice"))
                CodiceAnagrafica = Lettore("Codice") & ""
            End If
            Lettore.Close()
        End If

        ' Next number of this type in the year of the document.
        Dim DataDocumento As Date = DateValue(DataFornitore)
        Comando.Parameters.Clear()
        ' Numbering is per type and per calendar year of the supplier's date. If the highest
        ' number that year is 41, the new one is 42; if there are no documents that year, the
        ' result is NULL and the number becomes 1.
        Comando.CommandText = "Select max(NumeroDocumento) FROM TabellaDocumenti where CodiceDocumento = ? and DataDocumento >= ? and DataDocumento <= ?"
        Comando.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumentoTMP)
        Comando.Parameters.AddWithValue("@Dal", New Date(DataDocumento.Year, 1, 1))
        Comando.Parameters.AddWithValue("@Al", New Date(DataDocumento.Year, 12, 31))
        Dim Massimo As Object = Comando.ExecuteScalar()
        Dim NumeroDocumento As Long = If(Massimo Is Nothing OrElse IsDBNull(Massimo), 0, CLng(Massimo)) + 1

        ' Lines, VAT summary and totals.
        Dim Linee = F_AnteprimaDiSTampaVisualizzatoreXML.Figli(FatturaTMP, "FatturaElettronicaBody/DatiBeniServizi/DettaglioLinee")
        ' Header totals are summed from the DatiRiepilogo blocks, not from the lines.
        Dim Riepiloghi = F_AnteprimaDiSTampaVisualizzatoreXML.Figli(FatturaTMP, "FatturaElettronicaBody/DatiBeniServizi/DatiRiepilogo")
        Dim TotaleImponibile As Double = 0, TotaleIva As Double = 0
        For Each R In Riepiloghi
            TotaleImponibile += NumeroXML(V(R, "ImponibileImporto"))
            TotaleIva += NumeroXML(V(R, "Imposta"))
        Next
        Dim TotaleDocumento As Double = NumeroXML(V(FatturaTMP, Generali & "ImportoTotaleDocumento"))
        ' A missing or zero ImportoTotaleDocumento is replaced by the summed totals; for example,
        ' taxable 100.00 plus VAT 22.00 gives 122.00.
        If TotaleDocumento = 0 Then TotaleDocumento = TotaleImponibile + TotaleIva

        ' The keys become column names. Inserisci enumerates Keys for the column list and the
        ' pairs for the parameters, so each value lines up with its column.
        Dim Testata As New Dictionary(Of String, Object)
        Testata("CodiceDocumento") = CodiceDocumentoTMP
        Testata("TipoDocumento") = TipoDocumentoTMP
        Testata("NumeroDocumento") = NumeroDocumento
        Testata("SerieDocumento") = ""
        Testata("DataDocumento") = DataDocumento
        Testata("Riferimento") = "Fattura elettronica n° " & NumeroFornitore & " del " & DataFornitore
        ' The reference date equals the document date, because the document takes the supplier's
        ' own date.
        Testata("DataRiferimento") = DataDocumento
        Testata("NumeroRiferimento") = NumeroFornitore
        Testata("IndiceAnagrafica") = IndiceAnagrafica
        Testata("CodiceAnagrafica") = CodiceAnagrafica
        Testata("RagioneSociale") = NomeFornitore(FatturaTMP)
        Testata("Indirizzo") = Trim(V(FatturaTMP, Cedente & "Sede/Indirizzo") & " " & V(FatturaTMP, Cedente & "Sede/NumeroCivico"))
        Testata("Cap") = V(FatturaTMP, Cedente & "Sede/CAP")
        Testata("Comune") = V(FatturaTMP, Cedente & "Sede/Comune")
        Testata("Provincia") = V(FatturaTMP, Cedente & "Sede/Provincia")
        Testata("PartitaIva") = PartitaIva
        Testata("CodiceFiscale") = V(FatturaTMP, Cedente & "DatiAnagrafici/CodiceFiscale")
        Testata("Stato") = V(FatturaTMP, Cedente & "Sede/Nazione")
        ' Header columns with no counterpart in the invoice are written as empty text here, or as
        ' 0 in the numeric list below, rather than left out.
        For Each Campo In {"CodiceBanca", "Banca", "Agenzia", "Bic", "CodicePagamento", "Pagamento", "RagioneSocialeDestinazione", "IndirizzoDestinazione", "CapDestinazione", "ComuneDestinazione", "ProvinciaDestinazione", "StatoDestinazione", "DescrizioneSpese", "IvaSpese", "DescrizioneAcconto", "DescrizioneBollo", "DescrizioneSottraiAggiungi", "TrasportoAMezzoDi", "OraInizioTrasporto", "Causale", "Aspetto", "Porto", "UMPeso", "CodiceAutomezzo", "DescrizioneAutomezzo", "Modello", "Targa", "Proprietario", "CodiceVettore", "RagioneSocialeVettore", "IndirizzoVettore", "CapVettore", "ComuneVettore", "ProvinciaVettore", "PartitaIvaVettore", "NumeroIscrizioneAlboVettore", "CodiceAgente", "Agente", "ProgressivoInvioFatturaPA", "CodiceMagazzino", "TipoSottraiAggiungi", "Altro"}
            Testata(Campo) = ""
        Next
        Testata("Iban") = V(FatturaTMP, "FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/IBAN")
        For Each Campo In {"ScadenzeAutomatiche", "BancaCliente", "BancaPropria", "IndiceVettore", "ImportoSpese", "ImportoAcconto", "ImportoBollo", "ImportoSottraiAggiungi", "PercentualeRitenuta", "TotaleRitenuta", "AbilitaRitenuta", "Colli", "Peso", "RitenutaSpese", "Fatturato", "NascondiScadenzeInStampa", "TotaleImponibileRitenuta", "PercentualeProvvigioneAgente", "ModelloX", "IvaInclusa", "FatturaPA", "SplitPayment", "AbilitaEnasarco"}
            Testata(Campo) = 0
        Next
        ' The due dates are those written from DatiPagamento at the end of this method.
        Testata("ScadenzeManuali") = 1
        Testata("PercentualeCalcoloRitenuta") = 100
        Testata("TotaleImponibile") = TotaleImponibile
        Testata("TotaleIva") = TotaleIva
        Testata("TotaleDocumento") = TotaleDocumento
        ' The net to pay equals the total, since every withholding and deposit field was set to 0
        ' above.
        Testata("NettoDaPagare") = TotaleDocumento
        Testata("TotaleImponibileAssoluto") = TotaleImponibile
        Testata("TotaleIvaAssoluto") = TotaleIva
        Testata("TotaleDocumentoAssoluto") = TotaleDocumento
        Testata("TotaleDaVisualizzareInCercaDocumenti") = TotaleDocumento
        Testata("EsigibilitaIva") = "Immediata"
        Testata("TipoAnagrafica") = "AziendaPrivata"
        Inserisci(Comando, "TabellaDocumenti", Testata)

        Comando.Parameters.Clear()
        ' Reads back the highest Indice with this type and number. That is the row just inserted
        ' when Indice grows with each insert; a same-numbered document from another year has a
        ' lower Indice.
        Comando.CommandText = "Select max(Indice) FROM TabellaDocumenti where CodiceDocumento = ? and NumeroDocumento = ?"
        Comando.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumentoTMP)
        Comando.Parameters.AddWithValue("@NumeroDocumento", NumeroDocumento)
        Dim IndiceDocumento As Long = CLng(Comando.ExecuteScalar())

        For Each Linea In Linee
            ' A line with no Quantita counts as 1, as in the preview import.
            Dim Quantita As Double = If(V(Linea, "Quantita") = "", 1, NumeroXML(V(Linea, "Quantita")))
            Dim Aliquota As Double = NumeroXML(V(Linea, "AliquotaIVA"))
            Dim Totale As Double = NumeroXML(V(Linea, "PrezzoTotale"))
            ' Line VAT is PrezzoTotale × rate / 100, rounded to 2 decimals: 33.33 at 22 gives
            ' 7.3326, stored as 7.33. The header keeps the summary totals, so the two can differ
            ' by rounding.
            Dim Iva As Double = Math.Round(Totale * Aliquota / 100, 2)
            Dim Riga As New Dictionary(Of String, Object)
            Riga("IndiceDocumento") = IndiceDocumento
            Riga("CodiceDocumento") = CodiceDocumentoTMP
            Riga("TipoDocumento") = TipoDocumentoTMP
            Riga("NumeroDocumento") = NumeroDocumento
            Riga("SerieDocumento") = ""
            Riga("DataDocumento") = DataDocumento
            Riga("Codice") = V(Linea, "CodiceArticolo/CodiceValore")
            ' Both description columns get the text cut to 255 characters.
            Riga("Descrizione") = Strings.Left(V(Linea, "Descrizione"), 255)
            Riga("Descrizione255") = Strings.Left(V(Linea, "Descrizione"), 255)
            Riga("UM") = V(Linea, "UnitaMisura")
            Riga("Qta") = Quantita
            Riga("PrezzoUnitario") = NumeroXML(V(Linea, "PrezzoUnitario"))
            Riga("ScontoTEXT") = ""
            Riga("Sconto1") = 0
            Riga("Sconto2") = 0
            ' Gets "" when no VAT code in the loaded table has this rate.
            Riga("CodiceIva") = CodiceIvaDaAliquota(V(Linea, "AliquotaIVA"), V(Linea, "Natura"))
            Riga("ValoreIva") = Aliquota
            Riga("Totale") = Totale
            ' Only the exact text "SI" marks the line as subject to withholding.
            Riga("Ritenuta") = If(V(Linea, "Ritenuta") = "SI", 1, 0)
            Riga("Enasarco") = 0
            Riga("Articolo") = 0
            For Each Campo In {"Scarica", "Carica", "Impegna", "OrdinaPerCliente", "OrdinaAFornitore", "ModelloX", "TotaleEvasi"}
                Riga(Campo) = 0
            Next
            Riga("CodiceAnagrafica") = CodiceAnagrafica
            Riga("TotaleIva") = Iva
            Riga("TotaleIvato") = Totale + Iva
            Riga("Imponibile") = Totale
            Riga("Iva") = Iva
            Riga("Ivato") = Totale + Iva
            Riga("Seriale") = ""
            Riga("CodiceMagazzino") = ""
            Riga("NumeroLotto") = ""
            Inserisci(Comando, "TabellaRighe", Riga)
        Next

        ' Writes one VAT row per summary block. EsigibilitaIVA "D" maps to Differita, "S" to
        ' Scissione dei pagamenti, and anything else, including empty, to Immediata.
        For Each R In Riepiloghi
            Dim Iva As New Dictionary(Of String, Object)
            Iva("IndiceDocumento") = IndiceDocumento
            Iva("Codice") = CodiceIvaDaAliquota(V(R, "AliquotaIVA"), V(R, "Natura"))
            Iva("Valore") = NumeroXML(V(R, "AliquotaIVA"))
            Iva("Imponibile") = NumeroXML(V(R, "ImponibileImporto"))
            Iva("Importo") = NumeroXML(V(R, "Imposta"))
            Iva("CodiceAnagrafica") = CodiceAnagrafica
            Iva("TotaleIvato") = NumeroXML(V(R, "ImponibileImporto")) + NumeroXML(V(R, "Imposta"))
            Iva("CodiceDocumento") = CodiceDocumentoTMP
            Iva("TipoDocumento") = TipoDocumentoTMP
            Iva("NumeroDocumento") = NumeroDocumento
            Iva("SerieDocumento") = ""
            Iva("DataDocumento") = DataDocumento
            Iva("DataRiferimento") = DataDocumento
            Iva("ImponibilePerRegistroIva") = NumeroXML(V(R, "ImponibileImporto"))
            Iva("ImpostaPerRegistroIva") = NumeroXML(V(R, "Imposta"))
            Iva("EsigibilitaIva") = If(V(R, "EsigibilitaIVA") = "D", "Differita", If(V(R, "EsigibilitaIVA") = "S", "Scissione dei pagamenti", "Immediata"))
            Inserisci(Comando, "TabellaIvaDelDocumento", Iva)
        Next

        ' Writes one due date per DettaglioPagamento. A missing or invalid DataScadenzaPagamento
        ' falls back to the supplier's date, and a missing ImportoPagamento is written as 0.
        For Each Pagamento In F_AnteprimaDiSTampaVisualizzatoreXML.Figli(FatturaTMP, "FatturaElettronicaBody/DatiPagamento/DettaglioPagamento")
            Dim Scadenza As String = DataDaXML(V(Pagamento, "DataScadenzaPagamento"))
            If Not IsDateCris(Scadenza) Then Scadenza = DataFornitore
            Comando.Parameters.Clear()
            Comando.CommandText = "INSERT INTO TabellaScadenzeDocumenti (IndiceDocumento, CodiceDocumento, TipoDocumento, NumeroDocumento, DataScadenza, ImportoScadenza) VALUES (?, ?, ?, ?, ?, ?)"
            Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumento)
            Comando.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumentoTMP)
            Comando.Parameters.AddWithValue("@TipoDocumento", TipoDocumentoTMP)
            Comando.Parameters.AddWithValue("@NumeroDocumento", NumeroDocumento)
            Comando.Parameters.AddWithValue("@DataScadenza", DateValue(Scadenza))
            Comando.Parameters.AddWithValue("@ImportoScadenza", NumeroXML(V(Pagamento, "ImportoPagamento")))
            Comando.ExecuteNonQuery()
        Next

        Comando.Dispose()
        Return IndiceDocumento
    End Function

    ''' <summary>One INSERT with a parameter for each value, in the order of the dictionary.</summary>
    Private Shared Sub Inserisci(ByVal Comando As OleDbCommand, ByVal Tabella As String, ByVal Valori As Dictionary(Of String, Object))
        Comando.Parameters.Clear()
        ' For keys {A, B} this builds "INSERT INTO T (A, B) VALUES (?, ?)". The table and column
        ' names come from the callers' literal strings.
        Comando.CommandText = "INSERT INTO " & Tabella & " (" & String.Join(", ", Valori.Keys) & ") VALUES (" & String.Join(", ", Valori.Keys.Select(Function(k) "?")) & ")"
        For Each Voce In Valori
            Comando.Parameters.AddWithValue("@" & Voce.Key, Voce.Value)
        Next
        Comando.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The program's VAT code for a rate (and, at rate 0, a nature such as N2.2): the first code of
    ''' the loaded VAT table with that rate, and with that nature when one is given.
    ''' </summary>
    Public Shared Function CodiceIvaDaAliquota(ByVal AliquotaXML As String, ByVal Natura As String) As String
        ' The rate is parsed with the invariant culture, so "22.00" gives 22, and "" gives 0.
        Dim Aliquota As Double = NumeroXML(AliquotaXML)
        Dim PrimoConAliquota As String = ""
        ' Scans rows 1 to 50 of VCodiciIva, skipping rows whose first column is empty. The second
        ' column, converted by ConvertiInNumeroPerDB, is compared with the rate.
        For c As Integer = 1 To 50
            If VCodiciIva(c, 1) & "" = "" Then Continue For
            If ConvertiInNumeroPerDB(VCodiciIva(c, 2)) = Aliquota Then
                If PrimoConAliquota = "" Then PrimoConAliquota = VCodiciIva(c, 1)
                ' With no Natura, the first code with the rate is returned. With a Natura, the
                ' first code whose TrovaNaturaClasseIva result equals it is returned. If no code
                ' matches the nature, the first code with the rate is the fallback; if no code has
                ' the rate, the result is "".
                If Natura = "" Or TrovaNaturaClasseIva(VCodiciIva(c, 5) & "") = Natura Then Return VCodiciIva(c, 1)
            End If
        Next
        Return PrimoConAliquota
    End Function

    Private Shared Function NomeFornitore(ByVal FatturaTMP As XmlElement) As String
        Dim Anagrafica As String = "FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/Anagrafica/"
        Dim Nome As String = V(FatturaTMP, Anagrafica & "Denominazione")
        ' For a person, Cognome and Nome are joined and trimmed, so a surname alone gives no
        ' trailing space.
        If Nome = "" Then Nome = Trim(V(FatturaTMP, Anagrafica & "Cognome") & " " & V(FatturaTMP, Anagrafica & "Nome"))
        Return Nome
    End Function

    ''' <summary>
    ''' A short wrapper, so every read of an invoice path in this file goes through Valore of the
    ''' preview form.
    ''' </summary>
    Private Shared Function V(ByVal Elemento As XmlElement, ByVal Percorso As String) As String
        Return F_AnteprimaDiSTampaVisualizzatoreXML.Valore(Elemento, Percorso)
    End Function

    ''' <summary>An XML number ("1234.50") as a Double, 0 when empty.</summary>
    Public Shared Function NumeroXML(ByVal Testo As String) As Double
        Dim Valore As Double
        ' NumberStyles.Float allows no thousands separator, so "1234.50" gives 1234.5, while
        ' "1,234.50" and "" both give 0.
        If Double.TryParse(Testo, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Valore) Then Return Valore
        Return 0
    End Function

    ''' <summary>An XML date ("2024-03-15") as the short date the program uses, "" when not a date.</summary>
    Public Shared Function DataDaXML(ByVal Testo As String) As String
        Dim Data As Date
        ' Only the first ten characters are parsed, so a value with a time part after them still
        ' converts. The result uses the current culture's short date format.
        If Date.TryParseExact(Strings.Left(Testo, 10), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Data) Then Return FormatDateTime(Data, DateFormat.ShortDate)
        Return ""
    End Function

End Class
