Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Turns a query written for Access into SQL Server's dialect, for the SQL Server and cloud
    ''' archives. Text inside quotes is left as it is.
    ''' </summary>
    Public Function TraduciQueryPerSQL(ByVal QueryAccess As String) As String
        If QueryAccess Is Nothing Then Return ""
        Dim Risultato As New System.Text.StringBuilder
        Dim Parti() As String = Split(QueryAccess, "'")
        For i As Integer = 0 To Parti.Length - 1
            If i > 0 Then Risultato.Append("'")
            If i Mod 2 = 1 Then
                Risultato.Append(Parti(i))
            Else
                Dim Testo As String = Parti(i)
                Testo = Regex.Replace(Testo, "\s&\s", " + ")
                Testo = Regex.Replace(Testo, "\bTrue\b", "1", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bFalse\b", "0", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bUCase\s*\(", "UPPER(", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bLCase\s*\(", "LOWER(", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bMid\s*\(", "SUBSTRING(", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bNz\s*\(", "ISNULL(", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bFirst\s*\(", "MIN(", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bLast\s*\(", "MAX(", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bNow\s*\(\s*\)", "GETDATE()", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bDELETE\s+(\w+)\.\*\s+FROM\b", "DELETE $1 FROM", RegexOptions.IgnoreCase)
                Testo = Regex.Replace(Testo, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
                Risultato.Append(Testo)
            End If
        Next
        Dim Query As String = Risultato.ToString
        ' Functions whose arguments change place or form.
        Query = SostituisciFunzioneSQL(Query, "datevalue", Function(a) "CONVERT(datetime, " & a(0) & ", 103)")
        Query = SostituisciFunzioneSQL(Query, "IsNull", Function(a) If(a.Count = 1, "(" & a(0) & " IS NULL)", "ISNULL(" & String.Join(",", a) & ")"))
        Query = SostituisciFunzioneSQL(Query, "InStr", Function(a) If(a.Count = 2, "CHARINDEX(" & a(1) & "," & a(0) & ")", "CHARINDEX(" & a(2) & "," & a(1) & "," & a(0) & ")"))
        Query = SostituisciFunzioneSQL(Query, "Val", Function(a) "TRY_CONVERT(float, " & a(0) & ")")
        Query = SostituisciFunzioneSQL(Query, "Trim", Function(a) "LTRIM(RTRIM(" & a(0) & "))")
        Return Query
    End Function

    ''' <summary>
    ''' Rewrites every call of one function outside quotes, splitting its arguments at the commas
    ''' of its own level.
    ''' </summary>
    Private Function SostituisciFunzioneSQL(ByVal Query As String, ByVal NomeFunzione As String, ByVal Traduzione As Func(Of List(Of String), String)) As String
        Dim Cerca As New Regex("\b" & NomeFunzione & "\s*\(", RegexOptions.IgnoreCase)
        Dim Inizio As Integer = 0
        Do
            Dim Trovato As Match = Cerca.Match(Query, Inizio)
            If Not Trovato.Success Then Exit Do
            If Query.Substring(0, Trovato.Index).Split("'"c).Length Mod 2 = 0 Then
                Inizio = Trovato.Index + Trovato.Length
                Continue Do
            End If
            Dim Argomenti As New List(Of String)
            Dim Livello As Integer = 0, InStringa As Boolean = False
            Dim Corrente As New System.Text.StringBuilder
            Dim Fine As Integer = -1
            For i As Integer = Trovato.Index + Trovato.Length To Query.Length - 1
                Dim c As Char = Query(i)
                If c = "'"c Then InStringa = Not InStringa
                If Not InStringa Then
                    If c = "("c Then Livello += 1
                    If c = ")"c Then
                        If Livello = 0 Then Fine = i : Exit For
                        Livello -= 1
                    End If
                    If c = ","c AndAlso Livello = 0 Then
                        Argomenti.Add(Corrente.ToString.Trim)
                        Corrente.Clear()
                        Continue For
                    End If
                End If
                Corrente.Append(c)
            Next
            If Fine < 0 Then Exit Do
            Argomenti.Add(Corrente.ToString.Trim)
            Dim Nuovo As String = Traduzione(Argomenti)
            Query = Query.Substring(0, Trovato.Index) & Nuovo & Query.Substring(Fine + 1)
            Inizio = Trovato.Index + Nuovo.Length
        Loop
        Return Query
    End Function

    ''' <summary>
    ''' The cloud archive's traffic light: red while a batch of writes is under way, green when it
    ''' is over. Red keeps the wait cursor on the open forms.
    ''' </summary>
    Public Sub Semaforo(ByVal Colore As String)
        g_StatoSemaforo = Colore
        If Colore = "Rosso" Then
            Cursor.Current = Cursors.WaitCursor
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared connection on the current archive when it is not open yet.
    ''' </summary>
    Public Sub OpenCn(ByVal MostraErrore As Boolean)
        Try
            If ConnessioneDB.State <> ConnectionState.Open Then
                If ConnessioneDB.ConnectionString = "" Then ConnessioneDB.ConnectionString = g_StringaConnessioneDB
                ConnessioneDB.Open()
            End If
        Catch ex As Exception
            If MostraErrore Then MsgBox("Impossibile aprire il database: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the version stored in an archive back to zero, so the next login upgrades it. The
    ''' path is the archive's folder or its dbms.mdb file.
    ''' </summary>
    Public Sub ResettaVersioneDB(ByVal PercorsoArchivio As String)
        Dim FileArchivio As String = PercorsoArchivio
        If Not FileArchivio.ToLower.EndsWith(".mdb") Then FileArchivio = FileArchivio & "\dbms.mdb"
        Using Connessione As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileArchivio & ";Jet OLEDB:Database Password=<PASSWORD_DATABASE>")
            Connessione.Open()
            Using Comando As New OleDbCommand("UPDATE TabellaVersione SET Versione = ?", Connessione)
                Comando.Parameters.AddWithValue("?", "0")
                Comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Looks the cloud code up among the activations of the users' server and fills the cloud
    ''' archive's data; sets g_CloudCodeNonCorretto when it is unknown and g_CloudCodeScaduto when
    ''' it has expired.
    ''' </summary>
    Public Sub ControllaCloudCode(ByVal CloudCodeTMP As String)
        g_CloudCodeNonCorretto = True
        g_CloudCodeScaduto = False
        Try
            Using Connessione As New OleDbConnection("provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBUtenti;User Id=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;")
                Connessione.Open()
                Using Comando As New OleDbCommand("Select * FROM Attivazioni WHERE WF_Login = ?", Connessione)
                    Comando.Parameters.AddWithValue("?", "WFLG_" & CloudCodeTMP)
                    Using rs As OleDbDataReader = Comando.ExecuteReader
                        If rs.Read Then
                            g_CloudCodeNonCorretto = False
                            IPServerSQL = rs.Item("IP")
                            UserServerSQL = rs.Item("WF_Login")
                            g_NomeDataBaseinCloud = rs.Item("NomeDB")
                            g_CloudCode = rs.Item("WF_Login")
                            g_ScadenzaAccessoCloud = rs.Item("Scadenza")
                            g_EmailAssociataCloudCode = rs.Item("Email")
                            If IsDate(g_ScadenzaAccessoCloud) AndAlso CDate(g_ScadenzaAccessoCloud) < Date.Today Then g_CloudCodeScaduto = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            g_CloudCodeNonCorretto = True
        End Try
    End Sub

    ''' <summary>
    ''' Warns when Windows' regional settings don't write numbers and dates the Italian way, which
    ''' the program reads and writes everywhere.
    ''' </summary>
    Public Sub ControlloConfigurazioniWindowsErrate()
        Dim Cultura As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
        If Cultura.NumberFormat.NumberDecimalSeparator <> "," OrElse Not Cultura.DateTimeFormat.ShortDatePattern.StartsWith("dd") Then
            MsgBox("Attenzione: le impostazioni internazionali di Windows non sono quelle italiane (separatore decimale "","" e data gg/mm/aaaa). Alcune funzioni potrebbero non operare correttamente.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The text cut to at most the given number of characters, for fields of fixed size.
    ''' </summary>
    Public Function CalcolaMaxDimensione(ByVal Testo As String, ByVal Dimensione As Integer) As String
        If Testo Is Nothing Then Return ""
        If Testo.Length > Dimensione Then Return Testo.Substring(0, Dimensione)
        Return Testo
    End Function

End Module
