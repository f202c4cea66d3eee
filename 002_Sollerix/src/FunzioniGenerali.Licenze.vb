Imports System.Data
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Strings
Imports System.IO
Imports System.Math
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization
Imports Newtonsoft.Json.Linq 'per il json può essere necessario installare una package in vs attraverso la console di gestione pacchetti del web con: Install-Package Newtonsoft.Json, oppure Update-Package -reinstall Newtonsoft.Json
 
Imports System

Partial Module FunzioniGenerali
  

#Region "Gestione licenza su Raspberry"
    ''' <summary>
    ''' Decides whether the license is active and fills the g_...SoftwareRivenditore globals along
    ''' one of two paths. With a non-empty code and a working internet connection, it asks the
    ''' license service and stops there. Otherwise it falls back to the license stored in row 1 of
    ''' TabellaConfigurazioni and recomputes that row's control code. Both paths end by setting
    ''' g_Attivato.
    ''' </summary>
    Public Sub VerificaLicenzaSoftwareRivenditore(ByVal CodiceLicenzaTMP As String)

        ' The handler at errore_tag covers everything below, including the web request, the JSON
        ' parsing and the database reads. A network failure or a missing JSON field therefore ends
        ' with the license data cleared and a message box, not with an exception reaching the
        ' caller.
        On Error GoTo errore_tag
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim Comando As String
        Dim TestoMsg As String = ""
        Dim CodiceRimozionePubblicita As String
        Dim DataScadenzaCodiceDiRimozionePubblicita As String = ""
        Dim CodiceControllo As String = ""

        CodiceRimozionePubblicita = ""
        CodiceControllo = ""
        ' The shared outputs are blanked before either path runs, so values left by an earlier
        ' call can't survive into a result that doesn't overwrite them. g_Attivato,
        ' g_StatoLicenzaSoftwareRivenditore and the two feature flags are not reset here; only the
        ' branches below set them.
        g_VersioneWinvoice = ""
        g_VersioneXBill = ""
        g_RagioneSocialeUtenteSoftwareRivenditore = ""
        g_PartitaIvaUtenteSoftwareRivenditore = ""
        g_RagioneSocialeRivenditoreSoftwareRivenditore = ""
        g_CodiceRivenditoreSoftwareRivenditore = ""
        g_DatiRivenditoreSoftwareRivenditore = ""
        g_MessaggioPubblicoSoftwareRivenditore = ""
        g_MessaggioPrivatoSoftwareRivenditore = ""
        g_MessaggioDisattivazioneSoftwareRivenditore = ""
        g_ScadenzaLicenzaSoftwareRivenditore = ""
        g_CodiceCliente2CSoftwareRivenditore = ""
        g_PasswordCifrata2CSoftwareRivenditore = ""

        'VERIFICA SE CONNESSIONE ATTIVA VERSO INTERNET E CONVALIDA SE LICENZA ATTIVA
        '**********************************************************************************
        If CodiceLicenzaTMP <> "" And EsistenzaConnessioneInternet() Then

            'questo codice è per evitare errori iniziali, perchè se immetto un link con referrer (www) lo deve inserire con i www.xxx se no dà errore
            System.Net.ServicePointManager.Expect100Continue = True
            ' Forces TLS 1.2 for the HTTPS call. This is a process-wide ServicePointManager
            ' setting, so it also applies to any later request made by the program.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            'POST
            Dim DatiDaPassare As String
            Dim JSON_post As Array
            Dim request As HttpWebRequest
            Dim requestStream As Stream
            Dim response As WebResponse

            request = HttpWebRequest.Create("https://licenze.example/v1/situazioneutente")
            ' The service is queried by license code alone: PartitaIva is sent empty and the code
            ' is spliced into the JSON text exactly as given.
            DatiDaPassare = "{""PartitaIva"": """",""CodiceLicenza"": """ & CodiceLicenzaTMP & """}"
            JSON_post = System.Text.Encoding.UTF8.GetBytes(DatiDaPassare)
            request.ContentType = "application/json"
            request.Method = "POST"
            ' ContentLength must be the UTF-8 byte count of the body, not its character count, so
            ' it is taken from the encoded array.
            request.ContentLength = JSON_post.Length
            'istruzione per attribuire al metodo post l'autorizzazione e fare in modo che possa passare
            request.Headers.Add("Authorization", "Basic API_KEY_PLACEHOLDER")
            ' Headers and ContentLength have to be set before the request stream is opened,
            ' because they can no longer be changed after GetRequestStream.
            requestStream = request.GetRequestStream
            requestStream.Write(JSON_post, 0, JSON_post.Length)
            requestStream.Close()
            ' GetResponse throws a WebException for a non-success HTTP status, which sends control
            ' to errore_tag.
            response = request.GetResponse
            '-----

            'READ RESULT
            Dim returnvalue As String
            ' The whole body is read into one string so it can be parsed with a single
            ' JObject.Parse call. Using disposes the stream, while the response itself is closed
            ' separately below.
            Using LeggiDati As Stream = response.GetResponseStream
                Dim leggi As StreamReader
                Dim countResult As String
                leggi = New StreamReader(LeggiDati)
                countResult = leggi.ReadToEnd()
                returnvalue = countResult.ToString()
            End Using

            'close connections
            response.Close()

            'value parsing
            Dim jsonResult As JObject = JObject.Parse(returnvalue)
            ' A JSON boolean false prints as "False" through ToString. In that case only
            ' g_Attivato changes and the other globals keep the blanks set at the top. If "status"
            ' is absent, SelectToken returns Nothing and the ToString call raises an error that
            ' lands in errore_tag.
            If ((CType(jsonResult, JToken)).SelectToken("status").ToString) = "False" Then
                g_Attivato = False
            Else
                g_StatoLicenzaSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("StatoLicenza").ToString()
                ' Each known state fills a different subset of the globals. Any text the service
                ' sends that matches none of the four cases falls into Case Else, which treats it
                ' like an unknown license.
                Select Case g_StatoLicenzaSoftwareRivenditore
                    Case "Attiva"
                        ' This is the only place on the online path where g_Attivato becomes True.
                        ' It copies identity, messages, expiry, the 2C credentials and both
                        ' feature flags from the response. Any field missing from the JSON makes
                        ' its SelectToken(...).ToString call fail and ends in errore_tag.
                        g_Attivato = True
                        g_RagioneSocialeUtenteSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("RagioneSocialeUtente").ToString()
                        g_PartitaIvaUtenteSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("PartitaIvaUtente").ToString()
                        g_RagioneSocialeRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("RagioneSocialeRivenditore").ToString()
                        g_CodiceRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("CodiceRivenditore").ToString()
                        g_DatiRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("DatiRivenditore").ToString()
                        g_MessaggioPubblicoSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("MessaggioPubblico").ToString()
                        g_MessaggioPrivatoSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("MessaggioPrivato").ToString()
                        g_MessaggioDisattivazioneSoftwareRivenditore = ""
                        ' The JSON date text is converted to Date with CType, which follows the
                        ' current regional settings. TrasformaDataDaJsonANormale then produces the
                        ' string kept in the global.
                        g_ScadenzaLicenzaSoftwareRivenditore = TrasformaDataDaJsonANormale(CType((CType(jsonResult, JToken)).SelectToken("DataScadenzaLicenza").ToString(), Date))
                        g_CodiceCliente2CSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("CodiceCliente2C").ToString()
                        g_PasswordCifrata2CSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("Password2C").ToString()
                        ' Val yields 0 for text that doesn't begin with a number, so a non-numeric
                        ' flag value reaches Converti10 as 0.
                        g_FatturaElettronicaAttivaSoftwareRivenditore = Converti10(Val((CType(jsonResult, JToken)).SelectToken("FatturaElettronicaAttiva").ToString()))
                        g_CloudAttivoSoftwareRivenditore = Converti10(Val((CType(jsonResult, JToken)).SelectToken("CloudAttivo").ToString()))
                    ' A disabled license keeps the customer and reseller data and the deactivation
                    ' message for display, but drops the 2C credentials and both features.
                    Case "NonAttiva"
                        g_Attivato = False
                        'poi non le mostra sulla command button
                        g_VersioneWinvoice = ""
                        g_VersioneXBill = ""
                        g_RagioneSocialeUtenteSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("RagioneSocialeUtente").ToString()
                        g_PartitaIvaUtenteSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("PartitaIvaUtente").ToString()
                        g_RagioneSocialeRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("RagioneSocialeRivenditore").ToString()
                        g_CodiceRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("CodiceRivenditore").ToString()
                        g_DatiRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("DatiRivenditore").ToString()
                        g_MessaggioPubblicoSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("MessaggioPubblico").ToString()
                        g_MessaggioPrivatoSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("MessaggioPrivato").ToString()
                        g_MessaggioDisattivazioneSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("MessaggioDisattivazione").ToString()
                        g_ScadenzaLicenzaSoftwareRivenditore = TrasformaDataDaJsonANormale(CType((CType(jsonResult, JToken)).SelectToken("DataScadenzaLicenza").ToString(), Date))
                        g_CodiceCliente2CSoftwareRivenditore = ""
                        g_PasswordCifrata2CSoftwareRivenditore = ""
                        g_FatturaElettronicaAttivaSoftwareRivenditore = False
                        g_CloudAttivoSoftwareRivenditore = False
                    ' An unknown license code clears everything. This is the same end state as
                    ' Case Else and errore_tag, except that no message box is shown.
                    Case "Inesistente"
                        g_Attivato = False
                        g_VersioneWinvoice = ""
                        g_VersioneXBill = ""
                        g_RagioneSocialeUtenteSoftwareRivenditore = ""
                        g_PartitaIvaUtenteSoftwareRivenditore = ""
                        g_RagioneSocialeRivenditoreSoftwareRivenditore = ""
                        g_CodiceRivenditoreSoftwareRivenditore = ""
                        g_DatiRivenditoreSoftwareRivenditore = ""
                        g_MessaggioPubblicoSoftwareRivenditore = ""
                        g_MessaggioPrivatoSoftwareRivenditore = ""
                        g_MessaggioDisattivazioneSoftwareRivenditore = ""
                        g_ScadenzaLicenzaSoftwareRivenditore = ""
                        g_CodiceCliente2CSoftwareRivenditore = ""
                        g_PasswordCifrata2CSoftwareRivenditore = ""
                        g_FatturaElettronicaAttivaSoftwareRivenditore = False
                        g_CloudAttivoSoftwareRivenditore = False
                    ' An expired license reads the same fields as "Attiva", including the 2C
                    ' credentials and the feature flags, but leaves g_Attivato False.
                    Case "Scaduta"
                        g_Attivato = False
                        g_VersioneWinvoice = ""
                        g_VersioneXBill = ""
                        g_RagioneSocialeUtenteSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("RagioneSocialeUtente").ToString()
                        g_PartitaIvaUtenteSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("PartitaIvaUtente").ToString()
                        g_RagioneSocialeRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("RagioneSocialeRivenditore").ToString()
                        g_CodiceRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("CodiceRivenditore").ToString()
                        g_DatiRivenditoreSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("DatiRivenditore").ToString()
                        g_MessaggioPubblicoSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("MessaggioPubblico").ToString()
                        g_MessaggioPrivatoSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("MessaggioPrivato").ToString()
                        g_MessaggioDisattivazioneSoftwareRivenditore = ""
                        g_ScadenzaLicenzaSoftwareRivenditore = TrasformaDataDaJsonANormale(CType((CType(jsonResult, JToken)).SelectToken("DataScadenzaLicenza").ToString(), Date))
                        g_CodiceCliente2CSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("CodiceCliente2C").ToString()
                        g_PasswordCifrata2CSoftwareRivenditore = (CType(jsonResult, JToken)).SelectToken("Password2C").ToString()
                        g_FatturaElettronicaAttivaSoftwareRivenditore = Converti10(Val((CType(jsonResult, JToken)).SelectToken("FatturaElettronicaAttiva").ToString()))
                        g_CloudAttivoSoftwareRivenditore = Converti10(Val((CType(jsonResult, JToken)).SelectToken("CloudAttivo").ToString()))
                    Case Else
                        g_Attivato = False
                        g_VersioneWinvoice = ""
                        g_VersioneXBill = ""
                        g_RagioneSocialeUtenteSoftwareRivenditore = ""
                        g_PartitaIvaUtenteSoftwareRivenditore = ""
                        g_RagioneSocialeRivenditoreSoftwareRivenditore = ""
                        g_CodiceRivenditoreSoftwareRivenditore = ""
                        g_DatiRivenditoreSoftwareRivenditore = ""
                        g_MessaggioPubblicoSoftwareRivenditore = ""
                        g_MessaggioPrivatoSoftwareRivenditore = ""
                        g_MessaggioDisattivazioneSoftwareRivenditore = ""
                        g_ScadenzaLicenzaSoftwareRivenditore = ""
                        g_CodiceCliente2CSoftwareRivenditore = ""
                        g_PasswordCifrata2CSoftwareRivenditore = ""
                        g_FatturaElettronicaAttivaSoftwareRivenditore = False
                        g_CloudAttivoSoftwareRivenditore = False
                End Select
            End If
            ' The online answer is final. Returning here skips the database check even when the
            ' service replied with status False.
            Exit Sub
        End If

        ' qui la vecchia verifica come prima
        '********************************************************
        'SE NO CONNESSIONE ED HO UNA CHIAVE DI ATTIVAZIONE NEL DB ESEGUO IL CONTROLLO IN VECCHIO SISTEMA
        'ESCO SOLO SE CONCIDONO I CODICI DI CONTROLLO
        Comando = "Select Licenza, CodiceControllo, PIva, CodiceRimozionePubblicita, DataScadenzaCodiceDiRimozionePubblicita FROM TabellaConfigurazioni where Indice = 1 and CodiceRimozionePubblicita <> '' "
        ' Only row Indice = 1 with a non-empty CodiceRimozionePubblicita counts. Once
        ' CancellaLicenza or the mismatch branch below blanks that column, this query finds no
        ' row.
        cm.CommandText = Comando
        cm.Connection = ConnessioneDB
        dr = cm.ExecuteReader
        ' When no qualifying row exists, the else branch ends the offline path with g_Attivato
        ' False and the globals left as blanked at the top.
        If dr.HasRows Then
            dr.Read()
            'verifico se il codice di attivazione su db coincide con il codice di controllo. Per fare ciò devo ricalcolarlo come in attiva e verificare il risultato
            If Not IsDBNull(dr("CodiceControllo")) Then CodiceControllo = dr("CodiceControllo") Else CodiceControllo = ""
            If Not IsDBNull(dr("PIva")) Then g_PartitaIvaUtenteSoftwareRivenditore = dr("PIva") Else g_PartitaIvaUtenteSoftwareRivenditore = ""
            If Not IsDBNull(dr("CodiceRimozionePubblicita")) Then CodiceRimozionePubblicita = dr("CodiceRimozionePubblicita") Else CodiceRimozionePubblicita = ""
            ' The stored expiry goes into the shared global so that both the control-code check
            ' and the date check below use the same value.
            If Not IsDBNull(dr("DataScadenzaCodiceDiRimozionePubblicita")) Then g_ScadenzaLicenzaSoftwareRivenditore = dr("DataScadenzaCodiceDiRimozionePubblicita") Else g_ScadenzaLicenzaSoftwareRivenditore = ""
        Else
            g_Attivato = False
            Exit Sub
        End If
        ' The reader is closed so that cm can be reused for the UPDATE below. Passing the expiry
        ' string to the Date parameter of CalcolaCodiceControllo converts it, so an empty expiry
        ' from a null column raises an error and ends in errore_tag.
        dr.Close()

        'individuo la data di scadenza del codice di rimozione pubblicità e il relativo codice di controllo in tabella configurazione.
        'se il codice di controllo non coincide con quello ottenuto dal calcolo con la chiave inserita
        'allora lo disattivo e disattivo anche lo strumento (verifico anche che non sia scaduto)

        'verifico se il codice di attivazione su db coincide con il codice di controllo.
        'Per fare ciò devo ricalcolarlo come in attiva e verificare il risultato

        If CodiceControllo <> CalcolaCodiceControllo(CodiceRimozionePubblicita, g_ScadenzaLicenzaSoftwareRivenditore, g_PartitaIvaUtenteSoftwareRivenditore) Then
            'se non sono uguali resetto tutto
            g_Attivato = False
            ' The stored control code differs from the one recomputed from the stored code, expiry
            ' and VAT number, so the stored license is wiped. The emptied
            ' CodiceRimozionePubblicita keeps the query above from finding the row on later calls.
            g_Comando = "UPDATE TabellaConfigurazioni SET "
            g_Comando += "CodiceControllo = '', CodiceRimozionePubblicita = '', DataScadenzaCodiceDiRimozionePubblicita = null Where Indice = 1"
            cm.CommandText = g_Comando
            cm.Connection = ConnessioneDB
            cm.ExecuteNonQuery()
            cm.Dispose()
            Exit Sub
        End If

        ' DateValue drops any time part and Now.Date is midnight, so a license expiring today is
        ' still active. For example, expiry 31/05 checked on 31/05 gives True, and checked on
        ' 01/06 gives False.
        If DateValue(g_ScadenzaLicenzaSoftwareRivenditore) < Now.Date Then
            g_Attivato = False
        Else
            g_Attivato = True
        End If

        On Error GoTo 0
        Exit Sub

' Reached from any runtime error above. It blanks the same strings as the top of the method and
' forces g_Attivato False, whichever path failed.
errore_tag:

        g_Attivato = False
        g_VersioneWinvoice = ""
        g_VersioneXBill = ""
        g_RagioneSocialeUtenteSoftwareRivenditore = ""
        g_PartitaIvaUtenteSoftwareRivenditore = ""
        g_RagioneSocialeRivenditoreSoftwareRivenditore = ""
        g_CodiceRivenditoreSoftwareRivenditore = ""
        g_DatiRivenditoreSoftwareRivenditore = ""
        g_MessaggioPubblicoSoftwareRivenditore = ""
        g_MessaggioPrivatoSoftwareRivenditore = ""
        g_MessaggioDisattivazioneSoftwareRivenditore = ""
        g_ScadenzaLicenzaSoftwareRivenditore = ""
        g_CodiceCliente2CSoftwareRivenditore = ""
        g_PasswordCifrata2CSoftwareRivenditore = ""

        ' qui uscire senza fare niente, visualizzare un messaggio. cambiare solo le variabili globali del software in tanto
        MsgBox("Errore lettura licenza:" & vbCrLf & Err.Description, vbCritical + vbOKOnly)

    End Sub
#End Region

#Region "GESTIONE LICENZA"
    'restituisce la data odierna certa del pc
    Public Function TrovaDataOdiernaSuDB() As String

        ' With Resume Next, failures are not raised. The function returns DataOdierna, which
        ' starts empty and is filled only when row 1 exists and its DataCerta is not null.
        On Error Resume Next
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim Comando As String
        Dim DataOdierna As String = ""

        Comando = "Select DataCerta FROM TabellaConfigurazioni where Indice = 1 "
        cm.CommandText = Comando
        cm.Connection = ConnessioneDB
        dr = cm.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            If Not IsDBNull(dr("DataCerta")) Then DataOdierna = dr("DataCerta") Else DataOdierna = ""
        End If
        dr.Close()

        On Error GoTo 0
        Return DataOdierna

    End Function

    'restituisce il codice di attivazione presente su db per la disattivazione della pubblicità
    'se non c'è licenze inserite ritorna "" 
    Public Function TrovaCodiceAttivazioneArchivio() As String


        ' There is no error handler here, so a failing query or connection raises to the caller. A
        ' missing row 1 or a null column gives "", which callers take to mean no license is
        ' stored.
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim Comando As String
        Dim CodiceAttivazione As String = ""

        Comando = "Select CodiceRimozionePubblicita FROM TabellaConfigurazioni where Indice = 1 "
        cm.CommandText = Comando
        cm.Connection = ConnessioneDB
        dr = cm.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            If Not IsDBNull(dr("CodiceRimozionePubblicita")) Then CodiceAttivazione = dr("CodiceRimozionePubblicita") Else CodiceAttivazione = ""
        End If
        dr.Close()

        Return CodiceAttivazione

    End Function

    ''' <summary>
    ''' Stores a date in DataCerta of row 1. With SoloSeMaggiore the stored date only moves forward:
    ''' with a stored 10/03, a DataTMP of 05/03 writes nothing and 12/03 is written. Text that
    ''' IsDateCris rejects leaves the table unchanged.
    ''' </summary>
    Public Sub ScriviDataOdiernaSuDB(ByVal SoloSeMaggiore As Boolean, ByVal DataTMP As String)

        Dim cm As New OleDbCommand
        Dim cm2 As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim Comando As String
        Dim ScriviDatoSuDB As Boolean

        'se la data inserita non è una data valida esce, poi verifica se la data inserita è maggiore di quella già inserita
        If Not IsDateCris(DataTMP) Then Exit Sub
        ' With SoloSeMaggiore and no row 1, ScriviDatoSuDB stays False and nothing is written. A
        ' null DataCerta is always replaced.
        If SoloSeMaggiore Then
            Comando = "Select DataCerta FROM TabellaConfigurazioni where Indice = 1 "
            cm.CommandText = Comando
            cm.Connection = ConnessioneDB
            dr = cm.ExecuteReader

            If dr.HasRows Then
                dr.Read()
                If Not IsDBNull(dr("DataCerta")) Then
                    ' DateValue ignores any time part of DataTMP, so two dates on the same day
                    ' compare equal and no write happens.
                    If dr("DataCerta") < DateValue(DataTMP) Then ScriviDatoSuDB = True
                Else
                    ScriviDatoSuDB = True
                End If
            End If
            dr.Close()
        Else
            ScriviDatoSuDB = True
        End If
        If Not ScriviDatoSuDB Then Exit Sub

        Comando = "UPDATE TabellaConfigurazioni SET "
        ' The date is embedded as the text produced by converting DateValue's result to a string,
        ' so its format follows the regional settings.
        Comando += "DataCerta = '" & DateValue(DataTMP) & "' "
        Comando += "Where Indice = 1 "
        cm2.CommandText = Comando
        cm2.Connection = ConnessioneDB
        cm2.ExecuteNonQuery()
        cm2.Dispose()

    End Sub

    'scrive o sovrascrive in tabella configurazione la partita iva della licenza registrata se attivò
    Public Sub ScriviPivaInConfigurazioni(ByVal AttivazioneAvvenutaCorrettamente As Boolean, ByVal PIvaTMP As String)

        On Error Resume Next
        Dim cm As New OleDbCommand
        ' Skips the write when activation did not succeed, and also when the archive is cloud only
        ' (cloud on and local SQL off).
        If Not AttivazioneAvvenutaCorrettamente Or (g_ArchivioinCloud = True And g_ArchivioSQLLocale = False) Then Exit Sub
        g_Comando = "UPDATE TabellaConfigurazioni SET "
        ' The same value goes into both PIva and PIvaUltimaAttivazione. PIva is the column that
        ' ScriviLicenza and the offline verification later read.
        g_Comando += "PIva = '" & ConvertiInStringa(PIvaTMP) & "', PIvaUltimaAttivazione = '" & ConvertiInStringa(PIvaTMP) & "' Where Indice = 1"
        cm.CommandText = g_Comando
        cm.Connection = ConnessioneDB
        cm.ExecuteNonQuery()
        cm.Dispose()
        ' Because of Resume Next, the global is updated with the trimmed value even if the UPDATE
        ' above failed.
        g_PartitaIvaInseritaInConfigurazioni = Trim(PIvaTMP)

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Stores the activation code, the expiry and a freshly computed control code in row 1, using
    ''' the VAT number already saved there. VerificaLicenzaSoftwareRivenditore can then recompute
    ''' the same control code offline from the same three columns. There is no error handler, so
    ''' failures reach the caller.
    ''' </summary>
    Public Sub ScriviLicenza(ByVal CodiceAttivazioneTMP As String, ByVal DataDaImpostare As String)

        Dim cm As New OleDbCommand
        Dim Comando As String
        Dim CodiceControllo As String
        Dim PartitaIva As String = ""

        Comando = "Select PIva FROM TabellaConfigurazioni where Indice = 1 "
        cm.CommandText = Comando
        cm.Connection = ConnessioneDB
        Dim dr As OleDbDataReader = cm.ExecuteReader()
        If dr.HasRows Then
            dr.Read()
            PartitaIva = dr("PIva")
        End If
        ' The reader must be closed before cm is reused for the UPDATE on the same connection.
        dr.Close()

        ' DataDaImpostare is converted to the Date parameter here, so text that is not a date
        ' raises an error before anything is written.
        CodiceControllo = CalcolaCodiceControllo(CodiceAttivazioneTMP, DataDaImpostare, PartitaIva)

        ' Nothing is written when no VAT number is stored, because the control code depends on it.
        If PartitaIva <> "" And CodiceControllo <> "" Then
            Comando = "UPDATE TabellaConfigurazioni SET "
            Comando += "CodiceRimozionePubblicita = '" & ConvertiInStringa(CodiceAttivazioneTMP) & "', "
            Comando += "DataScadenzaCodiceDiRimozionePubblicita = '" & DateValue(DataDaImpostare) & "', "
            Comando += "CodiceControllo = '" & ConvertiInStringa(CodiceControllo) & "' "
            Comando += "Where Indice = 1 "
            cm.CommandText = Comando
            cm.Connection = ConnessioneDB
            cm.ExecuteNonQuery()
            cm.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Blanks the activation code and its expiry in row 1 but leaves CodiceControllo as it is.
    ''' Because the offline query requires a non-empty CodiceRimozionePubblicita, the next offline
    ''' verification finds no row and reports the license as inactive.
    ''' </summary>
    Public Sub CancellaLicenza(ByVal CodiceAttivazioneTMP As String, ByVal DataDaImpostare As String)

        Dim cm As New OleDbCommand
        Dim Comando As String = "UPDATE TabellaConfigurazioni SET "

        Comando += "CodiceRimozionePubblicita = '', "
        Comando += "DataScadenzaCodiceDiRimozionePubblicita = null "
        Comando += "Where Indice = 1 "
        cm.CommandText = Comando
        cm.Connection = ConnessioneDB
        cm.ExecuteNonQuery()
        cm.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the control code stored by ScriviLicenza and checked by
    ''' VerificaLicenzaSoftwareRivenditore. The VAT number, the converted code, the converted date,
    ''' the VAT number again and the date as text are joined together. Because the date is added
    ''' with &amp;, its text follows the regional settings, so the same inputs give the same code
    ''' only under the same settings.
    ''' </summary>
    Public Function CalcolaCodiceControllo(ByVal CodiceRimozionePubblicita As String, ByVal DataScadenza As Date, ByVal PartitaIva As String) As String

        Dim CodiceTornato As String = ""
        Dim CodiceControlloVerifica As String = ""
        Dim StringaTmp As String = ""
        Dim J As Integer

        StringaTmp = PartitaIva & ConvertiInNumero(CodiceRimozionePubblicita) & ConvertiInNumero(DataScadenza) & PartitaIva & DataScadenza

        For J = 1 To Len(StringaTmp)
            ' + binds tighter than &, so each character appends the decimal text of Asc + 7*J +
            ' 333. For example, "12" gives 49+7+333 = 389, then 50+14+333 = 397, and so "389397".
            ' Every character adds at least three digits, so the result grows with the input.
            CodiceControlloVerifica = CodiceControlloVerifica & Asc(Mid(StringaTmp, J, 1)) + ((J * 7) + 333)
        Next

        CodiceTornato = CodiceControlloVerifica

        Return CodiceTornato

    End Function
#End Region

End Module
