' Filters strings against a fixed set of characters, and reads, generates and records article
' barcodes in TabellaCodiciABarre through the shared ConnessioneDB. None of the barcode routines
' open or close ConnessioneDB, so it must already be open when they are called.
' CreaBarcodeEAN13Random relies on ControllaEsistenzaCodiceABarre to reject any code already
' stored. AssociaBarcodeAdArticolo inserts without that check. Several routines build their SQL in
' the global g_Comando, so after any of them it holds the last statement built here. The last
' routine seeds the link table on a connection of its own.
Imports System.Data.OleDb


Partial Module FunzioniGenerali


#Region "Utility OK"


#Region "Tutto"

    ''' <summary>
    ''' Keeps only whitelisted characters and silently drops the rest: spaces, CR, LF, digits, the
    ''' 26 Latin letters, some accented vowels, common punctuation and a few symbols. For example,
    ''' "Ab" &amp; vbTab &amp; "Ç" becomes "AbÇ". Nothing or "" returns "" because Len gives 0 and
    ''' the loop never runs.
    ''' </summary>
    Public Function PulisciStringaDaCaratteriSpeciali(ByVal StringaDaPulire As String) As String
        Dim StringaNuova As String
        Dim CaratereVero As String
        Dim CodiceCarattere As String
        Dim i As Integer

        StringaNuova = ""
        For i = 1 To Len(StringaDaPulire)
            CaratereVero = Mid(StringaDaPulire, i, 1)
            ' Each character is tested in lower case but appended in its original case, so "Q"
            ' matches "q" and stays "Q". This is why the lists only need lower-case letters.
            CodiceCarattere = LCase(CaratereVero)

            Select Case CodiceCarattere
                Case " ", vbCr, vbLf

                    StringaNuova = StringaNuova & CaratereVero

                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    StringaNuova = StringaNuova & CaratereVero

                Case "q", "w", "e", "r", "t", "y", "u", "i", "o", "p", "a", "s", "d", "f", "g", "h", "j", "k", "l", "z", "x", "c", "v", "b", "n", "m"
                    StringaNuova = StringaNuova & CaratereVero

                Case "è", "ò", "à", "ù", "ì"
                    StringaNuova = StringaNuova & CaratereVero

                Case "\", "|", "!", """", "£", "$", "%", "&", "/", "(", ")", "=", "?", "'", "ì", "^", "[", "é", "]", "*", "+", "ç", "@", "°", "#", "§", "<", ">", ",", ";", ".", ":", "-", "_"
                    StringaNuova = StringaNuova & CaratereVero

                Case "«", "»", "{", "}", "Ø", LCase("Ø"), "µ", LCase("µ")
                    StringaNuova = StringaNuova & CaratereVero

                ' Any character not matched above, such as a tab or "ñ", is dropped.
                Case Else
            End Select
        Next i
        Return StringaNuova
    End Function

    ''' <summary>
    ''' Removes only spaces, CR and LF and keeps every other character, tabs included. For example,
    ''' "12 34" &amp; vbCrLf returns "1234".
    ''' </summary>
    Public Function PulisciStringaDaSpazi(ByVal StringaDaPulire As String) As String
        Dim StringaNuova As String
        Dim CaratereVero As String
        Dim CodiceCarattere As String
        Dim i As Integer

        StringaNuova = ""
        For i = 1 To Len(StringaDaPulire)
            CaratereVero = Mid(StringaDaPulire, i, 1)
            CodiceCarattere = LCase(CaratereVero)

            Select Case CodiceCarattere
                Case " ", vbCr, vbLf

                Case " "

                Case Else
                    StringaNuova = StringaNuova & CaratereVero
            End Select
        Next i

        Return StringaNuova
    End Function

    ''' <summary>
    ''' Returns CodiceABarre from the first row the reader yields for the article code. It returns
    ''' "" when the article does not exist or has no barcode, because the LEFT JOIN then gives NULL.
    ''' There is no ORDER BY, so an article with several barcodes gets whichever row comes first.
    ''' Extra rows from the warehouse join do not change which value is returned.
    ''' </summary>
    Public Function TrovaCodiceABarreArticolo(ByVal CodiceArticoloTMP As String) As String
        Dim Comando As New OleDbCommand
        Dim Comando_Answer As OleDbDataReader
        Dim CodiceABarreTMP As String

        TrovaCodiceABarreArticolo = ""
        'Clausola Where
        CodiceABarreTMP = "Select CodiceABarre FROM (TabellaArticoli LEFT JOIN TabellaCodiciABarre ON TabellaCodiciABarre.CodiceArticoloAssociato = TabellaArticoli.Codice) LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice Where TabellaArticoli.Codice = ? "
        If g_ArchivioinCloud = True Then
            CodiceABarreTMP = TraduciQueryPerSQL(CodiceABarreTMP)
        End If
        Comando.CommandText = CodiceABarreTMP
        ' OleDb binds "?" placeholders by position, so the parameter name has no effect. A Nothing
        ' code is sent as "".
        Comando.Parameters.AddWithValue("@Codice", If(CodiceArticoloTMP, ""))
        Comando.Connection = ConnessioneDB
        Comando_Answer = Comando.ExecuteReader()
        If Comando_Answer.HasRows = True Then
            Comando_Answer.Read()
            If Not IsDBNull(Comando_Answer("CodiceABarre")) Then
                TrovaCodiceABarreArticolo = Comando_Answer("CodiceABarre")
            End If
        End If
        Comando_Answer.Close()
    End Function

    ''' <summary>
    ''' Pads ParteFissa with random digits to 12 characters, then appends the EAN-13 check digit. It
    ''' retries until the code is absent from TabellaCodiciABarre. Int(9 * Rnd()) yields 0 to 8, so
    ''' a random digit is never 9. A ParteFissa of 12 or more characters gets no random digits.
    ''' </summary>
    Public Function CreaBarcodeEAN13Random(ByVal ParteFissa As String) As String
        Dim CarattereLetti As String
        Dim i As Integer
        Dim Somma As Integer
        Dim Resto As Integer
        Dim ProssimoNumero As Long
        Dim BarCodeEAN13 As String
        Dim ControllaDoppio As Boolean

        BarCodeEAN13 = ParteFissa
        ControllaDoppio = False
        ' Seeds Rnd from the system timer so separate runs produce different sequences.
        Randomize()
        Do
            For i = 1 To 12 - Len(BarCodeEAN13)
                ProssimoNumero = Int(9 * Rnd())
                ' evita un primo numero uguale a 2
                If i = 1 And ProssimoNumero = 2 Then
                    ' This applies only to the first random digit, not to ParteFissa. A drawn 2
                    ' becomes 3, so 3 is twice as likely in that position.
                    ProssimoNumero = 3
                End If
                BarCodeEAN13 = BarCodeEAN13 & ConvertiInStringa(ProssimoNumero)
            Next i
            ' Even positions 12, 10 … 2 are weighted 3 and odd positions 11 … 1 are weighted 1.
            ' For "400638133393", the even digits 0+6+8+3+3+3 give 23, times 3 is 69. The odd
            ' digits 4+0+3+1+3+9 give 20. The total is 89.
            Somma = 0
            ' Calcola la somma dei valori

            For i = 12 To 2 Step -2
                CarattereLetti = Mid(BarCodeEAN13, i, 1)
                Somma = Somma + 3 * Val(CarattereLetti)
            Next i

            For i = 11 To 1 Step -2
                CarattereLetti = Mid(BarCodeEAN13, i, 1)
                Somma = Somma + Val(CarattereLetti)
            Next i

            ' For the example, 89 Mod 10 = 9 gives check digit 1, producing "4006381333931". A sum
            ' ending in 0 gives 10 here, which is then mapped to 0.
            Resto = 10 - (Somma Mod 10)
            If Resto = 10 Then
                Resto = 0
            End If
            BarCodeEAN13 = BarCodeEAN13 & ConvertiInStringa(Resto)

            ' Any row in TabellaCodiciABarre counts as taken, active or not. On a clash the random
            ' digits are drawn again from ParteFissa, and the loop only ends on an unused code.
            ' A ParteFissa with no room for random digits returns "" on a clash.
            ControllaDoppio = ControllaEsistenzaCodiceABarre(BarCodeEAN13)
            If ControllaDoppio = True Then
                If Len(ParteFissa) >= 12 Then
                    Return ""
                End If
                ' Resetting to ParteFissa discards the rejected random digits and check digit
                ' before the next draw.
                BarCodeEAN13 = ParteFissa
                ControllaDoppio = True
            Else
                ControllaDoppio = False
            End If
        Loop While ControllaDoppio = True


        CreaBarcodeEAN13Random = BarCodeEAN13

    End Function

    ''' <summary>
    ''' Returns True when at least one row holds exactly this code, whatever its Attivo value.
    ''' Nothing is looked up as "".
    ''' </summary>
    Public Function ControllaEsistenzaCodiceABarre(ByVal CodiceABarreTMP As String) As Boolean
        Dim Comando As New OleDbCommand
        Dim Comando_Answer As OleDbDataReader

        ControllaEsistenzaCodiceABarre = False
        ' Overwrites the global g_Comando, so any statement text the caller had stored there is
        ' lost.
        g_Comando = "Select Indice from TabellaCodiciABarre where CodiceABarre = ?  "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@CodiceABarre", If(CodiceABarreTMP, ""))
        Comando.Connection = ConnessioneDB
        Comando_Answer = Comando.ExecuteReader()
        If Comando_Answer.HasRows = True Then
            Comando_Answer.Read()
            ControllaEsistenzaCodiceABarre = True
        End If
        Comando_Answer.Close()
    End Function

    ''' <summary>
    ''' Inserts one barcode row with Attivo = 1, linking both the article's index and its code. It
    ''' does not look for an existing row with the same barcode, so the caller must run that check
    ''' first, for example with ControllaEsistenzaCodiceABarre.
    ''' </summary>
    Public Sub AssociaBarcodeAdArticolo(ByVal IndiceArticoloTMP As Long, ByVal CodiceArticoloTMP As String, ByVal BarcodeDaAssociareTMP As String)
        Dim Comando As New OleDbCommand

        g_Comando = "INSERT INTO TabellaCodiciABarre (IndiceArticoloAssociatoOK, CodiceArticoloAssociato, CodiceABarre, Attivo)"
        g_Comando = g_Comando & "VALUES ("
        ' The index is written into the SQL text through Val rather than as a parameter, so 42
        ' adds "42,". The two text values fill the "?" placeholders by position, in the order they
        ' are added below.
        g_Comando = g_Comando & "" & Val(IndiceArticoloTMP) & ","
        g_Comando = g_Comando & "?, "
        g_Comando = g_Comando & "?,"
        g_Comando = g_Comando & "1"
        g_Comando = g_Comando & ")"
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@CodiceArticoloAssociato", If(CodiceArticoloTMP, ""))
        Comando.Parameters.AddWithValue("@CodiceABarre", If(BarcodeDaAssociareTMP, ""))
        Comando.Connection = ConnessioneDB
        ' An exception from ExecuteNonQuery is not caught here and reaches the caller.
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub


    ''' <summary>
    ''' Opens and closes ConnessioneDBLSollerix itself, so the connection must be closed when this is
    ''' called. The five default rows are only inserted when no row has Indice &gt; 0.
    ''' </summary>
    Public Sub InserisciLinkStartDiDefaultSeTabellaVuota()
        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim Comando_Answer1 As OleDbDataReader

        ' Open throws InvalidOperationException if the connection is already open.
        ConnessioneDBLSollerix.Open()

        ' Rows with Indice 0 or below are not counted, so a table holding only such rows is still
        ' seeded.
        g_Comando = "Select * from TabellaLinkStart where Indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBLSollerix
        Comando_Answer1 = Comando.ExecuteReader()
        If Comando_Answer1.HasRows = False Then
            ' All five inserts use the same two header labels and set both visibility flags to 1;
            ' only the description and link differ. The values are built into the SQL text through
            ' ConvertiInStringa rather than passed as parameters, and Comando1 is reused for every
            ' insert.
            g_Comando = "INSERT INTO TabellaLinkStart (Label1Start, Label2Start, Descrizione, Link, VisibileGratis, VisibileAttivati)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Vuoi imparare ad utilizzare al meglio Sollerix?',"
            g_Comando = g_Comando & "'Consulta le seguenti sezioni:',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("Consulta il manuale d'uso") & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("https://www.gestionale-fatture.example/manuale/v9/") & "',"
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "1"
            g_Comando = g_Comando & ")"
            Comando1.CommandText = g_Comando
            Comando1.Connection = ConnessioneDBLSollerix
            Comando1.ExecuteNonQuery()
            Comando1.Dispose()

            g_Comando = "INSERT INTO TabellaLinkStart (Label1Start, Label2Start, Descrizione, Link, VisibileGratis, VisibileAttivati)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Vuoi imparare ad utilizzare al meglio Sollerix?',"
            g_Comando = g_Comando & "'Consulta le seguenti sezioni:',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("Guarda le video guide") & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("https://www.gestionale-fatture.example/video") & "',"
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "1"
            g_Comando = g_Comando & ")"
            Comando1.CommandText = g_Comando
            Comando1.Connection = ConnessioneDBLSollerix
            Comando1.ExecuteNonQuery()
            Comando1.Dispose()

            g_Comando = "INSERT INTO TabellaLinkStart (Label1Start, Label2Start, Descrizione, Link, VisibileGratis, VisibileAttivati)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Vuoi imparare ad utilizzare al meglio Sollerix?',"
            g_Comando = g_Comando & "'Consulta le seguenti sezioni:',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("Leggi le FAQ più frequenti") & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("https://www.gestionale-fatture.example/faq") & "',"
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "1"
            g_Comando = g_Comando & ")"
            Comando1.CommandText = g_Comando
            Comando1.Connection = ConnessioneDBLSollerix
            Comando1.ExecuteNonQuery()
            Comando1.Dispose()

            g_Comando = "INSERT INTO TabellaLinkStart (Label1Start, Label2Start, Descrizione, Link, VisibileGratis, VisibileAttivati)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Vuoi imparare ad utilizzare al meglio Sollerix?',"
            g_Comando = g_Comando & "'Consulta le seguenti sezioni:',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("Accedi al forum di supporto »") & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("https://supporto.gestionale-fatture.example") & "',"
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "1"
            g_Comando = g_Comando & ")"
            Comando1.CommandText = g_Comando
            Comando1.Connection = ConnessioneDBLSollerix
            Comando1.ExecuteNonQuery()
            Comando1.Dispose()

            g_Comando = "INSERT INTO TabellaLinkStart (Label1Start, Label2Start, Descrizione, Link, VisibileGratis, VisibileAttivati)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Vuoi imparare ad utilizzare al meglio Sollerix?',"
            g_Comando = g_Comando & "'Consulta le seguenti sezioni:',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("Richiedi maggiori informazioni per la conservazione sostitutiva delle fatture elettroniche  ...") & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa("https://www.gestionale-fatture.example/it/fatturapa") & "',"
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "1"
            g_Comando = g_Comando & ")"
            Comando1.CommandText = g_Comando
            Comando1.Connection = ConnessioneDBLSollerix
            Comando1.ExecuteNonQuery()
            Comando1.Dispose()
        End If

        ' The check reader stays open until all inserts have run, and is closed before the
        ' connection.
        Comando_Answer1.Close()

        ConnessioneDBLSollerix.Close()
    End Sub


#End Region

#End Region

End Module
