' Fetches a company's credit report from a web service and parses it into shared g_ globals, and
' also holds lookups, formatting and small I/O helpers. ScaricaReportAziendaleWebService needs
' g_PartitaIvaInseritaInConfigurazioni to be set first. Callers then read the outcome from
' g_EsitoRichiestaReportAnagraficiWebService ("Positivo" or "Negativo") and the value globals. The
' other routines reach an Access database through a separate Jet connection or the shared
' ConnessioneDB, post JSON to a notification endpoint, or map e-invoice codes to labels.
Imports System.Data.OleDb
Imports Sollerix.DichiarazioniGenerali
Imports System.Net

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Returns nothing: all results go to globals, and any runtime error is caught by ErrorHandler,
    ''' so callers must check the outcome global rather than expect an exception.
    ''' </summary>
    Public Sub ScaricaReportAziendaleWebService(ByVal PartitaIvaTMP As String)
        On Error GoTo ErrorHandler

        Dim myHttpWebRequest As HttpWebRequest = Nothing
        Dim myHttpWebResponse As HttpWebResponse = Nothing
        Dim SRResponse As IO.Stream
        Dim SRReader As IO.StreamReader = Nothing
        Dim PartitaIvaCriptata As String
        Dim PartitaIvaAziendaLoggatacriptata As String
        Dim StringaJson As String
        Dim Posizione As Integer
        Dim IndiceCarattere As Integer
        Dim PartitaIvaTMP1 As String
        Dim PartitaIvaTMP2 As String

        ' The outputs are reset first, so a "Negativo" exit never leaves values from an earlier
        ' call. g_DataRegistrazionePartitaIva is not reset here and keeps its old value on early
        ' exits.
        g_EsitoRichiestaReportAnagraficiWebService = ""
        g_ValoreUltimaProduzione = ""
        g_Rischio = ""
        g_RischioValore = ""
        g_ValoreRating = ""

        PartitaIvaTMP1 = ""
        PartitaIvaTMP2 = ""

        If Trim(PartitaIvaTMP) = "" Then
            g_EsitoRichiestaReportAnagraficiWebService = "Negativo"

            Return

        End If

        PartitaIvaTMP = Trim(PartitaIvaTMP)

        ' Drops a leading country prefix, so " it01234567890 " becomes "01234567890". At most 11
        ' characters are kept after the prefix.
        If UCase(Mid(PartitaIvaTMP, 1, 2)) = "IT" Then
            PartitaIvaTMP = Mid(PartitaIvaTMP, 3, 11)
        End If

        If Not ControllaPIVA(PartitaIvaTMP) Then
            g_EsitoRichiestaReportAnagraficiWebService = "Negativo"

            Return

        End If

        PartitaIvaTMP1 = PartitaIvaTMP

        ' The request carries two numbers: the one set in configuration and the one being looked
        ' up. Both are encrypted with CriptaPartitaIvaFE before they go into the URL path.
        PartitaIvaTMP2 = g_PartitaIvaInseritaInConfigurazioni

        PartitaIvaCriptata = CriptaPartitaIvaFE(PartitaIvaTMP1)

        PartitaIvaAziendaLoggatacriptata = CriptaPartitaIvaFE(PartitaIvaTMP2)

        myHttpWebRequest = CType(WebRequest.Create("http://data.fatturab2b.it/getreport/" & PartitaIvaAziendaLoggatacriptata & "/" & PartitaIvaCriptata), HttpWebRequest)

        ' GetResponse raises a WebException for error statuses and network failures; On Error
        ' sends these to ErrorHandler, which sets "Negativo".
        myHttpWebResponse = CType(myHttpWebRequest.GetResponse(), HttpWebResponse)

        If myHttpWebResponse.StatusCode = HttpStatusCode.OK Then

            SRResponse = myHttpWebResponse.GetResponseStream()
            SRReader = New System.IO.StreamReader(SRResponse)
            Dim risultato As String = SRReader.ReadToEnd

            If Trim(risultato.ToString) = "" Then
                g_EsitoRichiestaReportAnagraficiWebService = "Negativo"
                SRReader.Close()
                myHttpWebResponse.Close()
                Return
            End If

            ' Parsing is plain substring search on the cleaned text, not JSON deserialisation.
            ' Each key must therefore match the service's exact spacing and quoting.
            StringaJson = PulisciStringaDaCaratteriSpeciali(risultato.ToString)

            Dim DataCostituzioneRicerca As String = "reaInscriptionDate"":"

            ' IndexOf is 0-based and Mid is 1-based. IndexOf+Length+1 is the first character after
            ' the key, and the extra +1 skips the opening quote. For a key found at 100 with
            ' length 21, Mid starts at 123 and takes 10 characters, a dd/mm/yyyy or yyyy-mm-dd
            ' sized date.
            g_DataRegistrazionePartitaIva = Mid(StringaJson, StringaJson.IndexOf(DataCostituzioneRicerca) + DataCostituzioneRicerca.Length + 2, 10)

            If IsDateCris(g_DataRegistrazionePartitaIva) Then
                g_DataRegistrazionePartitaIva = CStr(DateValue(g_DataRegistrazionePartitaIva))
            Else
                g_DataRegistrazionePartitaIva = ""
            End If

            Dim UltimaProduzioneRicerca As String = "latestTurnoverFigure""" & ":{""currency"":""EUR"",""" & "value"":"

            ' If the key is absent, IndexOf returns -1 and Posizione becomes the key length minus
            ' one. That is 47 here, 19 for the risk key and 29 for the credit rating key.
            Posizione = StringaJson.IndexOf(UltimaProduzioneRicerca) + UltimaProduzioneRicerca.Length

            For IndiceCarattere = Posizione To StringaJson.Length - 1
                ' When the start index is 50 or less, the value stays empty and the loop stops.
                ' Because of the -1 case above, this also covers every missing key searched this
                ' way.
                If Not IndiceCarattere > 50 Then
                    g_ValoreUltimaProduzione = ""
                    Exit For
                End If
                ' Copies characters until the closing brace of the turnover object, so the number
                ' is taken whole.
                If Not StringaJson(IndiceCarattere) = "}" Then
                    g_ValoreUltimaProduzione &= StringaJson(IndiceCarattere)
                Else
                    Exit For
                End If
            Next
            g_ValoreUltimaProduzione = PulisciStringaDaCaratteriSpeciali(g_ValoreUltimaProduzione)

            Dim RischioRicerca As String = "commonDescription""" & ":"""

            Posizione = StringaJson.IndexOf(RischioRicerca) + RischioRicerca.Length

            For IndiceCarattere = Posizione To StringaJson.Length - 1
                If Not IndiceCarattere > 50 Then
                    g_Rischio = ""
                    Exit For
                End If
                If Not StringaJson(IndiceCarattere) = "," Then
                    g_Rischio &= StringaJson(IndiceCarattere)
                Else
                    ' The character just before the comma is the closing quote of the string value
                    ' and is cut off. For example, Low Risk" becomes Low Risk.
                    g_Rischio = Mid(g_Rischio, 1, g_Rischio.Length - 1)
                    Exit For
                End If
            Next
            g_Rischio = PulisciStringaDaCaratteriSpeciali(g_Rischio)

            Dim RischioValoreRicerca As String = "creditRating"":{""commonValue"":"""

            Posizione = StringaJson.IndexOf(RischioValoreRicerca) + RischioValoreRicerca.Length

            For IndiceCarattere = Posizione To StringaJson.Length - 1
                If Not IndiceCarattere > 50 Then
                    g_RischioValore = ""
                    Exit For
                End If

                If Not StringaJson(IndiceCarattere) = "," Then
                    g_RischioValore &= StringaJson(IndiceCarattere)
                Else
                    g_RischioValore = Mid(g_RischioValore, 1, g_RischioValore.Length - 1)
                    Exit For
                End If
            Next
            g_RischioValore = PulisciStringaDaCaratteriSpeciali(g_RischioValore)

            ' The rating key includes fixed min and max fields. It only matches when the service
            ' sends them in exactly this order with these values.
            Dim RatingRicerca As String = "providerValue"":{""maxValue"":""100"",""" & "minValue"":""0"",""value"":"""
            Posizione = StringaJson.IndexOf(RatingRicerca)
            ' A missing key sets Posizione to the string length, so the loop does not run and
            ' g_ValoreRating stays empty.
            If Posizione < 0 Then Posizione = StringaJson.Length Else Posizione += RatingRicerca.Length

            For IndiceCarattere = Posizione To StringaJson.Length - 1
                If Not IndiceCarattere > 50 Then
                    g_ValoreRating = ""
                    Exit For
                End If
                If Not StringaJson(IndiceCarattere) = "," Then
                    g_ValoreRating &= StringaJson(IndiceCarattere)
                Else
                    ' Two characters are dropped here rather than one, for text such as 72"} where
                    ' the value closes its object before the comma.
                    g_ValoreRating = Mid(g_ValoreRating, 1, g_ValoreRating.Length - 2)
                    Exit For
                End If
            Next
            g_ValoreRating = PulisciStringaDaCaratteriSpeciali(g_ValoreRating)

            ' "Positivo" only means the body was non-empty and parsing raised no error; any single
            ' value may still be empty.
            g_EsitoRichiestaReportAnagraficiWebService = "Positivo"

        Else
            g_EsitoRichiestaReportAnagraficiWebService = "Negativo"
        End If

        ' Reached only on the normal path. The early return for an empty body closes both objects
        ' itself.
        If Not SRReader Is Nothing Then SRReader.Close()
        If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()
        On Error GoTo 0
        Exit Sub

