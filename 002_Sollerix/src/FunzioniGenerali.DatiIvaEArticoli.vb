' Looks up VAT code attributes and warehouse descriptions in the in-memory arrays VCodiciIva and
' VMagazzini, and reads single values about articles, kits, production sheets, configuration,
' supplier links and email addresses from the database through the shared ConnessioneDB
' connection. Each database function builds its SQL text, opens a reader on that shared
' connection, reads at most the first row and falls back to "", 0 or False when nothing matches.
' On the normal path every function closes its reader before returning; only
' TrovaDatiSchedaProduzione does so inside a Finally block.
' ValorizzaVariabiliPrezzoArticoloFornitore and TrovaDatiConfigurazioni also write global
' variables, which callers read after the call.
Imports System.Text.RegularExpressions
Imports System.Data.OleDb


Partial Module FunzioniGenerali
#Region "Funzioni dati di dominio"
    ''' <summary>
    ''' Scans rows 1 to 50 of VCodiciIva, with column 1 holding the code. It compares
    ''' case-insensitively through UCase, so "iva22" matches a stored "IVA22". The first matching
    ''' row wins, and column 2 is passed through ConvertiInNumeroPerDB. An unknown code returns 0,
    ''' which looks the same as a code whose stored value is 0.
    ''' </summary>
    Public Function TrovaValoreCodiceIva(ByVal Codice As String) As Double
        Dim c As Integer
        TrovaValoreCodiceIva = 0
        ' The bound is fixed, so rows above 50 are never searched, row 0 is skipped, and the
        ' array's first dimension must reach at least 50.
        For c = 1 To 50
            If UCase(VCodiciIva(c, 1)) = UCase(Codice) Then
                TrovaValoreCodiceIva = ConvertiInNumeroPerDB(VCodiciIva(c, 2))
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Uses the same case-insensitive first-match scan as TrovaValoreCodiceIva, but converts column
    ''' 3 and returns 0 when the code is missing.
    ''' </summary>
    Public Function TrovaPercentualeDetrazioneCodiceIva(ByVal Codice As String) As Double
        Dim c As Integer
        TrovaPercentualeDetrazioneCodiceIva = 0
        For c = 1 To 50
            If UCase(VCodiciIva(c, 1)) = UCase(Codice) Then
                TrovaPercentualeDetrazioneCodiceIva = ConvertiInNumeroPerDB(VCodiciIva(c, 3))
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Uses the same scan and returns column 4 as stored, with no conversion; an unknown code gives
    ''' "".
    ''' </summary>
    Public Function TrovaDicituraInStampaCodiceIva(ByVal Codice As String) As String
        Dim c As Integer
        TrovaDicituraInStampaCodiceIva = ""
        For c = 1 To 50
            If UCase(VCodiciIva(c, 1)) = UCase(Codice) Then
                TrovaDicituraInStampaCodiceIva = VCodiciIva(c, 4)
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Uses the same scan and returns column 5. TrovaCodiceIvaDaClasse reads that same column in
    ''' the opposite direction.
    ''' </summary>
    Public Function TrovaClasseCodiceIva(ByVal Codice As String) As String
        Dim c As Integer
        TrovaClasseCodiceIva = ""
        For c = 1 To 50
            If UCase(VCodiciIva(c, 1)) = UCase(Codice) Then
                TrovaClasseCodiceIva = VCodiciIva(c, 5)
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Reverse lookup from a class to a code. If several codes share the class, the lowest row
    ''' index between 1 and 50 is returned. No UCase is applied here, so case handling follows the
    ''' module's string comparison setting rather than matching the other lookups.
    ''' </summary>
    Public Function TrovaCodiceIvaDaClasse(ByVal ClasseTMP As String) As String
        Dim c As Integer
        TrovaCodiceIvaDaClasse = ""
        For c = 1 To 50
            If VCodiciIva(c, 5) = ClasseTMP Then
                TrovaCodiceIvaDaClasse = VCodiciIva(c, 1)
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Scans rows 1 to 99 of VMagazzini case-insensitively, with column 1 as the code and column 2
    ''' as the description; "" is returned when the code is absent.
    ''' </summary>
    Public Function TrovaDescrizioneCodiceMagazzino(ByVal Codice As String) As String
        Dim c As Integer
        TrovaDescrizioneCodiceMagazzino = ""
        For c = 1 To 99
            If UCase(VMagazzini(c, 1)) = UCase(Codice) Then
                TrovaDescrizioneCodiceMagazzino = VMagazzini(c, 2)
                Exit For
            End If
        Next
    End Function
#End Region
#Region "Funzioni dati database"
    ''' <summary>
    ''' Reads one article row by code and returns the column chosen by CosaTrovare, converted to
    ''' String. Some request names differ from their columns: "Giacenza" reads Qta and
    ''' "ListinoDaAggiornare" reads ListinoDaAggiornareDaDistinta. A request name that matches none
    ''' of the tests returns "".
    ''' </summary>
    Public Function TrovaDatiArticolo(ByVal Codice As String, ByVal CosaTrovare As String) As String
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaDatiArticolo = ""
        ' The code is inserted into the SQL as a quoted literal after ConvertiInStringa, not as a
        ' parameter.
        Stringa_SQL = "Select * FROM TabellaArticoli where Codice = '" & ConvertiInStringa(Codice) & "' "
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        ' Only the first row is read. Without an ORDER BY, the row used when codes are duplicated
        ' is whatever the database returns first.
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            ' Indice, Codice, Descrizione, UM, CodiceIva and Tipologia are assigned without an
            ' IsDBNull test, so these columns are expected to hold a value.
            If CosaTrovare = "Indice" Then TrovaDatiArticolo = SQLReaderRicerca08("Indice")
            If CosaTrovare = "Codice" Then TrovaDatiArticolo = SQLReaderRicerca08("Codice")
            If CosaTrovare = "Descrizione" Then TrovaDatiArticolo = SQLReaderRicerca08("Descrizione")
            If CosaTrovare = "UM" Then TrovaDatiArticolo = SQLReaderRicerca08("UM")
            If CosaTrovare = "CodiceIva" Then TrovaDatiArticolo = SQLReaderRicerca08("CodiceIva")
            ' For the columns checked with IsDBNull, a NULL leaves the result at "" rather than
            ' raising a conversion error.
            If CosaTrovare = "Sconto1Acquisto" Then If IsDBNull(SQLReaderRicerca08("Sconto1Acquisto")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("Sconto1Acquisto")
            If CosaTrovare = "Sconto2Acquisto" Then If IsDBNull(SQLReaderRicerca08("Sconto2Acquisto")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("Sconto2Acquisto")
            If CosaTrovare = "PrezzoAcquisto" Then If IsDBNull(SQLReaderRicerca08("PrezzoAcquisto")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("PrezzoAcquisto")
            If CosaTrovare = "PrezzoVendita1" Then If IsDBNull(SQLReaderRicerca08("PrezzoVendita1")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("PrezzoVendita1")
            If CosaTrovare = "PrezzoVendita2" Then If IsDBNull(SQLReaderRicerca08("PrezzoVendita2")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("PrezzoVendita2")
            If CosaTrovare = "PrezzoVendita3" Then If IsDBNull(SQLReaderRicerca08("PrezzoVendita3")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("PrezzoVendita3")
            If CosaTrovare = "PrezzoVendita4" Then If IsDBNull(SQLReaderRicerca08("PrezzoVendita4")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("PrezzoVendita4")
            If CosaTrovare = "PrezzoVendita5" Then If IsDBNull(SQLReaderRicerca08("PrezzoVendita5")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("PrezzoVendita5")
            If CosaTrovare = "Tipologia" Then TrovaDatiArticolo = SQLReaderRicerca08("Tipologia")
            If CosaTrovare = "Giacenza" Then If IsDBNull(SQLReaderRicerca08("Qta")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("Qta")
            If CosaTrovare = "TipologiaPrezziDistinta" Then If IsDBNull(SQLReaderRicerca08("TipologiaPrezziDistinta")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("TipologiaPrezziDistinta")
            If CosaTrovare = "ListinoDaAggiornare" Then If IsDBNull(SQLReaderRicerca08("ListinoDaAggiornareDaDistinta")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("ListinoDaAggiornareDaDistinta")
            If CosaTrovare = "AggiornaSoloPrezzoFornitore" Then If IsDBNull(SQLReaderRicerca08("AggiornaSoloPrezzoFornitore")) = False Then TrovaDatiArticolo = SQLReaderRicerca08("AggiornaSoloPrezzoFornitore")
        End If
        ' Closing the reader frees the shared connection for the next command that runs on it.
        SQLReaderRicerca08.Close()
    End Function
    ''' <summary>
    ''' Reads only the NascondiCodiceEDescrizioneKIT column of the first bill-of-materials row whose
    ''' composite article matches. Any other CosaTrovare returns "".
    ''' </summary>
    Public Function TrovaDatiDistintaBaseArticolo(ByVal Codice As String, ByVal CosaTrovare As String) As String
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaDatiDistintaBaseArticolo = ""
        Stringa_SQL = "Select NascondiCodiceEDescrizioneKIT FROM TabellaDistintaBase where CodiceArticoloComposto = '" & ConvertiInStringa(Codice) & "' "
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            If CosaTrovare = "NascondiCodiceEDescrizioneKIT" Then TrovaDatiDistintaBaseArticolo = SQLReaderRicerca08("NascondiCodiceEDescrizioneKIT")
        End If
        SQLReaderRicerca08.Close()
    End Function
    ''' <summary>
    ''' Reads a production sheet by numeric Indice. CosaTrovare is used directly as the column name,
    ''' so any column of TabellaSchedaProduzione can be requested.
    ''' </summary>
    Public Function TrovaDatiSchedaProduzione(ByVal IndiceTMP As Long, ByVal CosaTrovare As String) As String
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaDatiSchedaProduzione = ""
        ' Val turns the Long into a Double, which is concatenated unquoted; for example, 42
        ' produces "where Indice = 42".
        Stringa_SQL = "Select * FROM TabellaSchedaProduzione where Indice = " & Val(IndiceTMP) & " "
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        ' The Try starts after ExecuteReader. An unknown column name or a NULL value throws during
        ' the read, and the Finally block still closes the reader before the exception propagates.
        Try
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            TrovaDatiSchedaProduzione = SQLReaderRicerca08(CosaTrovare)
        End If
        Finally
            SQLReaderRicerca08.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reads the first configuration row with Indice greater than 0 and maps request names to
    ''' columns. For example, "Pr" reads Provincia, "PartitaIva" reads PIva and "Stato" reads
    ''' Nazione. An unmatched name returns "".
    ''' </summary>
    Public Function TrovaDatiConfigurazioni(ByVal CosaTrovare As String) As String
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaDatiConfigurazioni = ""
        Stringa_SQL = "Select * FROM TabellaConfigurazioni where Indice > 0 "
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            If CosaTrovare = "RagioneSociale" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("RagioneSociale")
            If CosaTrovare = "Indirizzo" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("Indirizzo")
            If CosaTrovare = "Cap" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("Cap")
            If CosaTrovare = "Comune" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("Comune")
            If CosaTrovare = "Pr" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("Provincia")
            If CosaTrovare = "PartitaIva" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("PIva")
            If CosaTrovare = "CodiceFiscale" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("CodiceFiscale")
            If CosaTrovare = "Stato" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("Nazione")
            If CosaTrovare = "DataIDU" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("DataIDU")
            If CosaTrovare = "VisualizzaLogoInDocumenti" Then TrovaDatiConfigurazioni = SQLReaderRicerca08("VisualizzaLogoInDocumenti")
            ' Only DataCreazioneDatabase is guarded against NULL here; the other columns are read
            ' as stored.
            If CosaTrovare = "DataCreazioneDatabase" Then If IsDBNull(SQLReaderRicerca08("DataCreazioneDatabase")) = False Then TrovaDatiConfigurazioni = SQLReaderRicerca08("DataCreazioneDatabase") Else TrovaDatiConfigurazioni = ""
            ' The flag is set on every call, whatever CosaTrovare is, so callers can test
            ' g_RecordConfigurazioniNonTrovato after any lookup to learn whether the configuration
            ' row exists.
            g_RecordConfigurazioniNonTrovato = False
        Else
            g_RecordConfigurazioniNonTrovato = True
        End If
        SQLReaderRicerca08.Close()
    End Function
    Public Function TrovaNumeroEmailInseriteInDB() As Integer
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaNumeroEmailInseriteInDB = 0
        ' The SQL keeps rows whose InviataEmailContribuisci is NULL or is neither 'Già inviata'
        ' nor 'Non inviare'. It also requires at least one non-empty address without "PEC".
        ' Because a row qualifies on either address alone, the loop below checks each address
        ' again on its own.
        Stringa_SQL = "Select Email1, Email2 FROM TabellaAnagrafiche where (isnull(InviataEmailContribuisci) or (InviataEmailContribuisci <> 'Già inviata' and InviataEmailContribuisci <> 'Non inviare')) and ((Email1 <> '' and UCASE(Email1) NOT LIKE '%PEC%') or (Email2 <> '' and UCASE(Email2) NOT LIKE '%PEC%')) "
        ' The query text uses single-argument isnull() and UCASE. For the cloud archive it is
        ' first passed through TraduciQueryPerSQL.
        If g_ArchivioinCloud = True Then Stringa_SQL = TraduciQueryPerSQL(Stringa_SQL)
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            Do While SQLReaderRicerca08.Read()
                ' An address counts only if it is not NULL, not blank after Trim, accepted by
                ' FormatoEmailCorretto, and free of "PEC" in any letter case.
                If IsDBNull(SQLReaderRicerca08("Email1")) = False AndAlso Trim(SQLReaderRicerca08("Email1")) <> "" Then
                    If FormatoEmailCorretto(Trim(SQLReaderRicerca08("Email1"))) Then
                        If Trim(UCase(SQLReaderRicerca08("Email1"))).Contains("PEC") = False Then TrovaNumeroEmailInseriteInDB = TrovaNumeroEmailInseriteInDB + 1
                    End If
                End If
                ' Email2 gets the same four checks as Email1, so a row whose two addresses both
                ' pass adds 2.
                If IsDBNull(SQLReaderRicerca08("Email2")) = False AndAlso Trim(SQLReaderRicerca08("Email2")) <> "" Then
                    If FormatoEmailCorretto(Trim(SQLReaderRicerca08("Email2"))) Then
                        If Trim(UCase(SQLReaderRicerca08("Email2"))).Contains("PEC") = False Then TrovaNumeroEmailInseriteInDB = TrovaNumeroEmailInseriteInDB + 1
                    End If
                End If
            Loop
        End If
        SQLReaderRicerca08.Close()
    End Function
    ''' <summary>
    ''' Returns whether the whole string matches the pattern; the ^ and $ anchors reject leading or
    ''' trailing extra text. Input must not be Nothing, because Regex.IsMatch throws on a null
    ''' input.
    ''' </summary>
    Public Function FormatoEmailCorretto(ByVal EmailTMP As String) As Boolean
        Dim Rispondi As Boolean
        Dim ExpReg As String
        ExpReg = "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,5}|[0-9]{1,3})(\]?)$"
        Rispondi = Regex.IsMatch(EmailTMP, ExpReg)
        FormatoEmailCorretto = Rispondi
    End Function
    Public Function TrovaCodiceArticoloInternoDaCodiceArticoloFornitore(ByVal CodiceArticoloFornitoreTMP As String, ByVal CodiceFornitoreTMP As String) As String
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaCodiceArticoloInternoDaCodiceArticoloFornitore = ""
        ' Returns the internal code of the first article linked to this supplier article code of
        ' this supplier, or "" when none is linked.
        Stringa_SQL = "Select TabellaArticoli.Codice FROM TabellaArticoli INNER JOIN TabellaFornitoriArticoli ON TabellaFornitoriArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice WHERE TabellaFornitoriArticoli.CodiceArticoloFornitore = '" & ConvertiInStringa(CodiceArticoloFornitoreTMP) & "' and TabellaFornitoriArticoli.CodiceFornitore = ?"
        RicercaCommand08.CommandText = Stringa_SQL
        ' OleDb binds "?" placeholders by position, so this value fills the single "?" whatever
        ' its name. Concatenating "" turns Nothing into an empty string, so the parameter value is
        ' never null.
        RicercaCommand08.Parameters.AddWithValue("@CodiceFornitore", CodiceFornitoreTMP & "")
        RicercaCommand08.Connection = ConnessioneDB
        ' Only the supplier code is bound as a parameter; the supplier article code is already
        ' embedded in the SQL text.
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            TrovaCodiceArticoloInternoDaCodiceArticoloFornitore = SQLReaderRicerca08("Codice")
        End If
        SQLReaderRicerca08.Close()
    End Function
    ''' <summary>
    ''' Returns the supplier's own code for an internal article from the first matching link row. If
    ''' the article is not linked to that supplier, the result is "".
    ''' </summary>
    Public Function TrovaCodiceArticoloFornitore(ByVal CodiceArticoloTMP As String, ByVal CodiceFornitoreTMP As String) As String
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaCodiceArticoloFornitore = ""
        Stringa_SQL = "Select CodiceArticoloFornitore FROM TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & ConvertiInStringa(CodiceArticoloTMP) & "' and CodiceFornitore = '" & ConvertiInStringa(CodiceFornitoreTMP) & "'"
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            TrovaCodiceArticoloFornitore = SQLReaderRicerca08("CodiceArticoloFornitore")
        End If
        SQLReaderRicerca08.Close()
    End Function
    ''' <summary>
    ''' Returns the supplier price from the first link row. A missing link and a NULL price both
    ''' give 0, so TrovaCorrispondenzaArticoloFornitore is needed to tell the two cases apart.
    ''' </summary>
    Public Function TrovaPrezzoArticoloFornitore(ByVal CodiceArticoloTMP As String, ByVal CodiceFornitoreTMP As String) As Double
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaPrezzoArticoloFornitore = 0
        Stringa_SQL = "Select PrezzoFornitore FROM TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & ConvertiInStringa(CodiceArticoloTMP) & "' and CodiceFornitore = '" & ConvertiInStringa(CodiceFornitoreTMP) & "'"
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            If IsDBNull(SQLReaderRicerca08("PrezzoFornitore")) = False Then TrovaPrezzoArticoloFornitore = SQLReaderRicerca08("PrezzoFornitore") Else TrovaPrezzoArticoloFornitore = 0
        End If
        SQLReaderRicerca08.Close()
    End Function
    ''' <summary>
    ''' Only checks whether a link row exists for the pair. Its columns are not used, and the result
    ''' is True as soon as HasRows is True.
    ''' </summary>
    Public Function TrovaCorrispondenzaArticoloFornitore(ByVal CodiceArticoloTMP As String, ByVal CodiceFornitoreTMP As String) As Boolean
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        TrovaCorrispondenzaArticoloFornitore = False
        Stringa_SQL = "Select Indice FROM TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & ConvertiInStringa(CodiceArticoloTMP) & "' and CodiceFornitore = '" & ConvertiInStringa(CodiceFornitoreTMP) & "'"
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            TrovaCorrispondenzaArticoloFornitore = True
        End If
        SQLReaderRicerca08.Close()
    End Function
    ''' <summary>
    ''' Loads the supplier's price and discount fields for an article into the four
    ''' g_*ArticoloFornitore globals, replacing any NULL with "" or 0.
    ''' </summary>
    Public Sub ValorizzaVariabiliPrezzoArticoloFornitore(ByVal CodiceArticoloTMP As String, ByVal CodiceFornitoreTMP As String)
        Dim RicercaCommand08 As New OleDbCommand
        Dim Stringa_SQL As String
        Dim SQLReaderRicerca08 As OleDbDataReader
        Stringa_SQL = "Select PrezzoFornitore, ScontoFornitoreTEXT, Sconto1Fornitore, Sconto2Fornitore FROM TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & ConvertiInStringa(CodiceArticoloTMP) & "' and CodiceFornitore = '" & ConvertiInStringa(CodiceFornitoreTMP) & "'"
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        ' When no link row exists, the four globals are not touched and keep the values from the
        ' previous call. Callers must check the link themselves or reset the globals first.
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            If IsDBNull(SQLReaderRicerca08("ScontoFornitoreTEXT")) = False Then g_ScontoTEXTArticoloFornitore = SQLReaderRicerca08("ScontoFornitoreTEXT") Else g_ScontoTEXTArticoloFornitore = ""
            If IsDBNull(SQLReaderRicerca08("PrezzoFornitore")) = False Then g_PrezzoArticoloFornitore = SQLReaderRicerca08("PrezzoFornitore") Else g_PrezzoArticoloFornitore = 0
            If IsDBNull(SQLReaderRicerca08("Sconto1Fornitore")) = False Then g_Sconto1ArticoloFornitore = SQLReaderRicerca08("Sconto1Fornitore") Else g_Sconto1ArticoloFornitore = 0
            If IsDBNull(SQLReaderRicerca08("Sconto2Fornitore")) = False Then g_Sconto2ArticoloFornitore = SQLReaderRicerca08("Sconto2Fornitore") Else g_Sconto2ArticoloFornitore = 0
        End If
        SQLReaderRicerca08.Close()
    End Sub
    ''' <summary>
    ''' Checks whether an article code exists. An empty TipologiaTMP skips the type filter: ("A1",
    ''' "") is True for any row coded A1, while ("A1", "X") also needs Tipologia to be X.
    ''' </summary>
    Public Function ControllaEsistenzaArticolo(ByVal CodiceTMP As String, ByVal TipologiaTMP As String) As Boolean
        Dim Stringa_SQL As String
        Dim RicercaCommand08 As New OleDbCommand
        Dim SQLReaderRicerca08 As OleDbDataReader
        Dim TrovatoArt As Boolean
        TrovatoArt = False
        Stringa_SQL = "Select Indice FROM TabellaArticoli where Codice = '" & ConvertiInStringa(CodiceTMP) & "' "
        ' A leading space separates the added condition from the earlier clause, and the type
        ' value is embedded through ConvertiInStringa just like the code.
        If TipologiaTMP <> "" Then Stringa_SQL = Stringa_SQL & " and Tipologia = '" & ConvertiInStringa(TipologiaTMP) & "' "
        RicercaCommand08.CommandText = Stringa_SQL
        RicercaCommand08.Connection = ConnessioneDB
        SQLReaderRicerca08 = RicercaCommand08.ExecuteReader
        If SQLReaderRicerca08.HasRows = True Then
            SQLReaderRicerca08.Read()
            TrovatoArt = True
        End If
        SQLReaderRicerca08.Close()
        ' The result is held in TrovatoArt and returned only after the reader is closed.
        ControllaEsistenzaArticolo = TrovatoArt
    End Function
#End Region
End Module
