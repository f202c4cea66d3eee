' Shared helpers for date and month-name formatting, small value conversions, code generation and
' lookups against the program's OleDb database. Each database helper builds its own OleDbCommand
' on the shared ConnessioneDB, which must already be open. Values are bound to positional "?"
' placeholders in the order they appear in the SQL. Each helper reads at most the first row and
' closes its reader before returning. Some queries pass through TraduciQueryPerSQL when
' g_ArchivioinCloud is True. Routines wrapped in On Error Resume Next return their default value
' when a step fails.
Imports zxing
Imports zxing.common
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports System.ServiceProcess
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.DichiarazioniFunzioni


Partial Module FunzioniGenerali

    ''' <summary>
    ''' Rewrites the Programma.inf marker in the shared folder so that it holds only the program
    ''' name and the current g_Versione, both in the "Programma" section.
    ''' </summary>
    Public Sub CreaFilePerAggiornamento()

        Dim f As Object
        f = CreateObject("Scripting.FileSystemObject")
        ' The delete is allowed to fail, for example when the file does not exist yet. Errors are
        ' re-enabled before writing, so a failing write still raises.
        On Error Resume Next
        f.DeleteFile(g_CartellaCondivisa & "\Programma.inf")
        On Error GoTo 0
        ' Both keys go into the same section of the freshly deleted file, so no values from a
        ' previous run survive.
        ScriviSuIni(g_CartellaCondivisa & "\Programma.inf", "Programma", "Programma", "Sollerix", False)
        ScriviSuIni(g_CartellaCondivisa & "\Programma.inf", "Programma", "Versione", g_Versione, False)

    End Sub

    ''' <summary>
    ''' Builds day, month and year with no zero padding and no culture formatting. Day 5 of month 3
    ''' with "-" gives "5-3-" followed by the full year. A single-digit day or month therefore
    ''' produces a shorter string.
    ''' </summary>
    Function FormattaData(Data As Date, Simbolo As String) As String

        On Error Resume Next
        FormattaData = CStr(DateAndTime.Day(Data)) & Simbolo & CStr(Month(Data)) & Simbolo & CStr(Year(Data))
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Maps 1 to 12 to Italian month names. Any other value, including 0 or a negative number,
    ''' returns an empty string.
    ''' </summary>
    Function ConvertiMeseInStringa(Mese As Long) As String

        Select Case Mese
            Case 1
                ConvertiMeseInStringa = "Gennaio"
            Case 2
                ConvertiMeseInStringa = "Febbraio"
            Case 3
                ConvertiMeseInStringa = "Marzo"
            Case 4
                ConvertiMeseInStringa = "Aprile"
            Case 5
                ConvertiMeseInStringa = "Maggio"
            Case 6
                ConvertiMeseInStringa = "Giugno"
            Case 7
                ConvertiMeseInStringa = "Luglio"
            Case 8
                ConvertiMeseInStringa = "Agosto"
            Case 9
                ConvertiMeseInStringa = "Settembre"
            Case 10
                ConvertiMeseInStringa = "Ottobre"
            Case 11
                ConvertiMeseInStringa = "Novembre"
            Case 12
                ConvertiMeseInStringa = "Dicembre"
            Case Else
                ConvertiMeseInStringa = ""
        End Select

    End Function

    ''' <summary>
    ''' Inverse of ConvertiMeseInStringa. Only the exact spellings listed here match. Anything else,
    ''' including an empty string, returns 0, so 0 can serve as a "not a month" marker.
    ''' </summary>
    Function ConvertiMeseInNumero(Mese As String) As Long

        Select Case Mese
            Case "Gennaio"
                ConvertiMeseInNumero = 1
            Case "Febbraio"
                ConvertiMeseInNumero = 2
            Case "Marzo"
                ConvertiMeseInNumero = 3
            Case "Aprile"
                ConvertiMeseInNumero = 4
            Case "Maggio"
                ConvertiMeseInNumero = 5
            Case "Giugno"
                ConvertiMeseInNumero = 6
            Case "Luglio"
                ConvertiMeseInNumero = 7
            Case "Agosto"
                ConvertiMeseInNumero = 8
            Case "Settembre"
                ConvertiMeseInNumero = 9
            Case "Ottobre"
                ConvertiMeseInNumero = 10
            Case "Novembre"
                ConvertiMeseInNumero = 11
            Case "Dicembre"
                ConvertiMeseInNumero = 12
            Case Else
                ConvertiMeseInNumero = 0
        End Select

    End Function

    ''' <summary>
    ''' Returns a day picked between Tra and E. The offset is drawn in the range [0, days between
    ''' them), so E itself is never returned. For Tra one day and E ten days later, gg is 10 and the
    ''' offset is 0 to 9.
    ''' </summary>
    Function DataRandom(Tra As String, E As String) As Date

        Dim gg As Long
        Dim data1 As Date
        Dim data2 As Date
        Dim x As Random

        ' Only Tra goes through IsDateCris. When it fails, the function returns the default
        ' Date value. E is converted with CDate and is not pre-checked.
        If IsDateCris(Tra) = False Then
        Else
            data1 = CDate(Tra)
            data2 = CDate(E)
            gg = DateDiff(DateInterval.Day, data1, data2)
            ' The generator is seeded with the current millisecond, so two calls within the same
            ' millisecond produce the same date.
            x = New Random(DateTime.Now.Millisecond)
            ' Random.Next(0, n) excludes n. When the two dates are equal, gg is 0 and the result
            ' is Tra.
            gg = x.Next(0, CInt(gg))
            DataRandom = DateAdd(DateInterval.Day, gg, data1)
        End If

    End Function

    ''' <summary>
    ''' Sets the SuperataDemo flag to 1 only for the exact string "SI". Any other value, including
    ''' "si" or an empty string, writes 0.
    ''' </summary>
    Sub ScriviSuperataDemo(Superata As String)

        Dim mycmd As New OleDbCommand

        If Superata = "SI" Then
            ' The UPDATE has no WHERE clause, so every row of TabellaConfigurazioni receives the
            ' flag.
            mycmd.CommandText = "UPDATE TabellaConfigurazioni SET SuperataDemo = 1 "
        Else
            mycmd.CommandText = "UPDATE TabellaConfigurazioni SET SuperataDemo = 0 "
        End If
        mycmd.Connection = ConnessioneDB
        mycmd.ExecuteNonQuery()
        mycmd.Dispose()

    End Sub

    ''' <summary>
    ''' Proposes the next customer or supplier code. It takes the row with the highest
    ''' OrdinamentoNumerico, adds 1 to its numeric value and pads the result to five digits. "00042"
    ''' becomes "00043". An empty table gives "00001".
    ''' </summary>
    Function CalcolaCodiceAnagrafica() As String

        Dim mycmd As New OleDbCommand
        Dim QueryString As String
        Dim myreader As OleDbDataReader

        QueryString = "Select codice FROM TabellaAnagrafiche order by OrdinamentoNumerico DESC "
        If g_ArchivioinCloud = True Then
            QueryString = TraduciQueryPerSQL(QueryString)
        End If
        mycmd.CommandText = QueryString
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            ' Val reads the leading digits of the code. A code with no leading digits counts as 0
            ' and yields "00001". Format pads but does not truncate, so 99999 becomes "100000".
            CalcolaCodiceAnagrafica = Format(Val(myreader.Item("codice")) + 1, "00000")
        Else
            CalcolaCodiceAnagrafica = "00001"
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Maps 1 to 26 to the letters A to Z, so 3 gives "C". Any number outside that range returns an
    ''' empty string, because myStr keeps its initial value.
    ''' </summary>
    Function CorrispondenzaLetteraNumero(Numero As Integer) As String

        Dim myStr As String = ""

        Select Case Numero
            Case "1"
                myStr = "A"
            Case "2"
                myStr = "B"
            Case "3"
                myStr = "C"
            Case "4"
                myStr = "D"
            Case "5"
                myStr = "E"
            Case "6"
                myStr = "F"
            Case "7"
                myStr = "G"
            Case "8"
                myStr = "H"
            Case "9"
                myStr = "I"
            Case "10"
                myStr = "J"
            Case "11"
                myStr = "K"
            Case "12"
                myStr = "L"
            Case "13"
                myStr = "M"
            Case "14"
                myStr = "N"
            Case "15"
                myStr = "O"
            Case "16"
                myStr = "P"
            Case "17"
                myStr = "Q"
            Case "18"
                myStr = "R"
            Case "19"
                myStr = "S"
            Case "20"
                myStr = "T"
            Case "21"
                myStr = "U"
            Case "22"
                myStr = "V"
            Case "23"
                myStr = "W"
            Case "24"
                myStr = "X"
            Case "25"
                myStr = "Y"
            Case "26"
                myStr = "Z"
        End Select

        CorrispondenzaLetteraNumero = myStr

    End Function

    ''' <summary>
    ''' Turns a Boolean into the 1/0 form used for flag columns such as Attiva and ArticoloAttivo.
    ''' </summary>
    Function ConvertiTrueFalse(Valore As Boolean) As Integer

        On Error Resume Next
        If Valore = True Then
            ConvertiTrueFalse = 1
        Else
            ConvertiTrueFalse = 0
        End If
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Inverse of ConvertiTrueFalse, with a looser rule: only 1 becomes True. Every other value,
    ''' including 2 or -1, becomes False.
    ''' </summary>
    Function Converti10(Valore As Integer) As Boolean

        On Error Resume Next
        If Valore = 1 Then
            Converti10 = True
        Else
            Converti10 = False
        End If
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Reports whether a code already exists in the table selected by CheCodice. Expected values
    ''' are "Anagrafica", "Dipendente", "Articolo" and "AutomezzoAziendale".
    ''' </summary>
    Function EsistenzaCodice(CodiceTMP As String, CheCodice As String) As Boolean

        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim myreader As OleDbDataReader

        EsistenzaCodice = False
        QueryString = ""
        If CheCodice = "Anagrafica" Then
            QueryString = "Select Indice FROM TabellaAnagrafiche where Codice = ?"
        End If
        If CheCodice = "Dipendente" Then
            ' "Dipendente" looks in the same table as "Anagrafica" but counts only rows flagged
            ' Dipendente = 1. A non-employee with the same code returns False.
            QueryString = "Select Indice FROM TabellaAnagrafiche where Codice = ? and Dipendente = 1 "
        End If
        If CheCodice = "Articolo" Then
            QueryString = "Select Indice FROM TabellaArticoli where Codice = ?"
        End If
        If CheCodice = "AutomezzoAziendale" Then
            QueryString = "Select Indice FROM TabellaAutomezziAziendali where Codice = ?"
        End If
        If g_ArchivioinCloud = True Then
            QueryString = TraduciQueryPerSQL(QueryString)
        End If
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", CodiceTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        ' Only the presence of a row matters, so the reader is never advanced.
        If myreader.HasRows = True Then
            EsistenzaCodice = True
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Returns the Codice of the first row whose PartitaIva matches, or an empty string when none
    ''' does. If several rows share a VAT number, which one comes first depends on the database,
    ''' because there is no ORDER BY.
    ''' </summary>
    Function TrovaCodiceAnagraficaDaPIva(PIvaTMP As String) As String

        Dim myreader As OleDbDataReader
        Dim mycmd As New OleDbCommand
        Dim QueryString As String

        TrovaCodiceAnagraficaDaPIva = ""
        QueryString = "Select Codice FROM TabellaAnagrafiche where PartitaIva = ?"
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", PIvaTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            TrovaCodiceAnagraficaDaPIva = myreader.Item("Codice")
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Returns True only when the code exists and its active flag equals 1. An unknown code or a
    ''' flag of 0 both return False.
    ''' </summary>
    Function ControllaSeCodiceAttivo(CodiceTMP As String, CheCodice As String) As Boolean

        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim myreader As OleDbDataReader

        ControllaSeCodiceAttivo = False
        QueryString = ""
        If CheCodice = "Articolo" Then
            QueryString = "Select ArticoloAttivo FROM TabellaArticoli where Codice = ?"
        End If
        If CheCodice = "Anagrafica" Then
            QueryString = "Select Attiva FROM TabellaAnagrafiche where Codice = ?"
        End If
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", CodiceTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            ' CheCodice is tested again because each table names its active column differently.
            ' Reading the other table's column would fail.
            If CheCodice = "Articolo" Then
                If myreader.Item("ArticoloAttivo") = 1 Then
                    ControllaSeCodiceAttivo = True
                End If
            End If
            If CheCodice = "Anagrafica" Then
                If myreader.Item("Attiva") = 1 Then
                    ControllaSeCodiceAttivo = True
                End If
            End If
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Reports whether an agent code is referenced anywhere. Documents are checked first. Customers
    ''' and suppliers are checked only if no document uses the agent, so at most two queries run.
    ''' </summary>
    Function AgenteUtilizzato(CodiceTMP As String) As Boolean

        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim mycmd2 As New OleDbCommand
        Dim myreader As OleDbDataReader
        Dim myreader2 As OleDbDataReader

        AgenteUtilizzato = False
        QueryString = "Select Indice FROM TabellaDocumenti where CodiceAgente = ?"
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", CodiceTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            AgenteUtilizzato = True
        End If
        myreader.Close()
        ' Returning early avoids the second query once a reference has been found.
        If AgenteUtilizzato = True Then Exit Function
        QueryString = "Select Indice FROM TabellaAnagrafiche where CodiceAgente = ?"
        mycmd2.CommandText = QueryString
        mycmd2.Parameters.AddWithValue("?", CodiceTMP)
        mycmd2.Connection = ConnessioneDB
        myreader2 = mycmd2.ExecuteReader()
        If myreader2.HasRows = True Then
            myreader2.Read()
            AgenteUtilizzato = True
        End If
        myreader2.Close()

    End Function

    ''' <summary>
    ''' Reads the saved column or sort setting for a grid on a form. OrdinamentoColonna chooses
    ''' which field to return: "Colonna" or "Ordinamento". With no saved row, or with any other
    ''' selector, the result is 0.
    ''' </summary>
    Function CaricaOrdinamentoGriglia(NomeForm As String, NomeGriglia As String, OrdinamentoColonna As String) As Integer

        On Error Resume Next
        Dim mycmd As New OleDbCommand

        CaricaOrdinamentoGriglia = 0
        Dim QueryString As String = "Select * from TabellaOrdinamentoGriglia where Form = ? and Griglia = ?"
        mycmd.CommandText = QueryString
        ' The form parameter is added before the grid parameter because OleDb binds "?"
        ' placeholders by position, not by name.
        mycmd.Parameters.AddWithValue("?", NomeForm)
        mycmd.Parameters.AddWithValue("?", NomeGriglia)
        mycmd.Connection = ConnessioneDB
        Dim myreader As OleDbDataReader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            If OrdinamentoColonna = "Colonna" Then
                CaricaOrdinamentoGriglia = myreader.Item("Colonna")
            End If
            If OrdinamentoColonna = "Ordinamento" Then
                CaricaOrdinamentoGriglia = myreader.Item("Ordinamento")
            End If
        Else
            CaricaOrdinamentoGriglia = 0
        End If
        myreader.Close()
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Counts articles for "Tutti", "Attivi" or "Non Attivi". A count that comes back as DBNull
    ''' leaves the default 0.
    ''' </summary>
    Function NumeroArticoli(TipoArticoli As String) As Long

        Dim mycmd As New OleDbCommand
        Dim QueryString As String = ""

        If TipoArticoli = "Tutti" Then
            QueryString = "Select count(*) as NumeroRecord from TabellaArticoli "
        End If
        If TipoArticoli = "Attivi" Then
            QueryString = "Select count(*) as NumeroRecord from TabellaArticoli WHERE ArticoloAttivo = 1 "
        End If
        If TipoArticoli = "Non Attivi" Then
            QueryString = "Select count(*) as NumeroRecord from TabellaArticoli WHERE ArticoloAttivo = 0 "
        End If
        mycmd.CommandText = QueryString
        mycmd.Connection = ConnessioneDB
        Dim myreader As OleDbDataReader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            If IsDBNull(myreader.Item("NumeroRecord")) = False Then
                NumeroArticoli = myreader.Item("NumeroRecord")
            End If
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Same counting pattern as NumeroArticoli, applied to customers and suppliers and filtered on
    ''' Attiva. The selectors are "Tutte", "Attive" and "Non Attive".
    ''' </summary>
    Function NumeroAnagrafiche(TipoAnagrafica As String) As Long

        On Error Resume Next
        Dim mycmd As New OleDbCommand
        Dim QueryString As String = ""

        If TipoAnagrafica = "Tutte" Then
            QueryString = "Select count(*) as NumeroRecord from TabellaAnagrafiche "
        End If
        If TipoAnagrafica = "Attive" Then
            QueryString = "Select count(*) as NumeroRecord from TabellaAnagrafiche WHERE Attiva = 1 "
        End If
        If TipoAnagrafica = "Non Attive" Then
            QueryString = "Select count(*) as NumeroRecord from TabellaAnagrafiche WHERE Attiva = 0 "
        End If
        mycmd.CommandText = QueryString
        mycmd.Connection = ConnessioneDB
        Dim myreader As OleDbDataReader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            If IsDBNull(myreader.Item("NumeroRecord")) = False Then
                NumeroAnagrafiche = myreader.Item("NumeroRecord")
            End If
        End If
        myreader.Close()
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Counts documents. "Tutti" removes the document-type filter, and Anno = 0 removes the year
    ''' filter. For example, a type with Anno 0 counts every year, while "Tutti" with a given year
    ''' counts every type in that year.
    ''' </summary>
    Function NumeroDocumenti(CodiceDocumento As String, Anno As Long) As Long

        On Error Resume Next
        Dim mycmd As New OleDbCommand
        Dim QueryString As String

        If CodiceDocumento <> "Tutti" Then
            If Anno = 0 Then
                QueryString = "Select count(*) as NumeroRecord from TabellaDocumenti WHERE CodiceDocumento = ?"
            Else
                ' The year is concatenated into the SQL as a number. Only the document code is a
                ' bound parameter.
                QueryString = "Select count(*) as NumeroRecord from TabellaDocumenti WHERE CodiceDocumento = ? and year(datadocumento) = " & Anno & " "
            End If
            ' The parameter is added only on the branches whose SQL contains a "?", which keeps
            ' the placeholder and parameter counts equal.
            mycmd.Parameters.AddWithValue("?", CodiceDocumento)
        Else
            If Anno = 0 Then
                ' "Indice > 0" keeps a WHERE clause on the unfiltered branch, matching the shape
                ' of the others.
                QueryString = "Select count(*) as NumeroRecord from TabellaDocumenti WHERE Indice > 0 "
            Else
                QueryString = "Select count(*) as NumeroRecord from TabellaDocumenti WHERE year(datadocumento) = " & Anno & " "
            End If
        End If
        mycmd.CommandText = QueryString
        mycmd.Connection = ConnessioneDB
        Dim myreader As OleDbDataReader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            If IsDBNull(myreader.Item("NumeroRecord")) = False Then
                NumeroDocumenti = myreader.Item("NumeroRecord")
            End If
        End If
        myreader.Close()
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Returns the most recent DataDocumento converted to a string, or an empty string when there
    ''' are no documents or the query fails.
    ''' </summary>
    Function TrovaDataUltimoDocumento() As String

        On Error Resume Next
        Dim mycmd As New OleDbCommand
        Dim QueryString As String

        QueryString = "Select DataDocumento from TabellaDocumenti WHERE Indice > 0 Order By DataDocumento DESC "
        mycmd.CommandText = QueryString
        mycmd.Connection = ConnessioneDB
        Dim myreader As OleDbDataReader = mycmd.ExecuteReader()
        TrovaDataUltimoDocumento = ""
        If myreader.HasRows = True Then
            myreader.Read()
            TrovaDataUltimoDocumento = myreader.Item("DataDocumento")
        End If
        myreader.Close()
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Describes the row with the highest Scarica as "code description (Quantità venduta: n)". Code
    ''' "A1", description "Vite" and Scarica 30 give "A1 Vite (Quantità venduta: 30)". With no rows
    ''' the result is empty.
    ''' </summary>
    Function ArticoloPiuVenduto() As String

        Dim mycmd As New OleDbCommand
        Dim QueryString As String

        ArticoloPiuVenduto = ""
        QueryString = "Select Codice, Descrizione, Scarica from TabellaMovimentiArticoli ORDER BY Scarica Desc "
        mycmd.CommandText = QueryString
        mycmd.Connection = ConnessioneDB
        Dim myreader As OleDbDataReader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            ArticoloPiuVenduto = myreader.Item("Codice") & " " & myreader.Item("Descrizione") & " (Quantità venduta: " & myreader.Item("Scarica") & ")"
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Checks whether any currently open form has the given Name. It returns on the first match.
    ''' </summary>
    Function VerificaFormAperto(nomeForm As String) As Boolean

        Dim frm As Form

        For Each frm In Application.OpenForms
            If frm.Name = nomeForm Then
                VerificaFormAperto = True
                Return VerificaFormAperto
            End If
        Next
        Return False

    End Function

    Function ControllaEsistenzaAgenti() As Boolean
        '-------------------------------------------------------------
        ' Controllo se esistono agenti attivi
        '-------------------------------------------------------------
        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim myreader As OleDbDataReader

        ControllaEsistenzaAgenti = False
        ' A single row with Attivo = 1 is enough. Inactive agents do not count.
        QueryString = "Select Indice FROM TabellaAgenti where Attivo = 1 "
        mycmd.CommandText = QueryString
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            ControllaEsistenzaAgenti = True
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Fetches an agent's commission percentage and type in a single query. An unknown code yields
    ''' percentage 0 and an empty type.
    ''' </summary>
    Function TrovaParametriAgente(CodiceAgenteTMP As String) As ParametriAgente
        '-------------------------------------------------------------
        ' Trova i parametri dell'agente
        '-------------------------------------------------------------
        Dim mycmd As New OleDbCommand
        Dim QueryString As String

        QueryString = "Select PercentualeProvvigione, TipoProvvigione FROM TabellaAgenti where Codice = ?"
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", CodiceAgenteTMP)
        mycmd.Connection = ConnessioneDB
        Dim myreader As OleDbDataReader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            TrovaParametriAgente.PercentualeProvvigione = myreader.Item("PercentualeProvvigione")
            TrovaParametriAgente.TipoProvvigione = myreader.Item("TipoProvvigione")
        Else
            TrovaParametriAgente.PercentualeProvvigione = 0
            TrovaParametriAgente.TipoProvvigione = ""
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Reads the same percentage as TrovaParametriAgente but on its own. It returns 0 when the
    ''' agent is not found.
    ''' </summary>
    Function TrovaPercentualeAgente(CodiceAgenteTMP As String) As Double
        '-------------------------------------------------------------
        ' Trova la percentuale di provvigione dell'agente
        '-------------------------------------------------------------
        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim myreader As OleDbDataReader

        TrovaPercentualeAgente = 0
        QueryString = "Select PercentualeProvvigione FROM TabellaAgenti where Codice = ?"
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", CodiceAgenteTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            TrovaPercentualeAgente = myreader.Item("PercentualeProvvigione")
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Reads only the commission type. It returns an empty string when the agent is not found.
    ''' </summary>
    Function TrovaTipoPercentualeAgente(CodiceAgenteTMP As String) As String
        '-------------------------------------------------------------
        ' Trova il tipo di provvigione dell'agente
        '-------------------------------------------------------------
        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim myreader As OleDbDataReader

        TrovaTipoPercentualeAgente = ""
        QueryString = "Select TipoProvvigione FROM TabellaAgenti where Codice = ?"
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", CodiceAgenteTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            TrovaTipoPercentualeAgente = myreader.Item("TipoProvvigione")
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' True when the agent has at least one row of per-group commissions. This lets a caller decide
    ''' whether TrovaPercentualeAgenteGruppo applies.
    ''' </summary>
    Function ControllaEsistenzaProvvigioniPerGruppo(CodiceAgenteTMP As String) As Boolean
        '-------------------------------------------------------------
        ' Controlla se l'agente ha provvigioni per gruppo
        '-------------------------------------------------------------
        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim myreader As OleDbDataReader

        ControllaEsistenzaProvvigioniPerGruppo = False
        QueryString = "Select CodiceAgente FROM TabellaGruppiProvvigioniAgenti where CodiceAgente = ?"
        mycmd.CommandText = QueryString
        mycmd.Parameters.AddWithValue("?", CodiceAgenteTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            ControllaEsistenzaProvvigioniPerGruppo = True
        End If
        myreader.Close()

    End Function

    ''' <summary>
    ''' Finds the agent's commission for the group of a given article. The article's Campo5 is
    ''' joined to GruppoProvvigione. When the article's group has no row for that agent, the result
    ''' is 0, the same as an explicit 0 percent.
    ''' </summary>
    Function TrovaPercentualeAgenteGruppo(CodiceAgenteTMP As String, CodiceArticoloTMP As String) As Double
        '-------------------------------------------------------------
        ' Trova la percentuale del gruppo
        '-------------------------------------------------------------
        Dim QueryString As String
        Dim mycmd As New OleDbCommand
        Dim myreader As OleDbDataReader

        TrovaPercentualeAgenteGruppo = 0
        QueryString = "Select PercentualeProvvigione " &
                      "FROM TabellaGruppiProvvigioniAgenti " &
                      "INNER JOIN TabellaArticoli ON TabellaArticoli.Campo5 = TabellaGruppiProvvigioniAgenti.GruppoProvvigione " &
                      "where CodiceAgente = ? and TabellaArticoli.Codice = ?"
        mycmd.CommandText = QueryString
        ' The agent parameter is added before the article parameter to match the order of the two
        ' placeholders in the WHERE clause.
        mycmd.Parameters.AddWithValue("?", CodiceAgenteTMP)
        mycmd.Parameters.AddWithValue("?", CodiceArticoloTMP)
        mycmd.Connection = ConnessioneDB
        myreader = mycmd.ExecuteReader()
        If myreader.HasRows = True Then
            myreader.Read()
            TrovaPercentualeAgenteGruppo = myreader.Item("PercentualeProvvigione")
        End If
        myreader.Close()

    End Function

End Module
