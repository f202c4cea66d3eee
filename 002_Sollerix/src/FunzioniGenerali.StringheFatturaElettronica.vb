' Provides independent text, date and database helpers that share no state with each other. Two
' functions rewrite strings one character at a time: one turns line breaks into spaces, the other
' keeps a whitelist and substitutes or blanks everything else. One checks for digits only, and one
' turns a partita IVA into four-digit groups driven by a random key. One formats a date as the
' first or last second of its day, and one asks the database whether purchase records exist for
' the configured partita IVA, using the globals for server address and partita IVA.
Imports System.Drawing.Printing
Partial Module FunzioniGenerali


    ''' <summary>
    ''' Replaces each CR and each LF with a space, so a CRLF pair becomes two spaces and output
    ''' length equals input length; an empty input yields an empty string.
    ''' </summary>
    Public Function PulisciStringaPerEsportazioniInTXT(ByVal TestoTMP As String) As String
        Dim TestoTMP2 As String = ""
        Dim TestoTMP3 As String = ""
        Dim i As Integer
        For i = 1 To Len(TestoTMP)
            TestoTMP2 = Mid(TestoTMP, i, 1)
            Select Case Asc(TestoTMP2)
                Case 10, 13
                    TestoTMP3 = TestoTMP3 & " "
                Case Else
                    TestoTMP3 = TestoTMP3 & TestoTMP2
            End Select
        Next i
        PulisciStringaPerEsportazioniInTXT = TestoTMP3
    End Function

    Public Function CriptaPartitaIvaFE(ByVal PartitaIvaTMP As String) As String
        Dim ChiaveMoltiplicazione As Long
        Dim i As Long
        Dim r1 As New Random
        Randomize()
        r1 = New Random
        ' Random.Next excludes its upper bound, so the key ranges from 1 to 10.
        ChiaveMoltiplicazione = r1.Next(1, 11)
        CriptaPartitaIvaFE = ""
        ' Each character becomes four digits: with key 3, a "4" at position 1 gives 4*1*5+17 =
        ' 0037 and at position 3 gives 4*3*3+177 = 0213; Val turns a non-digit into 0.
        For i = 1 To Len(PartitaIvaTMP)
            If i < ChiaveMoltiplicazione Then
                CriptaPartitaIvaFE = CriptaPartitaIvaFE & Format(((Val(Mid(PartitaIvaTMP, i, 1))) * i * 5) + 17, "0000")
            Else
                CriptaPartitaIvaFE = CriptaPartitaIvaFE & Format(((Val(Mid(PartitaIvaTMP, i, 1))) * i * 3) + 177, "0000")
            End If
        Next i


        ' The prefix carries the key times 17, e.g. key 3 gives 0051, so the result is four digits
        ' plus four per input character.
        CriptaPartitaIvaFE = Format(ChiaveMoltiplicazione * 17, "0000") & CriptaPartitaIvaFE
    End Function

    Public Function TrasformaDataPerFE2CSol(ByVal DataTMP As Date, ByVal Tipo As String) As String
        If IsDateCris(DataTMP) = False Then
            TrasformaDataPerFE2CSol = ""
            Exit Function
        End If
        ' Inizio and Fine give the first and last second of the day, e.g. 2/3 of a year gives
        ' yyyy-03-02T00:00:00; any other Tipo returns the date implicitly converted to text.
        Select Case Tipo
            Case "Inizio"
                TrasformaDataPerFE2CSol = Year(DataTMP) & "-" & Format(Month(DataTMP), "00") & "-" & Format(DateAndTime.Day(DataTMP), "00") & "T00:00:00"
            Case "Fine"
                TrasformaDataPerFE2CSol = Year(DataTMP) & "-" & Format(Month(DataTMP), "00") & "-" & Format(DateAndTime.Day(DataTMP), "00") & "T23:59:59"
            Case Else
                TrasformaDataPerFE2CSol = DataTMP
        End Select
    End Function

    Public Function StringaContieneSoloNumeri(ByVal Stringa As String) As Boolean
        StringaContieneSoloNumeri = True
        ' An empty string stays True; the loop does not stop at the first non-digit, and
        ' Char.IsDigit also accepts non-ASCII decimal digits.
        For i = 0 To Stringa.Length - 1
            If Char.IsDigit(Stringa(i)) = False Then
                StringaContieneSoloNumeri = False
            End If
        Next
    End Function

    Public Function PulisciStringaPerWeb(ByVal StringaIn As String)
        Dim ChrTMP As String
        Dim StringaOut As String = ""
        Dim i As Long
        For i = 1 To Len(StringaIn)
            ChrTMP = Mid(StringaIn, i, 1)
            ' Listed characters pass unchanged, the typographic apostrophe, euro sign and en dash
            ' are substituted, and anything else becomes a space, so length is preserved.
            Select Case ChrTMP
                Case "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z"
                Case "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                Case "&", " ", "\", "|", "!", "£", "$", "%", "/", "(", ")", "=", "?", "'", "ì", "^", "é", "è", "[", "*", "+", "]", "@", "ò", "à", "#", "°", "ù", "_", "-", ".", ":", ",", ";"
                Case "«", "»", "{", "}", "÷", "Ø", "ø", "µ"
                Case "’"
                    ChrTMP = "'"
                Case "€"
                    ChrTMP = "E"
                Case "–"
                    ChrTMP = "-"
                Case Else
                    ChrTMP = " "
            End Select
            StringaOut = StringaOut & ChrTMP
        Next
        PulisciStringaPerWeb = StringaOut
    End Function

    Public Function EsistenzaDocumentiAcquistatiFE() As Boolean
        Dim CDB1 As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        CDB1.ConnectionString = "provider=sqloledb;" & _
                                "Data Source=" & IPServerPrincipaleSQL & ";" & _
                                "Initial Catalog=DBUtenti;" & _
                                "User Id=WFLG_FE;" & _
                                "Password=PASSWORD_PLACEHOLDER;"
        CDB1.Open()

        Dim sSQL As String
        sSQL = "Select * FROM PacchettiFE WHERE PartitaIva = ? ORDER BY DataAcquisto "
        sSQL = TraduciQueryPerSQL(sSQL)
        cmd.CommandText = sSQL
        ' A null configured partita IVA is sent as an empty string; OleDb binds the ? by position,
        ' not by parameter name.
        cmd.Parameters.AddWithValue("@PartitaIva", If(g_PartitaIvaInseritaInConfigurazioni, ""))
        cmd.Connection = CDB1
        Dim DR1 As OleDb.OleDbDataReader
        DR1 = cmd.ExecuteReader
        ' Only whether any row exists matters; no column or ordering is read.
        If DR1.HasRows = True Then
            EsistenzaDocumentiAcquistatiFE = True
        Else
            EsistenzaDocumentiAcquistatiFE = False
        End If
        DR1.Close()
        CDB1.Close()
    End Function
End Module
