' Stand-in for the vendor's e-invoicing servers that the client in
' 002_Sollerix/src/com/welretec/Reference.vb calls: the hub (solutiondoc_hub.asmx: CheckClienteFatturaPA,
' GetElectronicInvoices, SendElectronicInvoice) and the passive-invoice service (FatturaPassivaPA.svc:
' GetAutorizzazioni, GetFattureParam) and the NSO order service (GetOrdiniNSO). SOAP 1.1
' document/literal on 127.0.0.1; the operation is the element in the SOAP Body, whatever the path. What it holds lives in the data folder:
'   clienti.txt               optional, lines "codice=password" (the password as the program stores it);
'                             without it any non-empty code with a non-empty password is accepted
'   <codice>\inviate\<id>.xml  each invoice uploaded by SendElectronicInvoice, and <id>.txt its record
'                             (NomeFile, DataInvio, IdSdi, Stato, MessaggioStato)
'   <codice>\ricevute\*.xml   received invoices (put there by hand); received at the file's write time
'   <codice>\ordini\*.xml     NSO orders received (UBL Order, put there by hand), which GetOrdiniNSO
'                             lists for the NSO downloader (stubs/NSO); received at the file's write time
'   nso_attivi.txt            VAT numbers, one a line, for which the vendor has activated the paid NSO
'                             service (written only by a test, as the vendor would on a purchase)
' It also stands in for the vendor's NSO activation service (www.vendor.example/services/attivazionenso,
' reached through SOLLERIX_NSO_URL): any request to the path /services/attivazionenso, JSON
' {"PartitaIva": "..."}, is answered {"status":true} for a VAT number in nso_attivi.txt, else
' {"status":false}.
' Start: mono Hub.exe <data folder> [port]   (port 8731 when not given)

Public Class HubFE

    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Ns As XNamespace = "http://tempuri.org/"
    Private Shared ReadOnly Invariante As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
    Private Const FormatoData As String = "yyyy-MM-ddTHH:mm:ss"

    Private ReadOnly Ascoltatore As New HttpListener
    Private ReadOnly Cartella As String
    Private ReadOnly Blocco As New Object

    Public ReadOnly Property Indirizzo As String

    ' A refusal that goes back to the caller as a SOAP fault (SoapException on the client).
    Private Class ErroreServizio
        Inherits Exception
        Public Sub New(ByVal Messaggio As String)
            MyBase.New(Messaggio)
        End Sub
    End Class

    Public Sub New(ByVal CartellaDati As String, ByVal Porta As Integer)
        Cartella = Path.GetFullPath(CartellaDati)
        Indirizzo = "http://127.0.0.1:" & Porta
        Ascoltatore.Prefixes.Add(Indirizzo & "/")
    End Sub

    Public Sub Avvia()
        Ascoltatore.Start()
        Ascoltatore.BeginGetContext(AddressOf Richiesta, Nothing)
    End Sub

    Public Sub Ferma()
        Ascoltatore.Close()
    End Sub

    Private Sub Richiesta(ByVal Esito As IAsyncResult)
        Dim Contesto As HttpListenerContext
        Try
            Contesto = Ascoltatore.EndGetContext(Esito)
            Ascoltatore.BeginGetContext(AddressOf Richiesta, Nothing)
        Catch
            Return
        End Try
        Try
            Rispondi(Contesto)
        Catch ex As Exception
            Console.WriteLine("Errore: " & ex.Message)
        Finally
            Contesto.Response.Close()
        End Try
    End Sub

    Private Sub Rispondi(ByVal Contesto As HttpListenerContext)
        If Contesto.Request.Url.AbsolutePath.EndsWith("/services/attivazionenso", StringComparison.OrdinalIgnoreCase) Then
            AttivazioneNSO(Contesto)
            Return
        End If
        If Contesto.Request.HttpMethod <> "POST" Then
            Console.WriteLine(Contesto.Request.HttpMethod & " " & Contesto.Request.RawUrl & " -> 404")
            Contesto.Response.StatusCode = 404
            Return
        End If
        Dim Operazione As String = "?"
        Dim Contenuto As XElement
        Dim Esito As String = "200"
        Try
            Dim Corpo As XElement = XDocument.Load(Contesto.Request.InputStream).Root.Element(Soap + "Body")
            Dim Chiamata As XElement = Corpo.Elements().First()
            Operazione = Chiamata.Name.LocalName
            Contenuto = New XElement(Ns + (Operazione & "Response"), New XElement(Ns + (Operazione & "Result"), Esegui(Operazione, Chiamata)))
        Catch ex As Exception
            Esito = "500 " & ex.Message
            Contesto.Response.StatusCode = 500
            Contenuto = New XElement(Soap + "Fault", New XElement("faultcode", If(TypeOf ex Is ErroreServizio, "soap:Server", "soap:Client")), New XElement("faultstring", ex.Message))
        End Try
        Console.WriteLine("POST " & Contesto.Request.RawUrl & " " & Operazione & " -> " & Esito)
        Dim Busta As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName), New XElement(Soap + "Body", Contenuto))
        Dim Dati As Byte() = New Text.UTF8Encoding(False).GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & Busta.ToString(SaveOptions.DisableFormatting))
        Contesto.Response.ContentType = "text/xml; charset=utf-8"
        Contesto.Response.ContentLength64 = Dati.Length
        Contesto.Response.OutputStream.Write(Dati, 0, Dati.Length)
    End Sub

    ' The vendor's answer whether the NSO service is active for the VAT number posted as JSON.
    Private Sub AttivazioneNSO(ByVal Contesto As HttpListenerContext)
        Dim Json As String = New StreamReader(Contesto.Request.InputStream).ReadToEnd()
        Dim PartitaIva As String = Text.RegularExpressions.Regex.Match(Json, """PartitaIva""\s*:\s*""([^""]*)""").Groups(1).Value.Trim()
        Dim FileAttivi As String = Path.Combine(Cartella, "nso_attivi.txt")
        Dim Attivo As Boolean = PartitaIva <> "" AndAlso File.Exists(FileAttivi) AndAlso File.ReadAllLines(FileAttivi).Any(Function(r) r.Trim() = PartitaIva)
        Console.WriteLine(Contesto.Request.HttpMethod & " " & Contesto.Request.RawUrl & " " & PartitaIva & " -> " & If(Attivo, "attivo", "non attivo"))
        Dim Dati As Byte() = New Text.UTF8Encoding(False).GetBytes("{""status"":" & If(Attivo, "true", "false") & "}")
        Contesto.Response.ContentType = "application/json"
        Contesto.Response.ContentLength64 = Dati.Length
        Contesto.Response.OutputStream.Write(Dati, 0, Dati.Length)
    End Sub

    ' The content of the <Operazione>Result element.
    Private Function Esegui(ByVal Operazione As String, ByVal Chiamata As XElement) As Object
        Select Case Operazione
            Case "CheckClienteFatturaPA"
                Dim Errore As String = ControllaCliente(Testo(Chiamata, "customerCode"), Password(Chiamata, "password"))
                Return If(Errore = "", "0", Errore)

            Case "GetElectronicInvoices"
                Dim Accesso As XElement = Figlio(Chiamata, "auth")
                Dim Filtro As XElement = Figlio(Chiamata, "filter")
                Dim Codice As String = Testo(Accesso, "CustomerCode")
                Dim Errore As String = ControllaCliente(Codice, Password(Accesso, "Password"))
                Dim Fatture As New XElement(Ns + "ElectronicInvoices")
                If Errore = "" Then
                    Dim Completo As Boolean = Testo(Filtro, "DataFullInvoices") = "true"
                    For Each Scheda In FattureInviate(Codice)
                        Dim DataInvio As Date = Date.ParseExact(Scheda("DataInvio"), FormatoData, Invariante)
                        If NellIntervallo(DataInvio, Testo(Filtro, "DateStart"), Testo(Filtro, "DateEnd")) Then
                            Fatture.Add(New XElement(Ns + "ElectronicInvoice",
                                New XElement(Ns + "Id", Scheda("Id")), New XElement(Ns + "IdSdi", Scheda("IdSdi")),
                                New XElement(Ns + "FileName", Scheda("NomeFile")), New XElement(Ns + "DateSend", Scheda("DataInvio")),
                                New XElement(Ns + "State", Scheda("Stato")), New XElement(Ns + "StateMessage", Scheda("MessaggioStato")),
                                If(Completo, New XElement(Ns + "File", Convert.ToBase64String(File.ReadAllBytes(Path.ChangeExtension(Scheda("Percorso"), ".xml")))), Nothing)))
                        End If
                    Next
                End If
                Return {New XElement(Ns + "ResultMessage", Errore), Fatture}

            Case "SendElectronicInvoice"
                Dim Accesso As XElement = Figlio(Chiamata, "auth")
                Dim Codice As String = Testo(Accesso, "CustomerCode")
                Dim Errore As String = ControllaCliente(Codice, Password(Accesso, "Password"))
                Dim Id As String = "", Stato As String = ""
                If Errore = "" Then Errore = Ricevi(Codice, Testo(Chiamata, "fileName"), Testo(Chiamata, "file"), Id, Stato)
                Return {New XElement(Ns + "ResultMessage", Errore), New XElement(Ns + "Id", Id), New XElement(Ns + "State", Stato)}

            Case "GetAutorizzazioni"
                Dim Codice As String = Testo(Chiamata, "codiceCliente")
                Dim Errore As String = ControllaCliente(Codice, Password(Chiamata, "password"))
                If Errore <> "" Then Throw New ErroreServizio(Errore)
                Return New XElement(Ns + "CodiciIpaAutorizzatiLettura", New XElement(Ns + "string", Codice))

            Case "GetFattureParam"
                Dim Codice As String = Testo(Chiamata, "codiceCliente")
                Dim Errore As String = ControllaCliente(Codice, Password(Chiamata, "password"))
                If Errore <> "" Then Throw New ErroreServizio(Errore)
                Dim CodiceIpa As String = Testo(Chiamata, "codiceIpa")
                If CodiceIpa <> "" And CodiceIpa <> Codice Then Throw New ErroreServizio("Codice IPA non autorizzato: " & CodiceIpa)
                Dim Filtro As XElement = Figlio(Chiamata, "request")
                Dim Fatture As New List(Of XElement)
                Dim CartellaRicevute As String = Path.Combine(Cartella, NomeCartella(Codice), "ricevute")
                If Directory.Exists(CartellaRicevute) Then
                    For Each NomeFile In Directory.GetFiles(CartellaRicevute).Where(Function(f) f.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Or f.EndsWith(".p7m", StringComparison.OrdinalIgnoreCase)).OrderBy(Function(f) f)
                        Dim DataRicezione As Date = File.GetLastWriteTime(NomeFile)
                        If NellIntervallo(DataRicezione, Testo(Filtro, "DataInizio"), Testo(Filtro, "DataFine")) Then
                            Fatture.Add(New XElement(Ns + "Fattura",
                                New XElement(Ns + "IdentificativoSdi", IdRicevuta(Path.GetFileName(NomeFile))),
                                New XElement(Ns + "NomeFile", Path.GetFileName(NomeFile)),
                                New XElement(Ns + "DataRicezione", DataRicezione.ToString(FormatoData, Invariante)),
                                New XElement(Ns + "File", Convert.ToBase64String(File.ReadAllBytes(NomeFile)))))
                        End If
                    Next
                End If
                Return Fatture

            Case "GetOrdiniNSO"
                Dim Codice As String = Testo(Chiamata, "codiceCliente")
                Dim Errore As String = ControllaCliente(Codice, Password(Chiamata, "password"))
                If Errore <> "" Then Throw New ErroreServizio(Errore)
                Dim Ordini As New List(Of XElement)
                Dim CartellaOrdini As String = Path.Combine(Cartella, NomeCartella(Codice), "ordini")
                If Directory.Exists(CartellaOrdini) Then
                    For Each NomeFile In Directory.GetFiles(CartellaOrdini, "*.xml").OrderBy(Function(f) f)
                        Ordini.Add(New XElement(Ns + "Ordine",
                            New XElement(Ns + "Id", IdRicevuta(Path.GetFileName(NomeFile))),
                            New XElement(Ns + "NomeFile", Path.GetFileName(NomeFile)),
                            New XElement(Ns + "DataRicezione", File.GetLastWriteTime(NomeFile).ToString(FormatoData, Invariante)),
                            New XElement(Ns + "File", Convert.ToBase64String(File.ReadAllBytes(NomeFile)))))
                    Next
                End If
                Return Ordini

            Case Else
                Throw New ErroreServizio("Operazione non prevista: " & Operazione)
        End Select
    End Function

    ' "" when the code and password are accepted, else the reason.
    Private Function ControllaCliente(ByVal Codice As String, ByVal Pwd As String) As String
        If Codice = "" Then Return "Codice cliente non indicato."
        If Pwd = "" Then Return "Password non indicata."
        Dim FileClienti As String = Path.Combine(Cartella, "clienti.txt")
        If Not File.Exists(FileClienti) Then Return ""
        Dim Righe = File.ReadAllLines(FileClienti).Where(Function(r) r.Contains("="c)).ToList()
        If Righe.Count = 0 Then Return ""
        For Each Riga In Righe
            Dim Posizione As Integer = Riga.IndexOf("="c)
            If Riga.Substring(0, Posizione).Trim() = Codice Then
                Return If(Riga.Substring(Posizione + 1).Trim() = Pwd, "", "Codice cliente o password non validi.")
            End If
        Next
        Return "Codice cliente o password non validi."
    End Function

    ' Checks and keeps one uploaded invoice; returns "" and its id and state, or the reason of the refusal.
    Private Function Ricevi(ByVal Codice As String, ByVal NomeFile As String, ByVal Base64 As String, ByRef Id As String, ByRef Stato As String) As String
        ' This stub accepts only unsigned names ending in .xml. The exchange system also accepts
        ' files signed in CAdES form and named .xml.p7m, which get "Nome file non valido" here.
        If Not Text.RegularExpressions.Regex.IsMatch(NomeFile, "^[A-Za-z]{2}[A-Za-z0-9]{2,28}_[A-Za-z0-9]{1,5}\.xml$") Then
            Return "Nome file non valido: " & NomeFile & " (atteso IT<identificativo>_<progressivo>.xml)."
        End If
        Dim Dati As Byte()
        Try
            Dati = Convert.FromBase64String(Base64)
        Catch
            Return "File non leggibile."
        End Try
        If Dati.Length = 0 Then Return "File vuoto."
        Try
            ' Only the root element's name and its versione attribute are checked here. A file
            ' with the right root whose content breaks the FatturaPA schema is stored as sent,
            ' whereas the exchange system validates each file against that schema and discards one
            ' that fails.
            Dim Radice As XElement = XDocument.Load(New MemoryStream(Dati)).Root
            If Radice.Name.LocalName <> "FatturaElettronica" Then Return "Il file non è una fattura elettronica (radice " & Radice.Name.LocalName & ")."
            Dim Versione As String = CStr(Radice.Attribute("versione"))
            If Not {"FPA12", "FPR12", "FSM10"}.Contains(Versione) Then Return "Versione del tracciato non prevista: " & Versione & "."
        Catch ex As Xml.XmlException
            Return "File XML non valido: " & ex.Message
        End Try
        SyncLock Blocco
            Dim Schede = FattureInviate(Codice)
            If Schede.Any(Function(s) String.Equals(s("NomeFile"), NomeFile, StringComparison.OrdinalIgnoreCase)) Then
                Return "File duplicato: " & NomeFile & " è già stato inviato."
            End If
            Dim Numero As Integer = If(Schede.Count = 0, 1, Schede.Max(Function(s) CInt(s("Id"))) + 1)
            Dim CartellaInviate As String = Path.Combine(Cartella, NomeCartella(Codice), "inviate")
            Directory.CreateDirectory(CartellaInviate)
            Id = Numero.ToString()
            ' The state is fixed at Inviata with a fixed message, and nothing in this stub changes
            ' it later. On the exchange system a sent file moves on to delivered or discarded
            ' through its receipts.
            Stato = "Inviata"
            File.WriteAllBytes(Path.Combine(CartellaInviate, Id & ".xml"), Dati)
            ' IdSdi is 100000000 plus the per-customer number, so the first invoice of every
            ' customer gets 100000001. The exchange system gives each file it receives an
            ' identifier of its own.
            File.WriteAllLines(Path.Combine(CartellaInviate, Id & ".txt"), {
                "NomeFile=" & NomeFile,
                "DataInvio=" & Date.Now.ToString(FormatoData, Invariante),
                "IdSdi=" & (100000000 + Numero).ToString(),
                "Stato=" & Stato,
                "MessaggioStato=File inviato al Sistema di Interscambio"})
        End SyncLock
        Return ""
    End Function

    ' The records of the invoices the customer has sent, with their Id and the record's path.
    Private Function FattureInviate(ByVal Codice As String) As List(Of Dictionary(Of String, String))
        Dim Elenco As New List(Of Dictionary(Of String, String))
        Dim CartellaInviate As String = Path.Combine(Cartella, NomeCartella(Codice), "inviate")
        If Not Directory.Exists(CartellaInviate) Then Return Elenco
        For Each Scheda In Directory.GetFiles(CartellaInviate, "*.txt")
            Dim Valori As New Dictionary(Of String, String) From {{"Id", Path.GetFileNameWithoutExtension(Scheda)}, {"Percorso", Scheda}}
            For Each Riga In File.ReadAllLines(Scheda).Where(Function(r) r.Contains("="c))
                Valori(Riga.Substring(0, Riga.IndexOf("="c))) = Riga.Substring(Riga.IndexOf("="c) + 1)
            Next
            Elenco.Add(Valori)
        Next
        Return Elenco.OrderBy(Function(s) CInt(s("Id"))).ToList()
    End Function

    ' True when Data lies between the given ISO dates; an empty bound does not limit.
    Private Shared Function NellIntervallo(ByVal Data As Date, ByVal Inizio As String, ByVal Fine As String) As Boolean
        If Inizio <> "" AndAlso Data < Date.Parse(Inizio, Invariante) Then Return False
        If Fine <> "" AndAlso Data > Date.Parse(Fine, Invariante) Then Return False
        Return True
    End Function

    ' A stable nine-digit SdI id for a received file, from its name.
    Private Shared Function IdRicevuta(ByVal NomeFile As String) As String
        Dim Valore As Long = 0
        For Each Carattere In NomeFile
            Valore = (Valore * 31 + AscW(Carattere)) Mod 900000000
        Next
        Return (100000000 + Valore).ToString()
    End Function

    Private Shared Function NomeCartella(ByVal Codice As String) As String
        Return New String(Codice.Where(Function(c) Char.IsLetterOrDigit(c) Or c = "-"c Or c = "_"c).ToArray())
    End Function

    Private Shared Function Figlio(ByVal Elemento As XElement, ByVal Nome As String) As XElement
        If Elemento Is Nothing Then Return Nothing
        Return Elemento.Elements().FirstOrDefault(Function(e) e.Name.LocalName = Nome)
    End Function

    Private Shared Function Testo(ByVal Elemento As XElement, ByVal Nome As String) As String
        Dim Trovato As XElement = Figlio(Elemento, Nome)
        Return If(Trovato Is Nothing, "", Trovato.Value.Trim())
    End Function

    ' A base64Binary password as the text whose ASCII bytes the client sent.
    Private Shared Function Password(ByVal Elemento As XElement, ByVal Nome As String) As String
        Try
            Return Text.Encoding.ASCII.GetString(Convert.FromBase64String(Testo(Elemento, Nome)))
        Catch
            Return ""
        End Try
    End Function

End Class

Module Programma

    Sub Main(ByVal Argomenti As String())
        If Argomenti.Length < 1 Then
            Console.WriteLine("Uso: Hub.exe <cartella dei dati> [porta]")
            Environment.Exit(2)
        End If
        Directory.CreateDirectory(Argomenti(0))
        Dim Servizio As New HubFE(Argomenti(0), If(Argomenti.Length > 1, CInt(Argomenti(1)), 8731))
        Servizio.Avvia()
        Console.WriteLine("In ascolto su " & Servizio.Indirizzo & " (dati in " & Path.GetFullPath(Argomenti(0)) & ")")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
