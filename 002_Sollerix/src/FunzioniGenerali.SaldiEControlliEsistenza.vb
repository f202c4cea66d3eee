' Keeps article stock figures current and answers the yes/no and lookup questions other code asks
' about articles, documents, warehouses, units and VAT codes. AggiornaSaldoArticolo sums an
' article's movement rows into overall and per-warehouse balances and open order quantities, then
' writes them back to TabellaArticoli and TabellaMagazziniAssociataArticoli. The Creati… and
' IvaAssociataAdAnagrafica functions run one or more existence queries on the shared ConnessioneDB
' and return True on the first hit. The Esistenza… functions scan in-memory code arrays or query a
' table, and the Trova… functions map between article code, index and description. Each reader is
' closed before the next command runs on the same connection, and only AggiornaSaldoArticolo and
' the two code-based Trova lookups pass their SQL through TraduciQueryPerSQL when
' g_ArchivioinCloud is set.
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms


Partial Module FunzioniGenerali

    ''' <summary>
    ''' Recomputes an article's stock from its movement rows and stores the results. It returns
    ''' nothing, but it updates two tables and sets g_SaldoArticoloDopoRiallineamento. ConnessioneDB
    ''' must already be open.
    ''' </summary>
    Public Sub AggiornaSaldoArticolo(ByVal CodiceArticoloTMP As String, ByVal CodiceMagazzinoTMP As String)

        Dim TotaleCaricoTMP As Double
        Dim TotaleScaricoTMP As Double
        Dim TotaleCaricoMagazzinoTMP As Double
        Dim TotaleScaricoMagazzinoTMP As Double
        Dim TotaleOrdinatoPerClienteTMP As Double
        Dim TotaleOrdinatoAFornitoreTMP As Double
        Dim TotaleImpegnatoTMP As Double
        Dim TotaleImpegnatoMagazzinoTMP As Double
        Dim SaldoTMP As Double
        Dim SaldoMagazzinoTMP As Double
        Dim Comando As New OleDbCommand
        Dim TestoQuery As String
        Dim RisultatoQuery As OleDbDataReader

        ' Every total starts at zero, so a Null sum or a switched-off committed-stock setting
        ' leaves that term out of the balance.
        TotaleCaricoTMP = 0
        TotaleScaricoTMP = 0
        TotaleCaricoMagazzinoTMP = 0
        TotaleScaricoMagazzinoTMP = 0
        TotaleOrdinatoPerClienteTMP = 0
        TotaleOrdinatoAFornitoreTMP = 0
        TotaleImpegnatoTMP = 0
        TotaleImpegnatoMagazzinoTMP = 0
        SaldoTMP = 0
        SaldoMagazzinoTMP = 0

        ' This is a single aggregate query with no GROUP BY, so it yields one row even for an
        ' article with no movements, with Null sums. The plain sums cover all warehouses, and the
        ' IIF sums count only rows of the given warehouse. The open ordered quantity is the total
        ' ordered minus TotaleEvasi on rows where an order quantity is positive. For example,
        ' customer-order rows of 10 (4 shipped) and 5 (Null shipped) give 15 - 4 = 11.
        TestoQuery = "Select SUM(Carica) as TotaleCarico, SUM(Scarica) as TotaleScarico, " & _
                        "SUM(Impegna) as TotaleImpegnati," & _
                        "SUM(IIF(CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "', Carica, 0)) as TotaleCaricoMagazzino, " & _
                        "SUM(IIF(CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "', Scarica, 0)) as TotaleScaricoMagazzino, " & _
                        "SUM(IIF(CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "', Impegna, 0)) as TotaleImpegnatiMagazzino, " & _
                        "SUM(IIF(ISNULL([OrdinaPerCliente]),0,[OrdinaPerCliente])) - SUM(IIF(OrdinaPerCliente > 0, IIF(ISNULL([TotaleEvasi]),0,[TotaleEvasi]), 0)) as TotaleOrdinatiPerCliente, " & _
                        "SUM(IIF(ISNULL([OrdinaAFornitore]),0,[OrdinaAFornitore])) - SUM(IIF(OrdinaAFornitore > 0, IIF(ISNULL([TotaleEvasi]),0,[TotaleEvasi]), 0)) as TotaleOrdinatiAFornitore " & _
                        "From TabellaMovimentiArticoli where Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "' "

        ' The same text serves both back ends: when the archive is in the cloud, it is rewritten
        ' into SQL Server syntax before it runs.
        If g_ArchivioinCloud = True Then TestoQuery = TraduciQueryPerSQL(TestoQuery)
        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB

        RisultatoQuery = Comando.ExecuteReader
        If RisultatoQuery.HasRows = True Then

            ' Only one row can come back from the aggregate, so a single Read is enough.
            RisultatoQuery.Read()

            If IsDBNull(RisultatoQuery("TotaleCarico")) = False Then
                TotaleCaricoTMP = RisultatoQuery("TotaleCarico")
            Else
                TotaleCaricoTMP = 0
            End If
            If IsDBNull(RisultatoQuery("TotaleScarico")) = False Then
                TotaleScaricoTMP = RisultatoQuery("TotaleScarico")
            Else
                TotaleScaricoTMP = 0
            End If
            If IsDBNull(RisultatoQuery("TotaleCaricoMagazzino")) = False Then
                TotaleCaricoMagazzinoTMP = RisultatoQuery("TotaleCaricoMagazzino")
            Else
                TotaleCaricoMagazzinoTMP = 0
            End If
            If IsDBNull(RisultatoQuery("TotaleScaricoMagazzino")) = False Then
                TotaleScaricoMagazzinoTMP = RisultatoQuery("TotaleScaricoMagazzino")
            Else
                TotaleScaricoMagazzinoTMP = 0
            End If
            If IsDBNull(RisultatoQuery("TotaleOrdinatiPerCliente")) = False Then
                TotaleOrdinatoPerClienteTMP = RisultatoQuery("TotaleOrdinatiPerCliente")
            Else
                TotaleOrdinatoPerClienteTMP = 0
            End If
            If IsDBNull(RisultatoQuery("TotaleOrdinatiAFornitore")) = False Then
                TotaleOrdinatoAFornitoreTMP = RisultatoQuery("TotaleOrdinatiAFornitore")
            Else
                TotaleOrdinatoAFornitoreTMP = 0
            End If
            ' Committed sums are read only when committed-stock handling is on; otherwise both
            ' stay zero and the balance is simply load minus unload.
            If g_GestioneImpegnato = True Then
                If IsDBNull(RisultatoQuery("TotaleImpegnati")) = False Then
                    TotaleImpegnatoTMP = RisultatoQuery("TotaleImpegnati")
                Else
                    TotaleImpegnatoTMP = 0
                End If
                If IsDBNull(RisultatoQuery("TotaleImpegnatiMagazzino")) = False Then
                    TotaleImpegnatoMagazzinoTMP = RisultatoQuery("TotaleImpegnatiMagazzino")
                Else
                    TotaleImpegnatoMagazzinoTMP = 0
                End If
            End If
        End If
        RisultatoQuery.Close()

        ' The balance is load minus unload, minus committed stock when that handling is on.
        ' FormatNumber rounds it to g_DecimaliQta decimals, and the result is converted back to
        ' Double. For example, load 12.5, unload 4 and committed 3 give 5.5, or 8.5 without
        ' committed handling.
        If g_GestioneImpegnato = True Then
            SaldoTMP = FormatNumber((TotaleCaricoTMP - TotaleScaricoTMP - TotaleImpegnatoTMP), g_DecimaliQta)
            SaldoMagazzinoTMP = FormatNumber((TotaleCaricoMagazzinoTMP - TotaleScaricoMagazzinoTMP - TotaleImpegnatoMagazzinoTMP), g_DecimaliQta)
        Else
            SaldoTMP = FormatNumber((TotaleCaricoTMP - TotaleScaricoTMP), g_DecimaliQta)
            SaldoMagazzinoTMP = FormatNumber((TotaleCaricoMagazzinoTMP - TotaleScaricoMagazzinoTMP), g_DecimaliQta)
        End If

        ' The UPDATE is built field by field, and a zero value is written as Null, so a zero
        ' balance or zero open order leaves the field empty. Str always uses a period as the
        ' decimal separator, so the numeric literal stays valid SQL under any regional setting.
        TestoQuery = "UPDATE TabellaArticoli SET "
        If SaldoTMP <> 0 Then
            TestoQuery = TestoQuery & "Qta = " & Str(SaldoTMP) & ", "
        Else
            TestoQuery = TestoQuery & "Qta = Null, "
        End If
        If TotaleOrdinatoPerClienteTMP <> 0 Then
            TestoQuery = TestoQuery & "OrdinatiPerCliente = " & Str(TotaleOrdinatoPerClienteTMP) & ", "
        Else
            TestoQuery = TestoQuery & "OrdinatiPerCliente = Null, "
        End If
        If TotaleOrdinatoAFornitoreTMP <> 0 Then
            TestoQuery = TestoQuery & "OrdinatiAFornitore = " & Str(TotaleOrdinatoAFornitoreTMP) & " "
        Else
            TestoQuery = TestoQuery & "OrdinatiAFornitore = Null "
        End If
        ' The filter is on the article code, so every TabellaArticoli row carrying that code
        ' receives the same figures.
        TestoQuery = TestoQuery & " WHERE Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "' "
        If g_ArchivioinCloud = True Then TestoQuery = TraduciQueryPerSQL(TestoQuery)
        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Writes the warehouse balance. If no association row exists for this article and
        ' warehouse, the statement matches nothing and the balance is not stored anywhere.
        TestoQuery = "UPDATE TabellaMagazziniAssociataArticoli SET "
        If SaldoMagazzinoTMP <> 0 Then
            TestoQuery = TestoQuery & "Qta = " & Str(SaldoMagazzinoTMP) & " "
        Else
            TestoQuery = TestoQuery & "Qta = Null "
        End If
        TestoQuery = TestoQuery & "WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(CodiceArticoloTMP) & "' and CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "'"
        If g_ArchivioinCloud = True Then TestoQuery = TraduciQueryPerSQL(TestoQuery)
        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        'USATO NELLA FUNZIONE DI RIALLINEAMENTO DEL CARICO INIZIALE PER INDIVIDUARE IL SALDO
        'DELL'ARTICOLO DOPO IL RICALCOLO DEI DOCUMENTI SUCCESSIVI AL CARICO INIZIALE STESSO
        g_SaldoArticoloDopoRiallineamento = SaldoMagazzinoTMP

    End Sub

    ''' <summary>
    ''' Returns True for nine ASCII codes: / \ &gt; &lt; | ? " * and :, which Windows rejects in
    ''' file names. Every other code, including control codes, returns False, so a caller can refuse
    ''' the typed key.
    ''' </summary>
    Public Function CarattereNonAmmessoDaWindows(ByVal CodiceKeyascii As Integer) As Boolean

        CarattereNonAmmessoDaWindows = False
        Select Case CodiceKeyascii
            Case 47
                CarattereNonAmmessoDaWindows = True
            Case 92
                CarattereNonAmmessoDaWindows = True
            Case 62
                CarattereNonAmmessoDaWindows = True
            Case 60
                CarattereNonAmmessoDaWindows = True
            Case 124
                CarattereNonAmmessoDaWindows = True
            Case 63
                CarattereNonAmmessoDaWindows = True
            Case 34
                CarattereNonAmmessoDaWindows = True
            Case 42
                CarattereNonAmmessoDaWindows = True
            Case 58
                CarattereNonAmmessoDaWindows = True
            Case Else
                CarattereNonAmmessoDaWindows = False
        End Select
    End Function

    ''' <summary>
    ''' Reports connectivity by requesting a web page and getting any response. Any exception, such
    ''' as a name lookup failure, a timeout or an HTTP error status, yields False. The call blocks
    ''' the calling thread until a reply arrives or the request times out.
    ''' </summary>
    Public Function EsistenzaConnessioneInternet() As Boolean

        Dim WebReq As System.Net.WebRequest
        Dim WebResp As System.Net.WebResponse
        ' SOLLERIX_INTERNET_URL, when set, names the page asked instead (a stand-in on this machine).
        Dim uri As Uri = New Uri(If(Environment.GetEnvironmentVariable("SOLLERIX_INTERNET_URL"), "http://www.google.com/"))


        WebReq = System.Net.WebRequest.Create(uri)
        WebResp = Nothing

        Try
            WebResp = WebReq.GetResponse
            ' Closing the response releases the underlying connection; only reaching this point
            ' matters, not the page content.
            WebResp.Close()
            WebReq = Nothing
            EsistenzaConnessioneInternet = True
        Catch ex As Exception
            WebReq = Nothing
            EsistenzaConnessioneInternet = False
        End Try

    End Function

    ''' <summary>
    ''' Returns the input with every line feed, carriage return and tab removed, keeping all other
    ''' characters in order. For example, "AB12", CR, LF, "CD", tab, "34" becomes "AB12CD34". A
    ''' Nothing argument fails at the Length call.
    ''' </summary>
    Public Function PulisciStringaAttivazione(ByVal StringaIn As String) As String

        Dim Carattere As String
        Dim Indice As Integer
        Dim MaxIndice As Integer

        Indice = 1
        MaxIndice = StringaIn.Length
        PulisciStringaAttivazione = ""

        Do While Indice <= MaxIndice

            ' Mid is 1-based, which is why Indice runs from 1 up to the string length inclusive.
            Carattere = Mid(StringaIn, Indice, 1)
            If Carattere <> Chr(10) And Carattere <> Chr(13) And Carattere <> Chr(9) Then PulisciStringaAttivazione = PulisciStringaAttivazione & Carattere
            Indice = Indice + 1

        Loop

    End Function

    ''' <summary>
    ''' True when at least one document with a positive Indice exists. TOP 1 stops the query at the
    ''' first match, and the query text is also left in the shared g_Comando.
    ''' </summary>
    Public Function CreatiDocumenti() As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader

        CreatiDocumenti = False

        g_Comando = "Select TOP 1 Indice FROM TabellaDocumenti WHERE indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiDocumenti = True

        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' True when any document has a nonzero withholding total. Rows where TotaleRitenuta is Null do
    ''' not match, because a comparison with Null is never true.
    ''' </summary>
    Public Function CreatiDocumentiConRitenuta() As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader

        CreatiDocumentiConRitenuta = False

        g_Comando = "Select TOP 1 Indice FROM TabellaDocumenti WHERE TotaleRitenuta <> 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiDocumentiConRitenuta = True
        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Same single-row existence test as CreatiDocumenti, applied to articles.
    ''' </summary>
    Public Function CreatiArticoli() As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader

        CreatiArticoli = False

        g_Comando = "Select TOP 1 Indice FROM TabellaArticoli WHERE indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiArticoli = True

        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' True when any article has a non-empty unit of measure. Articles whose UM is Null are not
    ''' counted, because a comparison with Null is never true.
    ''' </summary>
    Public Function CreatiArticoliConUnitaDiMisuraValorizzata() As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader

        CreatiArticoliConUnitaDiMisuraValorizzata = False

        g_Comando = "Select Indice FROM TabellaArticoli WHERE UM <> '' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiArticoliConUnitaDiMisuraValorizzata = True

        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Checks whether any article uses exactly this unit text, for example before a unit is changed
    ''' or removed.
    ''' </summary>
    Public Function CreatiArticoliConUnitaDiMisura(ByVal UMTMP As String) As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader

        CreatiArticoliConUnitaDiMisura = False

        g_Comando = "Select Indice FROM TabellaArticoli WHERE UM = '" & ConvertiInStringa(UMTMP) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiArticoliConUnitaDiMisura = True

        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Works in two steps. It first turns the unit's index into its text through TabellaUM, then
    ''' looks for document rows carrying that text. When the index is unknown or its text is empty,
    ''' it returns False without the second query. Matching is by text, so rows written with the
    ''' same text under another unit entry also count.
    ''' </summary>
    Public Function CreatiDocumentiConUM(ByVal IndiceUM As Long) As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader
        Dim RisultatoQuery1 As OleDbDataReader
        Dim UMTMP As String


        CreatiDocumentiConUM = False
        UMTMP = ""

        g_Comando = "Select UM FROM TabellaUM WHERE indice = " & Val(IndiceUM) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader

        If RisultatoQuery.HasRows = True Then
            RisultatoQuery.Read()
            UMTMP = RisultatoQuery("UM")
        End If
        RisultatoQuery.Close()

        If UMTMP = "" Then Exit Function

        g_Comando = "Select Indice FROM TabellaRighe WHERE UM = '" & ConvertiInStringa(UMTMP) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery1 = Comando.ExecuteReader

        If RisultatoQuery1.HasRows = True Then CreatiDocumentiConUM = True
        RisultatoQuery1.Close()

    End Function

    ''' <summary>
    ''' True when any document is linked to the given job index. Documents without a job, or with
    ''' another index, do not count.
    ''' </summary>
    Public Function CreatiDocumentiConCommessa(ByVal IndiceCommessa As Long) As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader

        CreatiDocumentiConCommessa = False

        g_Comando = "Select Indice FROM TabellaDocumenti WHERE IndiceCommessa = " & Val(IndiceCommessa) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiDocumentiConCommessa = True

        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Checks three places in order and stops at the first hit: document rows, stock-transfer rows
    ''' (as either the departure or the arrival warehouse), then article movements. False therefore
    ''' means the warehouse code appears in none of them.
    ''' </summary>
    Public Function CreatiDocumentiConCodiceMagazzino(ByVal CodiceMagazzinoTMP As String) As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader

        CreatiDocumentiConCodiceMagazzino = False

        g_Comando = "Select Indice FROM TabellaRighe WHERE CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiDocumentiConCodiceMagazzino = True
        RisultatoQuery.Close()

        If CreatiDocumentiConCodiceMagazzino = True Then Exit Function

        g_Comando = "Select Indice FROM TabellaRigheSpostamentoArticoli WHERE CodiceMagazzinoPartenza = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' or CodiceMagazzinoArrivo = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiDocumentiConCodiceMagazzino = True
        RisultatoQuery.Close()

        If CreatiDocumentiConCodiceMagazzino = True Then Exit Function

        g_Comando = "Select Indice FROM TabellaMovimentiArticoli WHERE CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzinoTMP) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiDocumentiConCodiceMagazzino = True
        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Maps the VAT index to its code through the 50 slots of VCodiciIva, where column 6 holds the
    ''' index and column 1 holds the code, taking the first match. It then looks for document rows
    ''' using that code. An index not found in the array returns False without touching the
    ''' database.
    ''' </summary>
    Public Function CreatiDocumentiConIVA(ByVal IndiceIVA As Long) As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader
        Dim Indice As Integer
        Dim CodiceTMP As String

        CreatiDocumentiConIVA = False

        CodiceTMP = ""
        For Indice = 1 To 50
            If Val(VCodiciIva(Indice, 6)) = IndiceIVA Then
                CodiceTMP = VCodiciIva(Indice, 1)
                Exit For
            End If
        Next

        If CodiceTMP = "" Then Exit Function

        g_Comando = "Select Indice FROM TabellaRighe WHERE CodiceIva = '" & ConvertiInStringa(CodiceTMP) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then CreatiDocumentiConIVA = True
        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Checks TabellaAnagrafiche first and TabellaArticoli second, and returns True as soon as
    ''' either has a row with this VAT code. A separate command object is used for the second query,
    ''' and each reader is closed on both exit paths.
    ''' </summary>
    Public Function IvaAssociataAdAnagrafica(ByVal Codice As String) As Boolean

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader
        Dim RisultatoQuery1 As OleDbDataReader

        IvaAssociataAdAnagrafica = False

        g_Comando = "Select Indice FROM TabellaAnagrafiche WHERE CodiceIva = '" & ConvertiInStringa(Codice) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then
            IvaAssociataAdAnagrafica = True
            RisultatoQuery.Close()
            Exit Function
        End If
        RisultatoQuery.Close()

        g_Comando = "Select Indice FROM TabellaArticoli WHERE CodiceIva = '" & ConvertiInStringa(Codice) & "' "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        RisultatoQuery1 = Comando1.ExecuteReader()
        If RisultatoQuery1.HasRows = True Then
            IvaAssociataAdAnagrafica = True
            RisultatoQuery1.Close()
            Exit Function
        End If
        RisultatoQuery1.Close()

    End Function

    ''' <summary>
    ''' Compares against column 1 of all 50 VCodiciIva slots without regard to case. The scan does
    ''' not stop at empty slots, so a code in any position is found.
    ''' </summary>
    Public Function EsistenzaCodiceIva(ByVal CodiceTMP As String) As Boolean

        Dim Indice As Integer

        EsistenzaCodiceIva = False
        For Indice = 1 To 50

            If UCase(VCodiciIva(Indice, 1)) = UCase(CodiceTMP) Then
                EsistenzaCodiceIva = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Compares against column 2 of the 50 VCodiciUM slots. Unlike the VAT check, the comparison
    ''' here is exact and case-sensitive.
    ''' </summary>
    Public Function EsistenzaUM(ByVal UMTMP As String) As Boolean

        Dim Indice As Integer

        EsistenzaUM = False
        For Indice = 1 To 50
            If VCodiciUM(Indice, 2) = UMTMP Then
                EsistenzaUM = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' True only when the count of documents with a positive Indice is strictly greater than the
    ''' argument. With 5 documents, an argument of 5 gives False and 4 gives True. COUNT always
    ''' returns one row.
    ''' </summary>
    Public Function EsistenzaNumeroDocumenti(ByVal NumeroDocumenti As Integer) As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader
        Dim TestoQuery As String

        EsistenzaNumeroDocumenti = False

        TestoQuery = "Select count(*) as NumeroDoc FROM TabellaDocumenti where Indice > 0 "

        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then
            RisultatoQuery.Read()
            If RisultatoQuery("NumeroDoc") > NumeroDocumenti Then EsistenzaNumeroDocumenti = True
        End If

        RisultatoQuery.Close()

    End Function
    ''' <summary>
    ''' The code is converted to upper case before the lookup, so lowercase input still matches a
    ''' document type stored in upper case.
    ''' </summary>
    Public Function EsistenzaCodiceDocumento(ByVal CodiceTMP As String) As Boolean

        Dim Comando As New OleDbCommand
        Dim RisultatoQuery As OleDbDataReader
        Dim TestoQuery As String

        EsistenzaCodiceDocumento = False

        TestoQuery = "Select Indice FROM TabellaTipiDiDocumenti where Codice = '" & UCase(ConvertiInStringa(CodiceTMP)) & "'"

        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader()

        If RisultatoQuery.HasRows = True Then
            RisultatoQuery.Read()
            EsistenzaCodiceDocumento = True
        End If

        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Scans up to 100 VDiciture slots without regard to case and stops at the first empty code,
    ''' returning False. The list is therefore expected to be filled from slot 1 with no gaps. The
    ''' input passes through ConvertiInStringa before the comparison.
    ''' </summary>
    Public Function EsistenzaCodiceDicitura(ByVal CodiceTMP As String) As Boolean

        Dim Indice As Integer

        EsistenzaCodiceDicitura = False
        For Indice = 1 To 100

            If VDiciture(Indice, 1) = "" Then Exit Function
            If UCase(VDiciture(Indice, 1)) = UCase(ConvertiInStringa(CodiceTMP)) Then
                EsistenzaCodiceDicitura = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Returns 0 when no article has the code. If several rows share it, the first row read
    ''' supplies the index.
    ''' </summary>
    Public Function TrovaIndiceArticoloDaCodice(ByVal CodiceTMP As String) As Long

        Dim Comando As New OleDbCommand
        Dim TestoQuery As String
        Dim RisultatoQuery As OleDbDataReader

        TrovaIndiceArticoloDaCodice = 0
        TestoQuery = "Select Indice FROM TabellaArticoli where Codice = '" & ConvertiInStringa(CodiceTMP) & "' "
        If g_ArchivioinCloud = True Then TestoQuery = TraduciQueryPerSQL(TestoQuery)
        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader
        If RisultatoQuery.HasRows = True Then
            RisultatoQuery.Read()
            TrovaIndiceArticoloDaCodice = RisultatoQuery("Indice")
        End If
        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' Returns an empty string when the article is missing or its description is Null.
    ''' </summary>
    Public Function TrovaDescrizioneArticoloDaCodice(ByVal CodiceTMP As String) As String

        Dim Comando As New OleDbCommand
        Dim TestoQuery As String
        Dim RisultatoQuery As OleDbDataReader

        TrovaDescrizioneArticoloDaCodice = ""
        TestoQuery = "Select Descrizione FROM TabellaArticoli where Codice = '" & ConvertiInStringa(CodiceTMP) & "' "
        If g_ArchivioinCloud = True Then TestoQuery = TraduciQueryPerSQL(TestoQuery)
        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader
        If RisultatoQuery.HasRows = True Then
            RisultatoQuery.Read()
            If IsDBNull(RisultatoQuery("Descrizione")) = False Then TrovaDescrizioneArticoloDaCodice = RisultatoQuery("Descrizione")
        End If
        RisultatoQuery.Close()

    End Function

    ''' <summary>
    ''' The reverse of TrovaIndiceArticoloDaCodice: returns an empty string when no article has this
    ''' index. Val renders the Long into the numeric literal of the query.
    ''' </summary>
    Public Function TrovaCodiceArticoloDaIndice(ByVal IndiceTMP As Long) As String

        Dim Comando As New OleDbCommand
        Dim TestoQuery As String
        Dim RisultatoQuery As OleDbDataReader

        TrovaCodiceArticoloDaIndice = ""
        TestoQuery = "Select Codice FROM TabellaArticoli where Indice = " & Val(IndiceTMP) & " "
        Comando.CommandText = TestoQuery
        Comando.Connection = ConnessioneDB
        RisultatoQuery = Comando.ExecuteReader
        If RisultatoQuery.HasRows = True Then
            RisultatoQuery.Read()
            TrovaCodiceArticoloDaIndice = RisultatoQuery("Codice")
        End If
        RisultatoQuery.Close()

    End Function

End Module
