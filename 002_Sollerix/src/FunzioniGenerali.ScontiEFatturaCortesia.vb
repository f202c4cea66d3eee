' Groups helpers that work with the program's shared database connection and related services: an
' open balance read from the deadlines table, a yearly count of e-invoices kept in a separate Jet
' database, parsing of discount texts written as percentages joined by "+", a JSON POST for a
' courtesy invoice, and a test on document type codes. The balance query writes its SQL into the
' shared g_Comando and runs on ConnessioneDB, so that connection must already be open. The three
' discount functions scan the text the same way, cutting a piece at each "+" and at the last
' character, and differ only in what they do with each piece. The count and the POST use their own
' connection or request instead of ConnessioneDB.
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Text

Partial Module FunzioniGenerali


    ''' <summary>
    ''' Returns the open balance of anagrafica IndiceAnagraficaTMP from TabellaScadenze and ignores
    ''' the deadlines of document IndiceDocumento. The balance is the unpaid residue on Avere rows
    ''' minus the unpaid residue on Dare rows. For example, 300 on Avere and 500 on Dare give -200.
    ''' A query that fails shows its error and returns NaN, not a balance.
    ''' </summary>
    Public Function SaldoPrecedenteAnagrafica(IndiceDocumento As Long, CodiceAnagraficaTMP As String, IndiceAnagraficaTMP As Long, TipoSaldoTMP As String) As Double

        ' Any failure from here on jumps to ErroreSaldo, so a partly built sum is never returned
        ' on that path.
        On Error GoTo ErroreSaldo

        Dim cmd As New OleDbCommand
        Dim rec As OleDb.OleDbDataReader = Nothing
        Dim ImportoDocumentoTMP As Double = 0
        Dim ImportoPagatoTMP As Double = 0
        Dim RestoTMP As Double = 0

        ' Both indices are concatenated into the SQL as numbers. SUM over no matching rows still
        ' gives one row whose value is NULL, and the IsDBNull check then leaves the total at 0.
        g_Comando = "Select SUM(ResiduoDaPagare) as SommaAvere FROM TabellaScadenze where Avere > 0 and IndiceDocumentoAssociato <> " & IndiceDocumento & " and IndiceAnagrafica = " & IndiceAnagraficaTMP
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        rec = cmd.ExecuteReader()
        If rec.HasRows Then
            rec.Read()
            If Not IsDBNull(rec!SommaAvere) Then
                ImportoPagatoTMP = rec!SommaAvere
            End If
        End If
        ' The reader must be closed before cmd runs again, because the connection serves one open
        ' reader at a time.
        rec.Close()

        g_Comando = "Select SUM(ResiduoDaPagare) as SommaDare FROM TabellaScadenze where Dare > 0 and IndiceDocumentoAssociato <> " & IndiceDocumento & " and IndiceAnagrafica = " & IndiceAnagraficaTMP
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        rec = cmd.ExecuteReader()
        If rec.HasRows Then
            rec.Read()
            If Not IsDBNull(rec!SommaDare) Then
                ImportoDocumentoTMP = rec!SommaDare
            End If
        End If
        rec.Close()

        ' ImportoPagatoTMP holds the Avere residue and ImportoDocumentoTMP the Dare residue, so a
        ' positive result means more unpaid residue on Avere rows.
        RestoTMP = ImportoPagatoTMP - ImportoDocumentoTMP
        SaldoPrecedenteAnagrafica = RestoTMP

        ' The handler is reset and the function left here, so the normal path never runs into the
        ' error block below.
        On Error GoTo 0
        Exit Function