' SRReader and myHttpWebResponse may still be Nothing if the error came before they were assigned,
' hence the checks.
ErrorHandler:
        g_EsitoRichiestaReportAnagraficiWebService = "Negativo"
        If Not SRReader Is Nothing Then SRReader.Close()
        If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Only the three literal numbers in the Case list get True, compared exactly without trimming
    ''' or prefix removal. Everything is forced to False after the fixed cutoff below.
    ''' </summary>
    Public Function PartitaIvaAbilitataAScaricareReportCreditSafe(ByVal PartitaIvaTMP As String) As Boolean
        PartitaIvaAbilitataAScaricareReportCreditSafe = False

        Select Case PartitaIvaTMP
            Case "01234567890"
                PartitaIvaAbilitataAScaricareReportCreditSafe = True

            Case "09876543210"
                PartitaIvaAbilitataAScaricareReportCreditSafe = True

            Case "01111111111"
                PartitaIvaAbilitataAScaricareReportCreditSafe = True

            Case Else
                PartitaIvaAbilitataAScaricareReportCreditSafe = False

        End Select

        ' CDate parses the literal using the current culture's date format.
        If Now.Date > CDate("31/12/2023") Then
            PartitaIvaAbilitataAScaricareReportCreditSafe = False
        End If
    End Function

    ''' <summary>
    ''' Maps FatturaPA TipoDocumento codes to Italian labels, with several codes sharing one label.
    ''' Unknown codes, including lower-case ones, return "".
    ''' </summary>
    Public Function TrovaTipoDocumentoXML(ByVal TipoTMP As String) As String
        TrovaTipoDocumentoXML = ""

        Select Case TipoTMP

            Case "TD01", "TD07"
                TrovaTipoDocumentoXML = "fattura"

            Case "TD02"
                TrovaTipoDocumentoXML = "acconto/anticipo su fattura"

            Case "TD03"
                TrovaTipoDocumentoXML = "acconto/anticipo su parcella"

            Case "TD04", "TD08"
                TrovaTipoDocumentoXML = "nota di credito"

            Case "TD05", "TD09"
                TrovaTipoDocumentoXML = "nota di debito"

            Case "TD06"
                TrovaTipoDocumentoXML = "parcella"

            Case "TD16", "TD17", "TD18", "TD19"
                TrovaTipoDocumentoXML = "integrazione fattura"

            Case "TD22", "TD23"
                TrovaTipoDocumentoXML = "estrazione deposito IVA"

            Case "TD24", "TD25"
                TrovaTipoDocumentoXML = "fattura differita"

            Case Else

        End Select
    End Function


    ''' <summary>
    ''' Tests whether a file exists and no other process holds it open. Only the exclusive ReadWrite
    ''' open below can succeed under that condition.
    ''' </summary>
    Public Function FileFree(ByVal nomefile As String) As Boolean

        If IO.File.Exists(nomefile) Then
            Try

                ' FileShare.None makes the open fail if any other handle is open on the file, and
                ' the catch turns that into False. A file without write permission also gives
                ' False.
                Dim x As New IO.FileStream(nomefile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                x.Close()
                FileFree = True

            Catch ex As Exception
                FileFree = False

                Exit Function

            End Try
        Else
            FileFree = False
        End If

    End Function

    ''' <summary>
    ''' Sends a POST with the service ticket data and returns the raw response body. There is no
    ''' error handler, so a WebException from a failed request reaches the caller.
    ''' </summary>
    Public Function InviaNotificaPushApp(ByVal IndiceSchedaTMP As String, ByVal IndiceClienteTMP As String, ByVal DataSchedaTMP As String, ByVal OraSchedaTMP As String, ByVal IncaricatoTMP As String) As String

        Dim request As Net.WebRequest = Net.WebRequest.Create("https://cloud.gestionale.example/v1/notifiche")

        Dim responseBody As String = ""


        Dim StringaJson As String
        ' Only NomeTecnico goes through JsonConvert.ToString, which escapes it and adds its
        ' quotes. The other values are placed between literal quotes as they are, so they must not
        ' contain quotes or backslashes.
        StringaJson = "{" & Chr(34) & "PartitaIva" & Chr(34) & ": " & Chr(34) & g_PartitaIvaInseritaInConfigurazioni & Chr(34) & "," & _
                         Chr(34) & "IndiceSchedaAssistenza" & Chr(34) & ": " & Chr(34) & IndiceSchedaTMP & Chr(34) & "," & _
                         Chr(34) & "IndiceCliente" & Chr(34) & ": " & Chr(34) & IndiceClienteTMP & Chr(34) & "," & _
                         Chr(34) & "Data" & Chr(34) & ": " & Chr(34) & DataSchedaTMP & Chr(34) & "," & _
                         Chr(34) & "Ora" & Chr(34) & ": " & Chr(34) & OraSchedaTMP & Chr(34) & "," & _
                         Chr(34) & "NomeSoftware" & Chr(34) & ": " & Chr(34) & "Sollerix" & Chr(34) & "," & _
                         Chr(34) & "NomeTecnico" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(IncaricatoTMP) & _
                        "}"

        Dim ByteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(StringaJson)
        request.ContentType = "application/json"
        request.Method = "POST"
        ' ContentLength is the UTF-8 byte count, not the character count, so accented names are
        ' sized correctly.
        request.ContentLength = ByteArray.Length
        request.Headers.Add("Authorization", "Bearer <API_TOKEN>")
        Using dataStream As IO.Stream = request.GetRequestStream()
            dataStream.Write(ByteArray, 0, ByteArray.Length)
            dataStream.Close()
        End Using
        ' The method's return value is set only inside this block.
        Using response As Net.WebResponse = request.GetResponse()
            Using responseStream As IO.Stream = response.GetResponseStream
                Using reader As New IO.StreamReader(responseStream)
                    responseBody = reader.ReadToEnd
                    InviaNotificaPushApp = responseBody.ToString
                End Using
            End Using
            response.Close()
        End Using

    End Function

    ''' <summary>
    ''' Builds yyyy-MM-dd. Format "00" pads month 3 and day 5 to "03" and "05".
    ''' </summary>
    Public Function TrasformaDataPerJson(ByVal DataTMP As Date) As String

        If Not IsDateCris(DataTMP) Then
            TrasformaDataPerJson = ""
            Exit Function
        End If

        TrasformaDataPerJson = CStr(DataTMP.Year) & "-" & Format(DataTMP.Month, "00") & "-" & Format(DataTMP.Day, "00")
    End Function

    ''' <summary>
    ''' Same checks as TrasformaDataPerJson, but yields dd/MM/yyyy.
    ''' </summary>
    Public Function TrasformaDataDaJsonANormale(ByVal DataTMP As Date) As String

        If Not IsDateCris(DataTMP) Then
            TrasformaDataDaJsonANormale = ""
            Exit Function
        End If

        TrasformaDataDaJsonANormale = Format(DataTMP.Day, "00") & "/" & Format(DataTMP.Month, "00") & "/" & CStr(DataTMP.Year)
    End Function

    ''' <summary>
    ''' Counts orders in the NSO database for the current 2C user, optionally limited by date bounds
    ''' passed as strings and converted by Jet's datevalue. Returns 0 when nothing matches.
    ''' </summary>
    Public Function NumeroOrdiniNSO(ByVal DalTMP As String, ByVal AlTMP As String) As Integer
        Dim MyCommand As New OleDbCommand
        Dim MyConnessione As New OleDbConnection
        Dim AppoggioReader As OleDbDataReader
        Dim OggiTMP As String

        NumeroOrdiniNSO = 0

        MyConnessione.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBNSOSollerix & ";Jet OLEDB:Database Password=<DB_PASSWORD>"

        Try
        MyConnessione.Open()

        OggiTMP = "Select count(Indice) as NumeroRecord From TabellaOrdiniRicevuti WHERE CodiceUtente2C = ? "
        ' OleDb binds "?" placeholders by position, so parameters must be added in the order the
        ' placeholders appear. The user code is always first.
        MyCommand.Parameters.AddWithValue("?", g_CodiceCliente2CSolution & "")

        ' The three branches exclude each other. With both bounds empty, only the user filter
        ' applies.
        If Not DalTMP = "" And Not AlTMP = "" Then
            OggiTMP = OggiTMP & " and DataOrdine >= datevalue( ?) and DataOrdine <= datevalue( ?) "
            MyCommand.Parameters.AddWithValue("?", DalTMP)
            MyCommand.Parameters.AddWithValue("?", AlTMP)
        End If

        If Not DalTMP = "" And AlTMP = "" Then
            OggiTMP = OggiTMP & " and DataOrdine >= datevalue( ?) "
            MyCommand.Parameters.AddWithValue("?", DalTMP)
        End If

        If DalTMP = "" And Not AlTMP = "" Then
            OggiTMP = OggiTMP & " and DataOrdine <= datevalue( ?) "
            MyCommand.Parameters.AddWithValue("?", AlTMP)
        End If


        MyCommand.CommandText = OggiTMP
        MyCommand.Connection = MyConnessione

        AppoggioReader = MyCommand.ExecuteReader

        ' COUNT always yields one row, so HasRows and the DBNull check are defensive.
        If AppoggioReader.HasRows Then

            AppoggioReader.Read()

            If Not IsDBNull(AppoggioReader("NumeroRecord")) Then
                NumeroOrdiniNSO = CInt(AppoggioReader("NumeroRecord"))
            End If

        End If

        AppoggioReader.Close()

        Finally
            ' Finally closes the connection even when Open or the query fails, while the exception
            ' still reaches the caller.
            MyConnessione.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads CodiceRimozionePubblicita from the first row of TabellaConfigurazioni with an index
    ''' above 0. Returns "" if there are no rows or the field is null.
    ''' </summary>
    Public Function TrovaCodiceLicenzaInConfigurazioni() As String

        Dim RichiestaDocumento As OleDbCommand = New OleDbCommand
        Dim SelezioneDocumento As String
        Dim AppoggioReader As OleDbDataReader

        TrovaCodiceLicenzaInConfigurazioni = ""

        SelezioneDocumento = "Select * from TabellaConfigurazioni where indice > 0"

        RichiestaDocumento.CommandText = SelezioneDocumento

        ' Uses the shared ConnessioneDB, which must already be open; this method neither opens nor
        ' closes it.
        RichiestaDocumento.Connection = ConnessioneDB

        AppoggioReader = RichiestaDocumento.ExecuteReader()

        If AppoggioReader.HasRows Then

            AppoggioReader.Read()

            If Not IsDBNull(AppoggioReader("CodiceRimozionePubblicita")) Then
                TrovaCodiceLicenzaInConfigurazioni = CStr(AppoggioReader("CodiceRimozionePubblicita"))
            Else
                TrovaCodiceLicenzaInConfigurazioni = ""

            End If

        End If

        AppoggioReader.Close()
    End Function

    ''' <summary>
    ''' The count is delivered through g_NumeroUtentiCollegatiDB, not through the function's return
    ''' value.
    ''' </summary>
    Public Function NumeroUtentiCollegatiADBAccess() As Integer
        On Error Resume Next

        Dim NumUser As Integer
        Dim arrUsers(1) As String

        ' On Error Resume Next means that if LDBUser_GetUsers fails, NumUser keeps its initial 0,
        ' and 0 is written to the global.
        NumUser = LDBUser_GetUsers(arrUsers, DBPath, 8)

        g_NumeroUtentiCollegatiDB = NumUser
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Extracts the VAT nature code from a class description by its first four characters.
    ''' </summary>
    Public Function TrovaNaturaClasseIva(ByVal ClasseIvaTMP As String) As String
        TrovaNaturaClasseIva = ""

        ' Single-level codes are recognised only when followed by " -", as in "N2 - esente", which
        ' gives "N2". A bare "N2" falls to Case Else and returns "". Sub-codes such as "n3.2 ..."
        ' are matched case-insensitively.
        Select Case UCase(Left(ClasseIvaTMP, 4))
            Case ""
                TrovaNaturaClasseIva = ""
            Case "N1 -"
                TrovaNaturaClasseIva = "N1"

            Case "N2 -"
                TrovaNaturaClasseIva = "N2"

            Case "N2.1"
                TrovaNaturaClasseIva = "N2.1"

            Case "N2.2"
                TrovaNaturaClasseIva = "N2.2"

            Case "N3 -"
                TrovaNaturaClasseIva = "N3"

            Case "N3.1"
                TrovaNaturaClasseIva = "N3.1"

            Case "N3.2"
                TrovaNaturaClasseIva = "N3.2"

            Case "N3.3"
                TrovaNaturaClasseIva = "N3.3"

            Case "N3.4"
                TrovaNaturaClasseIva = "N3.4"

            Case "N3.5"
                TrovaNaturaClasseIva = "N3.5"

            Case "N3.6"
                TrovaNaturaClasseIva = "N3.6"

            Case "N4 -"
                TrovaNaturaClasseIva = "N4"

            Case "N5 -"
                TrovaNaturaClasseIva = "N5"

            Case "N6 -"
                TrovaNaturaClasseIva = "N6"

            Case "N6.1"
                TrovaNaturaClasseIva = "N6.1"

            Case "N6.2"
                TrovaNaturaClasseIva = "N6.2"

            Case "N6.3"
                TrovaNaturaClasseIva = "N6.3"

            Case "N6.4"
                TrovaNaturaClasseIva = "N6.4"

            Case "N6.5"
                TrovaNaturaClasseIva = "N6.5"

            Case "N6.6"
                TrovaNaturaClasseIva = "N6.6"

            Case "N6.7"
                TrovaNaturaClasseIva = "N6.7"

            Case "N6.8"
                TrovaNaturaClasseIva = "N6.8"

            Case "N6.9"
                TrovaNaturaClasseIva = "N6.9"

            Case "N7 -"
                TrovaNaturaClasseIva = "N7"

            Case Else
                TrovaNaturaClasseIva = ""


        End Select
    End Function

End Module
