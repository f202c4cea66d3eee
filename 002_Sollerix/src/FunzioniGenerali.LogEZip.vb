' Groups shared helpers for colour and text conversion, a browser-path lookup, session-event
' logging, archive creation and extraction, window-size saving and stylesheet copying. ScriviLog
' writes each event as a TabellaLog row over ConnessioneDBLSollerix and prepends a line to the
' text file at g_PathFileLogGenericoTXT through ScriviLogGenericoSuTXT. When the application
' closes, ScriviLog hands over to ScriviLogSuDatabase, which copies those rows to ConnessioneDB
' and calls PulisciLog to delete them only after a full copy. ScriviLog, PulisciLog and
' ScriviLogSuDatabase derive the NomeDatabase key from g_TipoDatabaseUtilizzato in the same way,
' so they must stay in step for the delete to match the rows written. The logging routines run
' under On Error Resume Next, so their failures are skipped silently rather than raised.
Partial Module FunzioniGenerali

#Region "Funzioni"

    ''' <summary>
    ''' Strips every "#", then reads two hex digits per channel for a 6-digit code, or doubles each
    ''' digit for a 3-digit code; e.g. "#F80" gives FF, 88, 00, so 255, 136, 0, and "1A2B3C" gives
    ''' 26, 43, 60. Any other length leaves all channels at 0 and returns opaque black. There is no
    ''' error handler, so a non-hex digit makes Integer.Parse throw to the caller.
    ''' </summary>
    Function ConvertiEsadecimaleToColor(EsadecimaleTMP As String) As Color
        Dim Rosso As Integer
        Dim Verde As Integer
        Dim Blu As Integer

        If EsadecimaleTMP.IndexOf("#"c) <> -1 Then
            EsadecimaleTMP = EsadecimaleTMP.Replace("#", "") 'Rimuovo eventuale #
        End If
        Rosso = 0
        Verde = 0
        Blu = 0

        If EsadecimaleTMP.Length = 6 Then 'Codice esadecimale con 6 cifre
            Rosso = Integer.Parse(EsadecimaleTMP.Substring(0, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
            Verde = Integer.Parse(EsadecimaleTMP.Substring(2, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
            Blu = Integer.Parse(EsadecimaleTMP.Substring(4, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
        ElseIf EsadecimaleTMP.Length = 3 Then 'Codice esadecimale con 3 cifre
            Rosso = Integer.Parse(EsadecimaleTMP(0).ToString & EsadecimaleTMP(0).ToString, System.Globalization.NumberStyles.AllowHexSpecifier)
            Verde = Integer.Parse(EsadecimaleTMP(1).ToString & EsadecimaleTMP(1).ToString, System.Globalization.NumberStyles.AllowHexSpecifier)
            Blu = Integer.Parse(EsadecimaleTMP(2).ToString & EsadecimaleTMP(2).ToString, System.Globalization.NumberStyles.AllowHexSpecifier)
        End If

        Return System.Drawing.Color.FromArgb(Rosso, Verde, Blu)
    End Function

    ''' <summary>
    ''' Checks four fixed install locations in turn and keeps the last one that exists, so when
    ''' several are present the later checks win; returns an empty string when none exists.
    ''' </summary>
    Function ChromeInstallato() As String
        Dim NomeEseguibile As String

        NomeEseguibile = ""

        If System.IO.File.Exists("C:\Program Files (x86)\Google\Chrome\Application\chrome.exe") Then
            NomeEseguibile = "C:\Program Files (x86)\Google\Chrome\Application\chrome.exe"
        End If
        If System.IO.File.Exists("C:\Programmi\Google\Chrome\Application\chrome.exe") Then
            NomeEseguibile = "C:\Programmi\Google\Chrome\Application\chrome.exe"
        End If
        If System.IO.File.Exists("C:\Programmi (x86)\Google\Chrome\Application\chrome.exe") Then
            NomeEseguibile = "C:\Programmi (x86)\Google\Chrome\Application\chrome.exe"
        End If
        If System.IO.File.Exists("C:\Program files\Google\Chrome\Application\chrome.exe") Then
            NomeEseguibile = "C:\Program files\Google\Chrome\Application\chrome.exe"
        End If

        Return NomeEseguibile
    End Function

    ''' <summary>
    ''' Walks the string one character at a time with the 1-based Len and Mid and replaces each
    ''' grave-accented vowel with the plain vowel plus an apostrophe, e.g. "Città" becomes "Citta'".
    ''' The match goes through LCase, so an upper-case "È" also becomes lower-case "e'"; other
    ''' characters, including acute accents such as "é", are copied unchanged. An empty input
    ''' returns an empty string.
    ''' </summary>
    Function SostituisciLettereAccentate(StringaTMP As String) As String
        Dim Stringa1 As String
        Dim Stringa2 As String
        Dim Stringa3 As String
        Dim Stringa4 As String
        Stringa1 = ""
        Stringa2 = ""
        Stringa3 = ""
        Stringa4 = ""

        For i As Integer = 1 To Len(StringaTMP)

            Stringa2 = Mid(StringaTMP, i, 1)

            Select Case LCase(Stringa2)
                Case "à"
                    Stringa3 = "a'"
                Case "è"
                    Stringa3 = "e'"
                Case "ì"
                    Stringa3 = "i'"
                Case "ò"
                    Stringa3 = "o'"
                Case "ù"
                    Stringa3 = "u'"
                Case Else
                    Stringa3 = Stringa2
            End Select

            Stringa1 = Stringa1 & Stringa3
        Next

        Stringa4 = Stringa1

        Return Stringa4
    End Function

    ''' <summary>
    ''' Deletes every TabellaLog row whose NomeDatabase matches the current database key, using the
    ''' same key rule as ScriviLog, so it removes the rows written for this database. When
    ''' g_TipoDatabaseUtilizzato matches none of the three cases, the key stays empty and only rows
    ''' with an empty NomeDatabase are removed.
    ''' </summary>
    Sub PulisciLog()
        ' With Resume Next, a failed Open or DELETE is skipped and the Sub still reaches Close, so
        ' callers get no sign that the rows survived.
        On Error Resume Next
        Dim ScriviLog As New OleDb.OleDbCommand
        Dim DescrizioneTMP As String
        Dim NomeDatabaseAppoggio As String
        NomeDatabaseAppoggio = ""

        '--------------------------------------------------------------------------------------
        'Legge nome database utilizzato su CLOUD
        '--------------------------------------------------------------------------------------
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                NomeDatabaseAppoggio = System.IO.Path.GetFileNameWithoutExtension(g_DBNome)
            Case "SQLServerLocale"
                NomeDatabaseAppoggio = g_NomeDatabaseSQLLocale
            Case "inCloud"
                NomeDatabaseAppoggio = g_NomeDataBaseinCloud
        End Select
        '--------------------------------------------------------------------------------------

        If ConnessioneDBLSollerix.State = ConnectionState.Closed Then
            ' Opens only when closed, so a connection the caller already opened is reused; the Sub
            ' still closes it at the end, whoever opened it.
            ConnessioneDBLSollerix.Open()
        End If

        ' The OLE DB provider binds parameters by position, not by name, so "@NomeDatabase" is
        ' only a label and fills the single "?".
        DescrizioneTMP = "DELETE From TabellaLog Where NomeDatabase = ? "
        ScriviLog.CommandText = DescrizioneTMP
        ScriviLog.Parameters.AddWithValue("@NomeDatabase", NomeDatabaseAppoggio)
        ScriviLog.Connection = ConnessioneDBLSollerix
        ScriviLog.ExecuteNonQuery()
        ScriviLog.Dispose()

        '------------------------------------------------------------------------------------

        ConnessioneDBLSollerix.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Writes one event row to TabellaLog on ConnessioneDBLSollerix and prepends a matching line to
    ''' the text log. When Descrizione is "Accesso", it first checks whether the previous session
    ''' for this database ended normally, and if not, records an abnormal-closure row before the
    ''' access row. With ChiusuraApplicazione set, it ends by calling ScriviLogSuDatabase, which
    ''' moves the rows to ConnessioneDB and closes the connection; otherwise it closes the
    ''' connection itself.
    ''' </summary>
    Sub ScriviLog(ByVal Utente As String, ByVal NomeComputer As String, ByVal DataEdOra As String, ByVal Descrizione As String, Optional ByVal ChiusuraApplicazione As Boolean = False)
        On Error Resume Next

        Dim scrivilog As New OleDb.OleDbCommand
        Dim scrivilog1 As New OleDb.OleDbCommand
        Dim letturalog As OleDb.OleDbDataReader
        Dim NomeDatabaseAppoggio As String
        NomeDatabaseAppoggio = ""
        Dim SuffissoNomeDatabase As String
        SuffissoNomeDatabase = ""

        '--------------------------------------------------------------------------------------
        'Legge nome database utilizzato su CLOUD
        '--------------------------------------------------------------------------------------
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                NomeDatabaseAppoggio = System.IO.Path.GetFileNameWithoutExtension(g_DBNome)
                ' SuffissoNomeDatabase only labels the text-log lines by storage kind; for the
                ' cloud case it shows g_CloudCode, not the database name used as the row key.
                SuffissoNomeDatabase = "DBA (" & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & ")"
            Case "SQLServerLocale"
                NomeDatabaseAppoggio = g_NomeDatabaseSQLLocale
                SuffissoNomeDatabase = "DBSQL (" & g_NomeDatabaseSQLLocale & ")"
            Case "inCloud"
                NomeDatabaseAppoggio = g_NomeDataBaseinCloud
                SuffissoNomeDatabase = "DBCLOUD (" & g_CloudCode & ")"
        End Select
        '--------------------------------------------------------------------------------------
        If ConnessioneDBLSollerix.State = ConnectionState.Closed Then
            ConnessioneDBLSollerix.Open()
        End If
        '-----------------------------------------
        If Descrizione = "Accesso" Then
            ' Sorting newest first makes the single Read below return the last event recorded for
            ' this database.
            g_Comando = "Select * FROM TabellaLog where NomeDatabase = ? order by DataEdOra Desc "
            scrivilog.CommandText = g_Comando
            scrivilog.Parameters.AddWithValue("@NomeDatabase", NomeDatabaseAppoggio)
            scrivilog.Connection = ConnessioneDBLSollerix
            letturalog = scrivilog.ExecuteReader()
            If letturalog.HasRows = True Then
                letturalog.Read()
                Dim DescrizioneUltima As Object
                DescrizioneUltima = letturalog("Descrizione")
                ' The reader is closed before any INSERT, so the same connection is free for the
                ' commands that follow.
                letturalog.Close()
                ' A last event other than these three closing descriptions means the previous run
                ' logged no orderly end; e.g. a last row reading "Accesso" triggers the extra row.
                ' The extra row reuses the caller's DataEdOra, so it carries the time of the new
                ' access, not of the earlier end.
                If DescrizioneUltima <> "Termina sessione" And DescrizioneUltima <> "Disconnessione" And DescrizioneUltima <> "Aggiornamento database completato correttamente" Then
                    'In questo caso versione applicativo termina sessione in anomalia
                    'Scrivo record su tabella Log per indicare la chiusura del applicativo in anomalia
                    Dim StringaSql As String
                    StringaSql = "INSERT INTO TabellaLog (NomeDatabase, Utente, NomeComputer, DataEdOra, [Descrizione], Release) "

                    StringaSql = StringaSql & "VALUES (?, ?, ?, ?, ?, ?)"

                    scrivilog1.CommandText = StringaSql
                    scrivilog1.Parameters.Clear()
                    scrivilog1.Parameters.AddWithValue("@NomeDatabase", ConvertiInStringa(NomeDatabaseAppoggio))
                    scrivilog1.Parameters.AddWithValue("@Utente", ConvertiInStringa(Utente))
                    scrivilog1.Parameters.AddWithValue("@NomeComputer", ConvertiInStringa(NomeComputer))
                    scrivilog1.Parameters.AddWithValue("@DataEdOra", DataEdOra)
                    scrivilog1.Parameters.AddWithValue("@Descrizione", "« Chiusura anomala applicazione »")
                    scrivilog1.Parameters.AddWithValue("@Release", g_Versione)
                    scrivilog1.Connection = ConnessioneDBLSollerix
                    scrivilog1.ExecuteNonQuery()

                    scrivilog1.Dispose()

                    ' This text line omits g_Versione, unlike the line written for the event
                    ' itself below.
                    ScriviLogGenericoSuTXT(DataEdOra & " - " & SuffissoNomeDatabase & " - " & "« Chiusura anomala applicazione »")
                End If
            Else
                letturalog.Close()
            End If
        End If
        '-----------------------------------------
        Dim StringaSql1 As String
        StringaSql1 = "INSERT INTO TabellaLog (NomeDatabase, Utente, NomeComputer, DataEdOra, [Descrizione], Release) "

        StringaSql1 = StringaSql1 & "VALUES (?, ?, ?, ?, ?, ?)"

        scrivilog1.CommandText = StringaSql1
        ' Clear drops the six parameters left over when the abnormal-closure branch ran, so only
        ' these six remain for the six positional placeholders.
        scrivilog1.Parameters.Clear()
        scrivilog1.Parameters.AddWithValue("@NomeDatabase", ConvertiInStringa(NomeDatabaseAppoggio))
        scrivilog1.Parameters.AddWithValue("@Utente", ConvertiInStringa(Utente))
        scrivilog1.Parameters.AddWithValue("@NomeComputer", ConvertiInStringa(NomeComputer))
        scrivilog1.Parameters.AddWithValue("@DataEdOra", DataEdOra)
        scrivilog1.Parameters.AddWithValue("@Descrizione", Descrizione)
        scrivilog1.Parameters.AddWithValue("@Release", g_Versione)
        scrivilog1.Connection = ConnessioneDBLSollerix
        scrivilog1.ExecuteNonQuery()

        scrivilog1.Dispose()

        ' The text-log line holds DataEdOra, version, storage label and description, separated by
        ' " - "; ScriviLogGenericoSuTXT puts it at the top of the file.
        ScriviLogGenericoSuTXT(DataEdOra & " - " & g_Versione & " - " & SuffissoNomeDatabase & " - " & Descrizione)
        ' ScriviLogSuDatabase closes ConnessioneDBLSollerix itself, so only the other branch needs
        ' to close it here.
        If ChiusuraApplicazione Then
            ScriviLogSuDatabase()
        Else
            ConnessioneDBLSollerix.Close()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies this database's rows from TabellaLog on ConnessioneDBLSollerix to TabellaLog on
    ''' ConnessioneDB, then clears them from the first only when every row was copied.
    ''' </summary>
    Sub ScriviLogSuDatabase()
        On Error Resume Next
        Dim scrivilogAccess As New OleDb.OleDbCommand
        Dim scrivilogonline As New OleDb.OleDbCommand
        Dim scrivilogonline1 As New OleDb.OleDbCommand
        Dim letturalog As OleDb.OleDbDataReader
        Dim NomeDatabaseAppoggio As String
        NomeDatabaseAppoggio = ""
        Dim SqlCloud As String
        Dim StringaSql1 As String
        ' Starts True and turns False as soon as any single insert reports an error; only a fully
        ' copied set lets PulisciLog delete the source rows, otherwise they stay for a later call.
        Dim CopiaCompleta As Boolean = True

        '--------------------------------------------------------------------------------------
        'Legge nome database utilizzato su CLOUD
        '--------------------------------------------------------------------------------------
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                NomeDatabaseAppoggio = System.IO.Path.GetFileNameWithoutExtension(g_DBNome)
            Case "SQLServerLocale"
                NomeDatabaseAppoggio = g_NomeDatabaseSQLLocale
            Case "inCloud"
                NomeDatabaseAppoggio = g_NomeDataBaseinCloud
        End Select
        '--------------------------------------------------------------------------------------

        SqlCloud = ""
        ' Returns before touching either connection when the program runs from one fixed folder,
        ' compared case-insensitively, so runs from there copy nothing and keep their local rows.
        If LCase(System.Windows.Forms.Application.StartupPath) = LCase("F:\SVILUPPO\Sollerix\Progetto\bin\Debug") Then
            Exit Sub
        End If

        If ConnessioneDBLSollerix.State = ConnectionState.Closed Then
            ConnessioneDBLSollerix.Open()
        End If
        g_Comando = "Select * FROM TabellaLog where NomeDatabase = ? "
        scrivilogonline1.CommandText = g_Comando
        scrivilogonline1.Parameters.AddWithValue("@NomeDatabase", NomeDatabaseAppoggio)
        scrivilogonline1.Connection = ConnessioneDBLSollerix
        letturalog = scrivilogonline1.ExecuteReader()
        If letturalog IsNot Nothing AndAlso letturalog.HasRows = True Then
            While letturalog.Read()
                ' The destination insert lists five columns and leaves NomeDatabase out; the
                ' values come from the current reader row.
                StringaSql1 = "INSERT INTO TabellaLog (Utente, NomeComputer, DataEdOra, [Descrizione], Release) "

                StringaSql1 = StringaSql1 & "VALUES (?, ?, ?, ?, ?)"

                scrivilogAccess.CommandText = StringaSql1
                scrivilogAccess.Parameters.Clear()
                scrivilogAccess.Parameters.AddWithValue("@Utente", ConvertiInStringa(letturalog("Utente")))
                scrivilogAccess.Parameters.AddWithValue("@NomeComputer", ConvertiInStringa(letturalog("NomeComputer")))
                ' Appending "" turns a DBNull value into an empty string rather than passing
                ' DBNull as the parameter.
                scrivilogAccess.Parameters.AddWithValue("@DataEdOra", letturalog("DataEdOra") & "")
                scrivilogAccess.Parameters.AddWithValue("@Descrizione", ConvertiInStringa(letturalog("Descrizione")))
                scrivilogAccess.Parameters.AddWithValue("@Release", letturalog("Release") & "")
                ' ConnessioneDB is never opened or closed by this Sub, so the caller must have it
                ' open; a closed one makes every insert fail and leaves CopiaCompleta False.
                scrivilogAccess.Connection = ConnessioneDB
                ' Clearing Err before each insert makes Err.Number reflect that insert alone, not
                ' an earlier skipped error.
                Err.Clear()
                scrivilogAccess.ExecuteNonQuery()
                If Err.Number <> 0 Then CopiaCompleta = False
                scrivilogAccess.Dispose()
            End While
        End If
        ' The reader is closed before PulisciLog runs its DELETE on the same
        ' ConnessioneDBLSollerix.
        letturalog.Close()

        ' PulisciLog closes the connection itself; when the copy was incomplete, the Close below
        ' does it instead.
        If CopiaCompleta Then PulisciLog()
        ConnessioneDBLSollerix.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Keeps only the 5000 rows with the highest Indice in TabellaLog on ConnessioneDB, across all
    ''' database names. With g_ArchivioinCloud it does this in one DELETE with a TOP 5000 subquery;
    ''' otherwise it counts the rows and deletes the excess one at a time from the lowest Indice,
    ''' e.g. 5200 rows means 200 deletes. The Sub neither opens nor closes ConnessioneDB, so it
    ''' relies on the caller's open connection.
    ''' </summary>
    Sub CancellareRecordVecchiLog()
        On Error Resume Next
        Dim scrivilogAccess As New OleDb.OleDbCommand
        Dim scrivilogAccess1 As New OleDb.OleDbCommand
        Dim letturalog As OleDb.OleDbDataReader
        Dim NumeroRecordTOT As Long
        Dim NumeroRecordDaEliminare As Long
        Dim Contatore As Integer
        Dim Mystring As String

        If g_ArchivioinCloud Then 'Elimino tutti i record troppo vecchi e lascio soltanto gli ultimi 5000
            Mystring = "DELETE From TabellaLog Where Indice NOT IN (SELECT TOP 5000 Indice FROM TabellaLog ORDER BY Indice DESC) "
            scrivilogAccess.CommandText = Mystring
            scrivilogAccess.Connection = ConnessioneDB
            scrivilogAccess.ExecuteNonQuery()

            scrivilogAccess.Dispose()
        Else
            'Ricavo numero record tabella LOG
            g_Comando = "Select Count(Indice) as Somma FROM TabellaLog "
            scrivilogAccess.CommandText = g_Comando
            scrivilogAccess.Connection = ConnessioneDB
            letturalog = scrivilogAccess.ExecuteReader()
            If letturalog.HasRows = True Then
                letturalog.Read()
                ' If no row comes back, NumeroRecordTOT keeps its default 0 and nothing is
                ' trimmed.
                NumeroRecordTOT = letturalog("Somma")
            End If

            letturalog.Close()

            If NumeroRecordTOT > 5000 Then
                NumeroRecordDaEliminare = NumeroRecordTOT - 5000

                Contatore = 0 : g_Comando = "Select Indice FROM TabellaLog ORDER BY Indice"
                scrivilogAccess.CommandText = g_Comando
                scrivilogAccess.Connection = ConnessioneDB
                letturalog = scrivilogAccess.ExecuteReader()
                If letturalog.HasRows = True Then
                    While letturalog.Read()
                        ' Contatore counts the deletes; once it reaches the excess, the loop exits
                        ' and the remaining rows are not touched.
                        If Contatore < NumeroRecordDaEliminare Then
                            Mystring = "DELETE From TabellaLog Where Indice = " & letturalog("Indice") & " "

                            scrivilogAccess1.CommandText = Mystring
                            scrivilogAccess1.Connection = ConnessioneDB
                            scrivilogAccess1.ExecuteNonQuery()

                            scrivilogAccess1.Dispose()

                            Contatore = Contatore + 1
                        Else
                            Exit While
                        End If
                    End While
                End If
                letturalog.Close()
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Puts TestoTMP on the first line, so the newest entry is on top: it creates an empty file
    ''' when none exists, reads the whole file and rewrites it with the new line in front. Each call
    ''' therefore rewrites the entire file, and any IO error is skipped silently.
    ''' </summary>
    Sub ScriviLogGenericoSuTXT(ByVal TestoTMP As String)
        On Error Resume Next
        If System.IO.File.Exists(g_PathFileLogGenericoTXT) = False Then System.IO.File.WriteAllText(g_PathFileLogGenericoTXT, "")

        Dim LetturaFileTXT As String
        Dim Testo As String

        LetturaFileTXT = System.IO.File.ReadAllText(g_PathFileLogGenericoTXT)
        Testo = TestoTMP & vbNewLine & LetturaFileTXT
        System.IO.File.WriteAllText(g_PathFileLogGenericoTXT, Testo)
        On Error GoTo 0
    End Sub

    Function DecriptaStringaIP(ByVal TMP As String) As String
        On Error Resume Next
        Dim Carattere As String
        Dim Valore1 As String
        Dim Valore2 As String
        Dim Valore3 As String
        Dim Valore4 As String
        Dim Pos1 As Integer
        Dim Pos2 As Integer
        Dim Pos3 As Integer

        Valore1 = "" : Valore2 = "" : Valore3 = "" : Valore4 = ""
        Pos1 = 0 : Pos2 = 0 : Pos3 = 0 : DecriptaStringaIP = ""
        For i As Integer = 1 To Len(TMP)
            Carattere = Mid(TMP, i, 1)
            If Carattere = "." Then
                If Pos1 = 0 Then
                    Pos1 = i
                ElseIf Pos2 = 0 Then
                    Pos2 = i
                Else
                    Pos3 = i
                    Exit For
                End If
            End If
        Next
        ' With fewer than three dots some positions stay 0; for any part whose Mid length then
        ' goes negative, Mid raises an error, Resume Next skips that assignment, and the part
        ' stays an empty string.
        Valore1 = ConvertiInNumero(Mid(TMP, 1, Pos1 - 1)) - 312
        Valore2 = ConvertiInNumero(Mid(TMP, Pos1 + 1, Pos2 - Pos1 - 1)) - 416
        Valore3 = ConvertiInNumero(Mid(TMP, Pos2 + 1, Pos3 - Pos2 - 1)) - 266
        Valore4 = ConvertiInNumero(Mid(TMP, Pos3 + 1, Len(TMP) - Pos3)) - 768

        DecriptaStringaIP = Valore1 & "." & Valore2 & "." & Valore3 & "." & Valore4
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Stores width, height and a "Full" flag for the form under its own section of ResizeForm.ini
    ''' in g_CartellaCondivisa. Both branches save the size; only "Full" differs, "No" for the
    ''' normal state and "Si" for any other state, minimized included.
    ''' </summary>
    Sub SalvaDimensioniDelForm(NomeFormTMP As String, WidthTMP As String, HeightTMP As String, StatoFinestraTMP As Integer)
        If StatoFinestraTMP = FormWindowState.Normal Then
            ScriviSuIni(g_CartellaCondivisa & "\ResizeForm.ini", NomeFormTMP, "Width", WidthTMP, False)
            ScriviSuIni(g_CartellaCondivisa & "\ResizeForm.ini", NomeFormTMP, "Height", HeightTMP, False)
            ScriviSuIni(g_CartellaCondivisa & "\ResizeForm.ini", NomeFormTMP, "Full", "No", False)
        Else
            ScriviSuIni(g_CartellaCondivisa & "\ResizeForm.ini", NomeFormTMP, "Width", WidthTMP, False)
            ScriviSuIni(g_CartellaCondivisa & "\ResizeForm.ini", NomeFormTMP, "Height", HeightTMP, False)
            ScriviSuIni(g_CartellaCondivisa & "\ResizeForm.ini", NomeFormTMP, "Full", "Si", False)
        End If
    End Sub

    ''' <summary>
    ''' Builds the archive through the NameSpace objects from shObj: it writes the fixed 22-byte
    ''' table as the whole content of outputZip, replacing any file there, then opens both paths as
    ''' namespaces and copies the folder's items into the archive.
    ''' </summary>
    Sub Zip(inputFolder As String, outputZip As String)
        Dim ZipHeader As Byte()

        ZipHeader = New Byte() _
        {
            &H50, &H4B, &H5, &H6, &H0, &H0, &H0, &H0, &H0,
            &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0,
            &H0, &H0, &H0, &H0
        }

        FileIO.FileSystem.WriteAllBytes(outputZip, ZipHeader, False)

        Dim zip1 = shObj.NameSpace(inputFolder)
        Dim zip2 = shObj.NameSpace(outputZip)
        zip2.CopyHere(zip1.Items, 4)
        ' It waits, at most a minute, until the archive lists as many entries as the folder, then
        ' pauses one second before returning. This Sub gives callers no other completion signal.
        Dim Attese As Integer = 0
        ' The limit comes from 600 waits of 100 ms; reaching it ends the loop without any error,
        ' so an incomplete archive is not reported to the caller.
        Do While zip2.Items.Count < zip1.Items.Count And Attese < 600
            Threading.Thread.Sleep(100)
            Attese += 1
        Loop
        Threading.Thread.Sleep(1000)
    End Sub

    ''' <summary>
    ''' Creates outputFolder first, which does nothing if it already exists, so NameSpace can open
    ''' it, then copies the archive's items into it. Unlike Zip, it has no wait loop, so it gives
    ''' the caller no completion signal.
    ''' </summary>
    Sub UnZip(inputZip As String, outputFolder As String)
        IO.Directory.CreateDirectory(outputFolder)
        Dim zip2 = shObj.NameSpace(outputFolder)
        Dim zip1 = shObj.NameSpace(inputZip)
        zip2.CopyHere(zip1.Items, 4)
    End Sub

    Sub ASZip(PercorsoDaComprimere As String, PercorsoDestinazioneFileZip As String)
        ' The files of the folder go to the archive root, each subfolder under its own name.
        Dim fileList As String() = System.IO.Directory.GetFiles(PercorsoDaComprimere)
        ' Using disposes the ZipFile after Save, also when Save throws; the Sub has no error
        ' handler, so failures reach the caller.
        Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile()
            For Each Elemento As String In fileList
                zip.AddItem(Elemento, "")
            Next
            ' GetFiles and GetDirectories list only the top level of the folder; AddDirectory
            ' takes in each subfolder's contents below it.
            For Each Sottocartella As String In System.IO.Directory.GetDirectories(PercorsoDaComprimere)
                zip.AddDirectory(Sottocartella, System.IO.Path.GetFileName(Sottocartella))
            Next

            zip.Save(PercorsoDestinazioneFileZip)
        End Using
    End Sub

    ''' <summary>
    ''' Copies the XSL stylesheets a document kind needs from the program folder into
    ''' PercorsoDestinazione, each only when the source exists and the destination lacks it, so an
    ''' existing copy is never overwritten. "FatturaPA" copies two files, "FatturaPR" and
    ''' "FatturaSemplificata" one each, and any other value of Cosa copies all nine. There is no
    ''' error handler, so a failed copy throws to the caller.
    ''' </summary>
    Sub AggiornaCSSPerVisualizzazioneXML(ByVal PercorsoDestinazione As String, ByVal Cosa As String)
        Select Case Cosa
            Case "FatturaPA"
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\fatturaPA_v1_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_1.xsl", PercorsoDestinazione & "\fatturaPA_v1_1.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_2_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\fatturaPA_v1_2_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_2_1.xsl", PercorsoDestinazione & "\fatturaPA_v1_2_1.xsl")
                End If
            Case "FatturaPR"
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\fatturaordinaria_v1_2_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\fatturaordinaria_v1_2_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\fatturaordinaria_v1_2_1.xsl", PercorsoDestinazione & "\fatturaordinaria_v1_2_1.xsl")
                End If
            Case "FatturaSemplificata"
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\FSM_10.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\FSM_10.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\FSM_10.xsl", PercorsoDestinazione & "\FSM_10.xsl")
                End If
            Case Else
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\fatturaPA_v1_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_1.xsl", PercorsoDestinazione & "\fatturaPA_v1_1.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_2_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\fatturaPA_v1_2_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\fatturaPA_v1_2_1.xsl", PercorsoDestinazione & "\fatturaPA_v1_2_1.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\fatturaordinaria_v1_2_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\fatturaordinaria_v1_2_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\fatturaordinaria_v1_2_1.xsl", PercorsoDestinazione & "\fatturaordinaria_v1_2_1.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\FSM_10.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\FSM_10.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\FSM_10.xsl", PercorsoDestinazione & "\FSM_10.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\NS_v1_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\NS_v1_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\NS_v1_1.xsl", PercorsoDestinazione & "\NS_v1_1.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\RC_v1_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\RC_v1_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\RC_v1_1.xsl", PercorsoDestinazione & "\RC_v1_1.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\MC_v1_1.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\MC_v1_1.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\MC_v1_1.xsl", PercorsoDestinazione & "\MC_v1_1.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\NE_v1_0.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\NE_v1_0.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\NE_v1_0.xsl", PercorsoDestinazione & "\NE_v1_0.xsl")
                End If
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\DT_v1_0.xsl") = True And System.IO.File.Exists(PercorsoDestinazione & "\DT_v1_0.xsl") = False Then
                    System.IO.File.Copy(System.Windows.Forms.Application.StartupPath & "\DT_v1_0.xsl", PercorsoDestinazione & "\DT_v1_0.xsl")
                End If
        End Select
    End Sub

#End Region

End Module