ErroreSaldo:
        ' The reader is closed, as above, so that later queries on the connection still run.
        If rec IsNot Nothing Then rec.Close()
        MsgBox("Impossibile calcolare il saldo precedente: " & Err.Description, MsgBoxStyle.Critical)
        SaldoPrecedenteAnagrafica = Double.NaN

    End Function

    ''' <summary>
    ''' Counts the records of year Anno for user CodiceCliente2C in both TabellaFEInviate and
    ''' TabellaFERicevute of the separate database at g_PercorsoDBFESollerix, and returns their sum.
    ''' Exceptions are not caught and reach the caller.
    ''' </summary>
    Public Function CalcolaFEConservateAnno(Anno As Integer, CodiceCliente2C As String, PartitaIva As String) As Integer

        Dim ConnessioneDBSollerixFE As New OleDbConnection
        Dim CmdSollerixFE As New OleDbCommand
        Dim RecSolleRixFE As OleDb.OleDbDataReader = Nothing
        Dim ComandoSollerixFE As String
        Dim SommaFE As Integer = 0

        ' The Jet 4.0 provider opens the database file whose path is held in
        ' g_PercorsoDBFESollerix.
        ConnessioneDBSollerixFE.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & g_PercorsoDBFESollerix & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

        Try
        ConnessioneDBSollerixFE.Open()

        ' The year is concatenated as an integer, while the user code is bound to the ?
        ' placeholder; OleDb binds parameters by position, so the name given to AddWithValue does
        ' not matter.
        ComandoSollerixFE = "Select Count(*) as SommaRecord FROM TabellaFEInviate WHERE Year(DataSdi) = " & Anno & " and CodiceUtente2C = ?"
        CmdSollerixFE.CommandText() = ComandoSollerixFE
        CmdSollerixFE.Connection() = ConnessioneDBSollerixFE
        ' The same command is reused for both tables, so its parameters are cleared first; without
        ' this the second query would carry two values for its one placeholder.
        CmdSollerixFE.Parameters.Clear()
        CmdSollerixFE.Parameters.AddWithValue("@CodiceUtente2C", If(CodiceCliente2C, ""))
        RecSolleRixFE = CmdSollerixFE.ExecuteReader
        If RecSolleRixFE.HasRows Then
            RecSolleRixFE.Read()
            ' Count(*) without grouping yields exactly one row, so this read always finds a value;
            ' the second table's count is added to it below.
            SommaFE = RecSolleRixFE!SommaRecord
        End If
        RecSolleRixFE.Close()

        ComandoSollerixFE = "Select Count(*) as SommaRecord FROM TabellaFERicevute WHERE Year(DataSdi) = " & Anno & " and CodiceUtente2C = ?"
        CmdSollerixFE.CommandText() = ComandoSollerixFE
        CmdSollerixFE.Connection() = ConnessioneDBSollerixFE
        CmdSollerixFE.Parameters.Clear()
        CmdSollerixFE.Parameters.AddWithValue("@CodiceUtente2C", If(CodiceCliente2C, ""))
        RecSolleRixFE = CmdSollerixFE.ExecuteReader
        If RecSolleRixFE.HasRows Then
            RecSolleRixFE.Read()
            SommaFE += RecSolleRixFE!SommaRecord
        End If
        RecSolleRixFE.Close()

        Finally
            ' Runs whether or not a query threw: the reader and the connection are closed, and any
            ' exception then goes on to the caller.
            If RecSolleRixFE IsNot Nothing Then RecSolleRixFE.Close()
            ConnessioneDBSollerixFE.Close()
        End Try

        CalcolaFEConservateAnno = SommaFE

    End Function

    ''' <summary>
    ''' Returns the discount at position NumeroPosizioneSconto in a "+" list, or 0 when the text is
    ''' blank or has fewer pieces. For "10+5" and position 2: the "+" at index 3 ends piece 1 and
    ''' sets the previous position to 3, then index 4, the last, ends piece 2, and Mid(text, 4, 1)
    ''' gives "5" for ConvertiInNumero.
    ''' </summary>
    Public Function ValorePercentualeScontoDaTesto(TestoTMP As String, NumeroPosizioneSconto As Integer) As Double

        Dim IndiceTMP As Integer
        Dim ContaSegni As Integer = 0
        Dim PosizioneSegnoTMPPrec As Integer
        Dim RestituisciValoreTMP As Double = 0

        If Trim(TestoTMP) <> "" Then
            If TestoTMP Like "*+*" Then
                RestituisciValoreTMP = 0
                PosizioneSegnoTMPPrec = 0
                For IndiceTMP = 1 To TestoTMP.Length
                    ' A text that ends in "+" counts that last "+" once. Each piece runs from just
                    ' after the previous "+" through the current character, so every piece but the
                    ' last carries its trailing "+" into ConvertiInNumero.
                    If Mid(TestoTMP, IndiceTMP, 1) = "+" Or IndiceTMP = TestoTMP.Length Then
                        ContaSegni += 1
                        If NumeroPosizioneSconto = ContaSegni Then
                            RestituisciValoreTMP = ConvertiInNumero(Mid(TestoTMP, PosizioneSegnoTMPPrec + 1, IndiceTMP - PosizioneSegnoTMPPrec))
                            Exit For
                        End If
                        PosizioneSegnoTMPPrec = IndiceTMP
                    End If
                Next IndiceTMP
            Else
                ' Without any "+" the text is one discount, so only position 1 has a value.
                If NumeroPosizioneSconto > 1 Then
                    RestituisciValoreTMP = 0
                Else
                    RestituisciValoreTMP = ConvertiInNumero(TestoTMP)
                End If
            End If
        End If

        Return RestituisciValoreTMP

    End Function

    ''' <summary>
    ''' Combines the discounts in sequence, each applied to what the earlier ones left: for "10+5"
    ''' the total is first 10, then 10 + (100 - 10) * 5 / 100 = 14.5, not 15. A text with no "+" is
    ''' read as one value, and a blank one gives 0.
    ''' </summary>
    Public Function CalcolaValorePercentualeDaTesto(TestoTMP As String) As Double

        Dim IndiceTMP As Integer
        Dim PosizioneSegnoTMPPrec As Integer
        Dim ValorePercentualeTMPTotale As Double
        Dim ValorePercentualeTMP As Double

        If Trim(TestoTMP) <> "" Then
            If TestoTMP Like "*+*" Then
                CalcolaValorePercentualeDaTesto = 0
                PosizioneSegnoTMPPrec = 0
                ValorePercentualeTMPTotale = 0
                For IndiceTMP = 1 To TestoTMP.Length
                    If Mid(TestoTMP, IndiceTMP, 1) = "+" Or IndiceTMP = TestoTMP.Length Then
                        ValorePercentualeTMP = ConvertiInNumero(Mid(TestoTMP, PosizioneSegnoTMPPrec + 1, IndiceTMP - PosizioneSegnoTMPPrec))
                        ValorePercentualeTMPTotale += (100 - ValorePercentualeTMPTotale) * ValorePercentualeTMP / 100
                        PosizioneSegnoTMPPrec = IndiceTMP
                    End If
                Next IndiceTMP
                CalcolaValorePercentualeDaTesto = ValorePercentualeTMPTotale
            Else
                CalcolaValorePercentualeDaTesto = ConvertiInNumero(TestoTMP)
            End If
        Else
            CalcolaValorePercentualeDaTesto = 0
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the discount text from its pieces, keeping only values above zero joined by "+": if
    ''' the pieces of "10+0+5" read as 10, 0 and 5, the result is "10+5". Each Double becomes text
    ''' by Visual Basic's implicit conversion, which follows the current culture. A text without "+"
    ''' is converted whole, so a lone zero is kept.
    ''' </summary>
    Public Function PulisciStringaCampoScontoTEXT(TestoTMP As String) As String

        Dim IndiceTMP As Integer
        Dim PosizioneSegnoTMPPrec As Integer
        Dim ValorePercentualeTMP As Double

        PulisciStringaCampoScontoTEXT = ""
        If Trim(TestoTMP) <> "" Then
            If TestoTMP Like "*+*" Then
                PosizioneSegnoTMPPrec = 0
                For IndiceTMP = 1 To TestoTMP.Length
                    If Mid(TestoTMP, IndiceTMP, 1) = "+" Or IndiceTMP = TestoTMP.Length Then
                        ValorePercentualeTMP = ConvertiInNumero(Mid(TestoTMP, PosizioneSegnoTMPPrec + 1, IndiceTMP - PosizioneSegnoTMPPrec))
                        If ValorePercentualeTMP > 0 Then
                            If PulisciStringaCampoScontoTEXT <> "" Then
                                PulisciStringaCampoScontoTEXT += "+" & ValorePercentualeTMP
                            Else
                                PulisciStringaCampoScontoTEXT = ValorePercentualeTMP
                            End If
                        End If
                        PosizioneSegnoTMPPrec = IndiceTMP
                    End If
                Next IndiceTMP
            Else
                PulisciStringaCampoScontoTEXT = ConvertiInNumero(TestoTMP)
            End If
        Else
            PulisciStringaCampoScontoTEXT = ""
        End If

    End Function

    Public Sub InviaFatturaDiCortesiaTramiteEmail(IDFattura As String, RagioneSocialeMittente As String, PartitaIvaMittente As String, RagioneSocialeDestinatario As String, PartitaIvaDestinatario As String, CodiceFiscaleDestinatario As String, EmailDestinatario As String, DescrizioneFattura As String, NomeSoftware As String)

        ' Any failure, from building the request to reading the reply, is passed over and the next
        ' statement runs, so the caller gets neither an error nor a result.
        On Error Resume Next

        ' ServicePointManager settings are process-wide and apply to every later web request of
        ' the program, not only to this one.
        System.Net.ServicePointManager.Expect100Continue = True
        System.Net.ServicePointManager.SecurityProtocol = CType(3072, System.Net.SecurityProtocolType)
        Dim post_data As [Array]
        Dim request_stream As Stream
        Dim response As WebResponse
        Dim result As String
        Dim parameters As String
        Dim sendToAddress As String = "https://api.fatturab2b.net/v1/emails"
        Dim request As HttpWebRequest = WebRequest.Create(sendToAddress)

        ' Field values are written as JSON strings. The two company names go through
        ' PulisciStringaPerWeb first.
        parameters = "{" & Chr(34) & "IdSdiFattura" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(IDFattura) & "," _
        & Chr(34) & "RagioneSocialeMittente" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(PulisciStringaPerWeb(RagioneSocialeMittente)) & "," _
        & Chr(34) & "PartitaIvaMittente" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(PartitaIvaMittente) & "," _
        & Chr(34) & "RagioneSocialeDestinatario" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(PulisciStringaPerWeb(CalcolaMaxDimensione(RagioneSocialeDestinatario, 200))) & "," _
        & Chr(34) & "PartitaIvaDestinatario" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(PartitaIvaDestinatario) & "," _
        & Chr(34) & "CodiceFiscaleDestinatario" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(CodiceFiscaleDestinatario) & "," _
        & Chr(34) & "EmailDestinatario" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(EmailDestinatario) & "," _
        & Chr(34) & "DescrizioneFattura" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(DescrizioneFattura) & "," _
        & Chr(34) & "NomeSoftware" & Chr(34) & ": " & Newtonsoft.Json.JsonConvert.ToString(NomeSoftware) & "}"

        ' ContentLength takes the byte count of the UTF-8 body, which exceeds the character count
        ' when a value holds accented letters.
        post_data = Encoding.UTF8.GetBytes(parameters)
        request.ContentType = "application/json"
        request.Method = "POST"
        request.ContentLength = post_data.Length
        request.Headers.Add("Authorization", "Secret YOUR_API_SECRET")
        ' The body must be written and the stream closed before GetResponse sends the request and
        ' waits for the reply.
        request_stream = request.GetRequestStream()
        request_stream.Write(post_data, 0, post_data.Length)
        request_stream.Close()
        response = request.GetResponse()
        Using sr As New StreamReader(response.GetResponseStream())
            result = sr.ReadToEnd
        End Using
        ' Closing the response frees the connection for later requests.
        response.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns True only for the exact codes TD17, TD18, TD19, TD22 and TD23; any other text gives
    ''' False.
    ''' </summary>
    Public Function DocumentoIntegrazione(TipoDocumentoTMP As String) As Boolean

        Select Case TipoDocumentoTMP
            Case "TD17", "TD18", "TD19", "TD22", "TD23"
                DocumentoIntegrazione = True
            Case Else
                DocumentoIntegrazione = False
        End Select

    End Function

End Module
