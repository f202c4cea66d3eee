' Stand-in for the Access (Jet 4.0) engine and the SQL Server OLE DB provider behind the OleDb
' classes (OleDb.vb): opens the SQLite file named by the connection string, translates the Access
' and SQL Server SQL the program writes into SQLite's, runs its DDL and gives values back typed as
' Jet gives them. Dates are stored as text 'yyyy-MM-dd HH:mm:ss', so they sort and compare.

Namespace OleDb

    Friend Class Tok
        Public K As Char     ' w space, s 'string', q "quoted", b [name], i word, n number, p parameter, d #date#, o other
        Public T As String
        Public Sub New(k As Char, t As String)
            Me.K = k
            Me.T = t
        End Sub
        Public ReadOnly Property U As String
            Get
                Return T.ToUpperInvariant()
            End Get
        End Property
    End Class

    Friend Module JetSql

        Friend Const IsoFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private Const Placeholder As String = "jet__placeholder"
        Private _functionsRegistered As Boolean

        ' ---------------------------------------------------------------- connection

        Friend Function ParseConnString(cs As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            ' The string is cut at every ';', quoted or not, and quotes are trimmed only from the
            ' ends of each value. OLE DB lets a quoted value contain ';', so such a value is split
            ' here. A repeated key keeps its last value.
            For Each part As String In If(cs, "").Split(";"c)
                Dim k As Integer = part.IndexOf("="c)
                If k > 0 Then d(part.Substring(0, k).Trim()) = part.Substring(k + 1).Trim().Trim(""""c, "'"c)
            Next
            Return d
        End Function

        ''' <summary>A Windows-style path as Mono's IO with MONO_IOMAP=all sees it: "\" is "/", no drive letter, any letter case.</summary>
        Friend Function ResolvePath(p As String) As String
            Dim s As String = p.Replace("\", "/")
            If s.Length >= 2 AndAlso s(1) = ":"c AndAlso Char.IsLetter(s(0)) Then s = s.Substring(2)
            If File.Exists(s) OrElse Directory.Exists(s) Then Return s
            Dim parts As String() = s.Split("/"c)
            Dim cur As String = If(s.StartsWith("/"), "/", "")
            For i As Integer = 0 To parts.Length - 1
                If parts(i) = "" Then Continue For
                Dim nxt As String = Path.Combine(If(cur = "", ".", cur), parts(i))
                If Not File.Exists(nxt) AndAlso Not Directory.Exists(nxt) AndAlso Directory.Exists(If(cur = "", ".", cur)) Then
                    For Each e As String In Directory.GetFileSystemEntries(If(cur = "", ".", cur))
                        If String.Equals(Path.GetFileName(e), parts(i), StringComparison.OrdinalIgnoreCase) Then nxt = e : Exit For
                    Next
                End If
                cur = nxt
            Next
            Return cur
        End Function

        Friend Function JetFile(connString As String) As String
            Dim d = ParseConnString(connString)
            Dim ds As String = Nothing
            If Not d.TryGetValue("Data Source", ds) OrElse ds = "" Then Throw New Global.OleDbException("No data source in the connection string.")
            Return ResolvePath(ds)
        End Function

        Friend Function SqlServerFolder() As String
            Dim dir As String = Environment.GetEnvironmentVariable("SOLLERIX_SQLSERVER_DIR")
            If String.IsNullOrEmpty(dir) Then dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Sollerix", "SQLServer")
            Directory.CreateDirectory(dir)
            Return dir
        End Function

        Friend Sub OpenConnection(c As OleDbConnection)
            Dim d = ParseConnString(c.ConnectionString)
            Dim provider As String = ""
            d.TryGetValue("Provider", provider)
            provider = If(provider, "").ToLowerInvariant()
            If provider.StartsWith("sqloledb") OrElse provider.StartsWith("sqlncli") OrElse provider.StartsWith("msoledbsql") Then
                ' Never the network address of Data Source: a local file per catalogue.
                Dim cat As String = ""
                ' Without Initial Catalog, SQL Server opens the login's default database; here it
                ' is always master.
                If Not d.TryGetValue("Initial Catalog", cat) OrElse cat = "" Then cat = "master"
                c.SqlServer = True
                c.Catalog = cat
                ' SQL Server refuses a database it does not hold, but here the open below just
                ' makes an empty file under this name. The name is lower-cased, so Sales and sales
                ' share one file.
                c.FilePath = Path.Combine(SqlServerFolder(), cat.ToLowerInvariant() & ".db")
            ElseIf provider.Contains("jet") OrElse provider.Contains("ace") Then
                c.SqlServer = False
                c.FilePath = JetFile(c.ConnectionString)
                c.Catalog = Path.GetFileNameWithoutExtension(c.FilePath)
                If Not File.Exists(c.FilePath) Then Throw New Global.OleDbException("Could not find file '" & c.FilePath & "'.")
            Else
                Throw New Global.OleDbException("The '" & provider & "' provider is not registered on the local machine.")
            End If
            RegisterFunctions()
            Dim inner As New SqliteConnection("Data Source=" & c.FilePath & ";Version=3;")
            inner.Open()
            c.Inner = inner
            Using k As SqliteCommand = inner.CreateCommand()
                k.CommandText = "PRAGMA busy_timeout=15000;"
                k.ExecuteNonQuery()
                If c.SqlServer Then
                    ' These views stand in only for INFORMATION_SCHEMA.TABLES and COLUMNS.
                    ' TABLE_CATALOG is null, and DATA_TYPE is the declared SQLite type, such as
                    ' TEXT(50) or LONG, not nvarchar. SQL Server's other columns, such as
                    ' CHARACTER_MAXIMUM_LENGTH and IS_NULLABLE, are absent.
                    k.CommandText = "CREATE TEMP VIEW jet_is_tables AS SELECT NULL AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, " &
                        "CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE 'jet!_!_%' ESCAPE '!';" &
                        "CREATE TEMP VIEW jet_is_columns AS SELECT NULL AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.type AS DATA_TYPE " &
                        "FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE 'jet!_!_%' ESCAPE '!' AND p.name <> '" & Placeholder & "';"
                    k.ExecuteNonQuery()
                End If
            End Using
        End Sub

        Friend Function TablesSchema(c As OleDbConnection, restrictions As Object()) As DataTable
            Dim t As New DataTable("Tables")
            For Each n As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE", "TABLE_GUID", "DESCRIPTION"}
                t.Columns.Add(n, GetType(String))
            Next
            t.Columns.Add("TABLE_PROPID", GetType(Long))
            t.Columns.Add("DATE_CREATED", GetType(Date))
            t.Columns.Add("DATE_MODIFIED", GetType(Date))
            Dim wantName As String = Nothing, wantType As String = Nothing
            ' Only the table-name and type restrictions are applied; catalog and schema
            ' restrictions are ignored. Unlike Jet, no SYSTEM TABLE rows appear, and TABLE_GUID,
            ' DESCRIPTION, TABLE_PROPID and both dates stay empty. SQL Server connections get this
            ' same Jet-style table.
            If restrictions IsNot Nothing Then
                If restrictions.Length > 2 AndAlso restrictions(2) IsNot Nothing Then wantName = restrictions(2).ToString()
                If restrictions.Length > 3 AndAlso restrictions(3) IsNot Nothing Then wantType = restrictions(3).ToString()
            End If
            Using k As SqliteCommand = c.Inner.CreateCommand()
                k.CommandText = "SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE 'jet!_!_%' ESCAPE '!' ORDER BY type, name COLLATE NOCASE"
                Using r As SqliteDataReader = k.ExecuteReader()
                    While r.Read()
                        Dim typ As String = If(r.GetString(1) = "view", "VIEW", "TABLE")
                        If wantType IsNot Nothing AndAlso Not String.Equals(wantType, typ, StringComparison.OrdinalIgnoreCase) Then Continue While
                        If wantName IsNot Nothing AndAlso Not String.Equals(wantName, r.GetString(0), StringComparison.OrdinalIgnoreCase) Then Continue While
                        t.Rows.Add(DBNull.Value, DBNull.Value, r.GetString(0), typ)
                    End While
                End Using
            End Using
            Return t
        End Function

        ' ---------------------------------------------------------------- execution

        ''' <summary>Runs the command's text; returns an OleDbDataReader when asked, else the count of rows changed.</summary>
        Friend Function Execute(cmd As OleDbCommand, wantReader As Boolean, behavior As CommandBehavior) As Object
            Dim c As OleDbConnection = cmd.Connection
            If c Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            If c.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            Dim values As New List(Of Object)
            For Each p As OleDbParameter In cmd.Parameters
                values.Add(ToDb(p.Value, p.JetType))
            Next
            Dim statements As List(Of List(Of Tok)) = SplitStatements(Tokenize(cmd.CommandText))
            If statements.Count = 0 Then Throw New Global.OleDbException("Invalid SQL statement; expected 'DELETE', 'INSERT', 'PROCEDURE', 'SELECT', or 'UPDATE'.")
            Dim used As Integer = 0
            Dim total As Integer = 0
            Dim reader As OleDbDataReader = Nothing
            Try
                ' Jet accepts one statement per command and rejects any text after it. Here each
                ' ';'-separated statement runs in turn, taking its parameter values from the same
                ' list in order, and only the last one can fill the reader. An error stops the
                ' remaining statements but does not undo the earlier ones unless a transaction is
                ' open.
                For s As Integer = 0 To statements.Count - 1
                    Dim last As Boolean = (s = statements.Count - 1)
                    Dim n As Integer = RunStatement(c, statements(s), values, used, If(last AndAlso wantReader, behavior, CType(-1, CommandBehavior)), reader)
                    If n > 0 Then total += n
                Next
            Catch ex As Exception
                ' SOLLERIX_OLEDB_LOG names a file that collects every failing statement (the program hides most errors).
                Dim logFile As String = Environment.GetEnvironmentVariable("SOLLERIX_OLEDB_LOG")
                If Not String.IsNullOrEmpty(logFile) Then
                    Try
                        File.AppendAllText(logFile, cmd.CommandText.Replace(vbCr, " ").Replace(vbLf, " ") & vbLf & "    -> " & ex.Message & vbLf)
                    Catch
                    End Try
                End If
                If TypeOf ex Is DbException OrElse TypeOf ex Is InvalidOperationException Then Throw
                Throw New Global.OleDbException(ex.Message, ex)
            End Try
            If wantReader Then
                If reader Is Nothing Then reader = EmptyReader()
                reader.Affected = total
                If (behavior And CommandBehavior.CloseConnection) <> 0 Then reader.CloseConn = c
                Return reader
            End If
            Return total
        End Function

        Private Function EmptyReader() As OleDbDataReader
            Dim r As New Global.OleDbDataReader()
            r.Names = New String() {}
            r.Types = New Type() {}
            r.Schema = BuildSchema(r.Names, r.Types, Nothing)
            Return r
        End Function

        ''' <summary>Runs one statement; behavior -1 means no reader wanted.</summary>
        Private Function RunStatement(c As OleDbConnection, toks As List(Of Tok), values As List(Of Object), ByRef used As Integer, behavior As CommandBehavior, ByRef reader As OleDbDataReader) As Integer
            Dim sig As List(Of Tok) = toks.FindAll(Function(t) t.K <> "w"c)
            Dim w0 As String = sig(0).U
            Dim w1 As String = If(sig.Count > 1, sig(1).U, "")
            ' Statements with no meaning for a local file.
            If w0 = "SET" OrElse w0 = "IF" OrElse w0 = "USE" OrElse w0 = "GRANT" OrElse ((w0 = "CREATE" OrElse w0 = "ALTER" OrElse w0 = "DROP") AndAlso (w1 = "LOGIN" OrElse w1 = "USER")) Then Return 0
            If (w0 = "CREATE" OrElse w0 = "DROP") AndAlso w1 = "DATABASE" AndAlso c.SqlServer Then
                Dim f As String = Path.Combine(SqlServerFolder(), Unquote(sig(2).T).ToLowerInvariant() & ".db")
                If w0 = "CREATE" Then
                    If File.Exists(f) Then Throw New Global.OleDbException("Database '" & Unquote(sig(2).T) & "' already exists.")
                    CreateEmptyFile(f)
                ElseIf File.Exists(f) Then
                    ' Dropping a database that has no file succeeds silently here, where SQL
                    ' Server raises an error.
                    File.Delete(f)
                End If
                Return 0
            End If
            If (w0 = "CREATE" OrElse w0 = "ALTER") AndAlso w1 = "TABLE" Then
                ' one transaction for the statement and the bookkeeping that follows it
                Exec(c, "SAVEPOINT jetstmt")
                Try
                    If w0 = "CREATE" Then CreateTable(c, sig) Else AlterTable(c, sig)
                    Exec(c, "RELEASE jetstmt")
                Catch
                    Exec(c, "ROLLBACK TO jetstmt")
                    Exec(c, "RELEASE jetstmt")
                    Throw
                End Try
                Return 0
            End If
            If w0 = "CREATE" AndAlso (w1 = "INDEX" OrElse (w1 = "UNIQUE" AndAlso sig.Count > 2 AndAlso sig(2).U = "INDEX")) Then Return CreateIndex(c, sig)
            If w0 = "DROP" AndAlso w1 = "INDEX" Then
                ' DROP INDEX name ON table
                Dim idx As String = Unquote(sig(2).T)
                If sig.Count > 4 AndAlso sig(3).U = "ON" Then idx = Unquote(sig(4).T) & "__" & idx
                Exec(c, "DROP INDEX " & Q(idx))
                Return 0
            End If
            If w0 = "DELETE" Then toks = RewriteDelete(toks)
            If w0 = "UPDATE" Then toks = RewriteUpdateFrom(toks)

            Dim attach As New List(Of String)
            Dim nParams As Integer = 0
            Dim sql As String = Translate(toks, c.SqlServer, nParams, attach)
            For a As Integer = 0 To attach.Count - 1
                Dim file As String = attach(a)
                If Not IO.File.Exists(file) Then Throw New Global.OleDbException("Could not find file '" & file & "'.")
                Exec(c, "ATTACH DATABASE '" & file.Replace("'", "''") & "' AS jetext" & a.ToString())
            Next
            Try
                Using k As SqliteCommand = c.Inner.CreateCommand()
                    k.CommandText = sql
                    If c.CurrentTx IsNot Nothing Then k.Transaction = c.CurrentTx.Inner
                    For i As Integer = 0 To nParams - 1
                        If used >= values.Count Then Throw New Global.OleDbException("No value given for one or more required parameters.")
                        Dim sp As New SqliteParameter()
                        sp.Value = values(used)
                        k.Parameters.Add(sp)
                        used += 1
                    Next
                    Try
                        If CInt(behavior) = -1 Then Return k.ExecuteNonQuery()
                        Using r As SqliteDataReader = k.ExecuteReader(behavior And Not CommandBehavior.CloseConnection)
                            ' The whole result is read into memory before the reader is returned,
                            ' where OleDbDataReader streams rows from the provider; a large query
                            ' costs its full size at once.
                            reader = Materialize(r, behavior)
                            Return r.RecordsAffected
                        End Using
                    Catch ex As SqliteException
                        ' Errors carry SQLite's message with the translated SQL in brackets, not
                        ' Jet's or SQL Server's wording, so code that tests the message text will
                        ' not match.
                        Throw New Global.OleDbException(ex.Message & " [" & sql & "]", ex)
                    End Try
                End Using
            Finally
                For a As Integer = 0 To attach.Count - 1
                    Try
                        Exec(c, "DETACH DATABASE jetext" & a.ToString())
                    Catch
                    End Try
                Next
            End Try
        End Function

        Private Function Materialize(r As SqliteDataReader, behavior As CommandBehavior) As OleDbDataReader
            Dim res As New Global.OleDbDataReader()
            Dim n As Integer = r.FieldCount
            Dim names(n - 1) As String, decl(n - 1) As String, types(n - 1) As Type
            For i As Integer = 0 To n - 1
                names(i) = r.GetName(i)
                decl(i) = r.GetDataTypeName(i)
                types(i) = TypeForDecl(decl(i))
            Next
            Dim innerSchema As DataTable = Nothing
            Dim dup As Boolean = names.Distinct(StringComparer.OrdinalIgnoreCase).Count() < n
            If dup OrElse (behavior And (CommandBehavior.KeyInfo Or CommandBehavior.SchemaOnly)) <> 0 Then
                Try
                    innerSchema = r.GetSchemaTable()
                Catch
                End Try
            End If
            If dup AndAlso innerSchema IsNot Nothing Then
                ' Jet names a repeated column "Table.Column".
                Dim originali As String() = CType(names.Clone(), String())
                For i As Integer = 0 To n - 1
                    Dim name As String = names(i)
                    If Array.FindAll(originali, Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase)).Length > 1 Then
                        Dim bt As Object = innerSchema.Rows(i)("BaseTableName")
                        If Not TypeOf bt Is DBNull AndAlso CStr(bt) <> "" Then names(i) = CStr(bt) & "." & names(i)
                    End If
                Next
            End If
            If (behavior And CommandBehavior.SchemaOnly) = 0 Then
                While r.Read()
                    Dim row(n - 1) As Object
                    For i As Integer = 0 To n - 1
                        Dim raw As Object
                        Try
                            raw = r.GetValue(i)
                        Catch
                            raw = DBNull.Value
                        End Try
                        row(i) = FromDb(raw, types(i))
                    Next
                    res.Rows.Add(row)
                    If (behavior And CommandBehavior.SingleRow) <> 0 Then Exit While
                End While
            End If
            ' Columns with no declared type (expressions) take the type of their values.
            For i As Integer = 0 To n - 1
                If types(i) IsNot Nothing Then Continue For
                Dim t As Type = Nothing
                For Each row As Object() In res.Rows
                    If TypeOf row(i) Is DBNull Then Continue For
                    Dim vt As Type = row(i).GetType()
                    If t Is Nothing Then
                        t = vt
                    ElseIf t IsNot vt Then
                        If (t Is GetType(Integer) OrElse t Is GetType(Long)) AndAlso vt Is GetType(Double) Then
                            t = GetType(Double)
                        ElseIf Not (t Is GetType(Double) AndAlso (vt Is GetType(Integer) OrElse vt Is GetType(Long))) Then
                            t = GetType(Object)
                        End If
                    End If
                Next
                ' A computed column with no rows, or only nulls, is typed String whatever the
                ' expression, where Jet types it from the expression itself. Integers mixed with
                ' doubles become Double, so 2 and 2.5 give 2.0 and 2.5; any other mix of types
                ' gives Object.
                If t Is Nothing Then t = GetType(String)
                types(i) = t
                If t Is GetType(Double) Then
                    For Each row As Object() In res.Rows
                        If TypeOf row(i) Is Integer OrElse TypeOf row(i) Is Long Then row(i) = CDbl(row(i))
                    Next
                End If
            Next
            res.Names = names
            res.Types = types
            res.Schema = BuildSchema(names, types, If((behavior And CommandBehavior.KeyInfo) <> 0, innerSchema, Nothing))
            Return res
        End Function

        Private Function BuildSchema(names As String(), types As Type(), inner As DataTable) As DataTable
            Dim s As New DataTable("SchemaTable")
            s.Columns.Add("ColumnName", GetType(String))
            s.Columns.Add("ColumnOrdinal", GetType(Integer))
            s.Columns.Add("ColumnSize", GetType(Integer))
            s.Columns.Add("NumericPrecision", GetType(Short))
            s.Columns.Add("NumericScale", GetType(Short))
            s.Columns.Add("DataType", GetType(Type))
            s.Columns.Add("ProviderType", GetType(Integer))
            s.Columns.Add("IsLong", GetType(Boolean))
            s.Columns.Add("AllowDBNull", GetType(Boolean))
            s.Columns.Add("IsReadOnly", GetType(Boolean))
            s.Columns.Add("IsRowVersion", GetType(Boolean))
            s.Columns.Add("IsUnique", GetType(Boolean))
            s.Columns.Add("IsKey", GetType(Boolean))
            s.Columns.Add("IsAutoIncrement", GetType(Boolean))
            s.Columns.Add("BaseSchemaName", GetType(String))
            s.Columns.Add("BaseCatalogName", GetType(String))
            s.Columns.Add("BaseTableName", GetType(String))
            s.Columns.Add("BaseColumnName", GetType(String))
            For i As Integer = 0 To names.Length - 1
                Dim row As DataRow = s.NewRow()
                row("ColumnName") = names(i)
                row("ColumnOrdinal") = i
                ' ColumnSize is fixed at 255 for text and 8 for everything else, ProviderType is
                ' 0, and NumericPrecision and NumericScale stay empty. OleDb reports each column's
                ' declared size and its OleDbType instead.
                row("ColumnSize") = If(types(i) Is GetType(String), 255, 8)
                row("DataType") = types(i)
                row("ProviderType") = 0
                row("IsLong") = types(i) Is GetType(Byte())
                row("AllowDBNull") = True
                row("IsReadOnly") = False
                row("IsRowVersion") = False
                row("IsUnique") = False
                row("IsKey") = False
                row("IsAutoIncrement") = False
                If inner IsNot Nothing AndAlso i < inner.Rows.Count Then
                    Dim ir As DataRow = inner.Rows(i)
                    For Each col As String In {"IsKey", "IsAutoIncrement", "AllowDBNull", "BaseTableName", "BaseColumnName", "BaseCatalogName", "BaseSchemaName", "IsLong"}
                        If inner.Columns.Contains(col) AndAlso Not TypeOf ir(col) Is DBNull Then row(col) = ir(col)
                    Next
                    If row("IsAutoIncrement") IsNot DBNull.Value AndAlso CBool(row("IsAutoIncrement")) Then row("IsReadOnly") = False
                End If
                s.Rows.Add(row)
            Next
            Return s
        End Function

        Friend Sub Exec(c As OleDbConnection, sql As String)
            Using k As SqliteCommand = c.Inner.CreateCommand()
                k.CommandText = sql
                If c.CurrentTx IsNot Nothing Then k.Transaction = c.CurrentTx.Inner
                Try
                    k.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New Global.OleDbException(ex.Message & " [" & sql & "]", ex)
                End Try
            End Using
        End Sub

        Friend Sub CreateEmptyFile(f As String)
            Using cn As New SqliteConnection("Data Source=" & f & ";Version=3;")
                cn.Open()
                Using k As SqliteCommand = cn.CreateCommand()
                    k.CommandText = "PRAGMA user_version=1"
                    k.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ' ---------------------------------------------------------------- values

        ''' <summary>A parameter value as it is stored.</summary>
        Friend Function ToDb(v As Object, jetType As Integer) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Date Then Return CDate(v).ToString(IsoFormat, CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            ' Decimal and Single values are stored as doubles, so currency amounts keep about 15
            ' significant digits. Jet's Currency keeps four decimal places exactly instead.
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
            If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is Long Then Return CLng(v)
            If TypeOf v Is Double OrElse TypeOf v Is Byte() Then Return v
            If TypeOf v Is String AndAlso jetType = OleDbType.Date Then
                Dim d As Date
                If TryParseDate(CStr(v), d) Then Return d.ToString(IsoFormat, CultureInfo.InvariantCulture)
            End If
            Return v.ToString()
        End Function

        Friend Function TryParseDate(s As String, ByRef d As Date) As Boolean
            s = s.Trim()
            If s = "" Then Return False
            If Date.TryParseExact(s, {IsoFormat, "yyyy-MM-dd", "yyyy-MM-dd HH:mm", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return True
            Return Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        Friend Function TypeForDecl(decl As String) As Type
            Dim u As String = If(decl, "").ToUpperInvariant()
            Dim k As Integer = u.IndexOfAny({"("c, " "c})
            If k >= 0 Then u = u.Substring(0, k)
            Select Case u
                Case "" : Return Nothing
                Case "INTEGER", "LONG", "INT", "COUNTER", "AUTOINCREMENT" : Return GetType(Integer)
                Case "SHORT", "SMALLINT" : Return GetType(Short)
                Case "BYTE", "TINYINT" : Return GetType(Byte)
                Case "DOUBLE", "FLOAT", "REAL" : Return GetType(Double)
                Case "SINGLE" : Return GetType(Single)
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC" : Return GetType(Decimal)
                Case "DATETIME", "DATE", "TIME" : Return GetType(Date)
                Case "YESNO", "BIT", "BOOLEAN", "LOGICAL" : Return GetType(Boolean)
                Case "LONGBINARY", "BLOB", "IMAGE" : Return GetType(Byte())
                Case "PLACEHOLDER" : Return GetType(Integer)
                Case Else : Return GetType(String)
            End Select
        End Function

        ''' <summary>A stored value as Jet gives it for a column of type t (Nothing: by the value itself).</summary>
        Friend Function FromDb(v As Object, t As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Try
                If t Is Nothing Then
                    If TypeOf v Is Long Then
                        Dim l As Long = CLng(v)
                        If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                        Return l
                    End If
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v)
                        Dim d As Date
                        If s.Length = 19 AndAlso Date.TryParseExact(s, IsoFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                    End If
                    Return v
                End If
                If v.GetType() Is t Then Return v
                If t Is GetType(String) Then
                    If TypeOf v Is Double Then Return CDbl(v).ToString(CultureInfo.CurrentCulture)
                    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
                    Return Convert.ToString(v, CultureInfo.InvariantCulture)
                End If
                If t Is GetType(Date) Then
                    If TypeOf v Is String Then
                        Dim d As Date
                        If TryParseDate(CStr(v), d) Then Return d
                        Return DBNull.Value
                    End If
                    Return Date.FromOADate(Convert.ToDouble(v))
                End If
                If t Is GetType(Boolean) Then
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v).Trim().ToLowerInvariant()
                        Return s = "true" OrElse s = "-1" OrElse s = "1" OrElse s = "yes" OrElse s = "vero"
                    End If
                    Return Convert.ToDouble(v) <> 0
                End If
                If t Is GetType(Byte()) Then
                    If TypeOf v Is String Then Return Encoding.UTF8.GetBytes(CStr(v))
                    Return DBNull.Value
                End If
                If TypeOf v Is String Then
                    Dim dd As Double
                    If Not Double.TryParse(CStr(v), NumberStyles.Any, CultureInfo.CurrentCulture, dd) Then Return DBNull.Value
                    v = dd
                End If
                Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
            Catch
                Return DBNull.Value
            End Try
        End Function

        ' ---------------------------------------------------------------- tokens

        Friend Function Tokenize(sql As String) As List(Of Tok)
            Dim r As New List(Of Tok)
            Dim i As Integer = 0
            Dim n As Integer = sql.Length
            While i < n
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If Char.IsWhiteSpace(c) Then
                    While j < n AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                    r.Add(New Tok("w"c, sql.Substring(i, j - i)))
                ElseIf c = "'"c OrElse c = """"c Then
                    While j < n
                        If sql(j) = c Then
                            If j + 1 < n AndAlso sql(j + 1) = c Then
                                j += 2
                                Continue While
                            End If
                            j += 1
                            Exit While
                        End If
                        j += 1
                    End While
                    r.Add(New Tok(If(c = "'"c, "s"c, "q"c), sql.Substring(i, j - i)))
                ElseIf c = "["c Then
                    Dim e As Integer = sql.IndexOf("]"c, i)
                    j = If(e < 0, n, e + 1)
                    r.Add(New Tok("b"c, sql.Substring(i, j - i)))
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, i + 1) > i + 1 AndAlso sql.IndexOf("#"c, i + 1) - i < 30 Then
                    j = sql.IndexOf("#"c, i + 1) + 1
                    r.Add(New Tok("d"c, sql.Substring(i, j - i)))
                ElseIf c = "?"c Then
                    r.Add(New Tok("p"c, "?"))
                ElseIf c = "@"c AndAlso j < n AndAlso (Char.IsLetter(sql(j)) OrElse sql(j) = "@"c OrElse sql(j) = "_"c) Then
                    If sql(j) = "@"c Then j += 1
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim t As String = sql.Substring(i, j - i)
                    r.Add(New Tok(If(t.StartsWith("@@"), "i"c, "p"c), t))
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < n AndAlso Char.IsDigit(sql(j))) Then
                    While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                    If j < n AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(sql(j + 1)) OrElse sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c) Then
                        j += 2
                        While j < n AndAlso Char.IsDigit(sql(j))
                            j += 1
                        End While
                    End If
                    r.Add(New Tok("n"c, sql.Substring(i, j - i)))
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    r.Add(New Tok("i"c, sql.Substring(i, j - i)))
                Else
                    If j < n AndAlso {"<>", "<=", ">=", "!=", "||"}.Contains(sql.Substring(i, 2)) Then j += 1
                    r.Add(New Tok("o"c, sql.Substring(i, j - i)))
                End If
                i = j
            End While
            Return r
        End Function

        Private Function SplitStatements(toks As List(Of Tok)) As List(Of List(Of Tok))
            Dim res As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            For Each t As Tok In toks
                If t.K = "o"c AndAlso t.T = ";" Then
                    If cur.Exists(Function(x) x.K <> "w"c) Then res.Add(cur)
                    cur = New List(Of Tok)
                Else
                    cur.Add(t)
                End If
            Next
            If cur.Exists(Function(x) x.K <> "w"c) Then res.Add(cur)
            Return res
        End Function

        Friend Function Unquote(name As String) As String
            If name.StartsWith("[") AndAlso name.EndsWith("]") Then Return name.Substring(1, name.Length - 2)
            If name.StartsWith("""") AndAlso name.EndsWith("""") Then Return name.Substring(1, name.Length - 2)
            Return name
        End Function

        Friend Function Q(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        Private Function NextSig(toks As List(Of Tok), i As Integer) As Integer
            i += 1
            While i < toks.Count AndAlso toks(i).K = "w"c
                i += 1
            End While
            Return i
        End Function

        Private Function PrevSig(toks As List(Of Tok), i As Integer) As Integer
            i -= 1
            While i >= 0 AndAlso toks(i).K = "w"c
                i -= 1
            End While
            Return i
        End Function

        ''' <summary>Parses a #date# literal as Jet does: month first when that makes a date, else day first.</summary>
        Private Function HashDate(lit As String) As String
            Dim s As String = lit.Trim("#"c).Trim()
            Dim d As Date
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse
               Date.TryParse(s, CultureInfo.GetCultureInfo("it-IT"), DateTimeStyles.AllowWhiteSpaces, d) Then
                Return "'" & d.ToString(IsoFormat, CultureInfo.InvariantCulture) & "'"
            End If
            Throw New Global.OleDbException("Syntax error in date in query expression '" & lit & "'.")
        End Function

        ' ---------------------------------------------------------------- DML translation

        Private ReadOnly FunctionNames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"DATEVALUE", "jet_datevalue"}, {"LEFT", "jet_left"}, {"RIGHT", "jet_right"}, {"MID", "jet_mid"},
            {"FIRST", "jet_first"}, {"LAST", "jet_last"}, {"ISNULL", "jet_isnull"}, {"NZ", "jet_nz"}, {"VAL", "jet_val"},
            {"UCASE", "upper"}, {"LCASE", "lower"}, {"LEN", "length"}, {"INSTR", "jet_instr"}, {"YEAR", "jet_year"},
            {"MONTH", "jet_month"}, {"DAY", "jet_day"}, {"NOW", "jet_now"}, {"DATE", "jet_date"}, {"GETDATE", "jet_now"},
            {"ISNUMERIC", "jet_isnumeric"}, {"SUBSTRING", "substr"}, {"IIF", "iif"}, {"CONVERT", "jet_convert"}}

        ' Text functions whose result SQLite would compare and sort with case (it has no collation);
        ' Jet and SQL Server do not, as the columns (COLLATE NOCASE) do not: Left(x, 3) = 'ros'.
        Private ReadOnly TextFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "LEFT", "RIGHT", "MID", "SUBSTRING", "UCASE", "LCASE", "UPPER", "LOWER", "TRIM", "LTRIM", "RTRIM", "REPLACE"}

        ''' <summary>Access or SQL Server SQL to SQLite SQL; counts the parameters and collects other archives to attach.</summary>
        Friend Function Translate(toks As List(Of Tok), sqlServer As Boolean, ByRef nParams As Integer, attach As List(Of String)) As String
            Dim out As New List(Of String)
            Dim depth As Integer = 0
            Dim limits As New Dictionary(Of Integer, String)
            Dim nocase As New HashSet(Of Integer)
            Dim i As Integer = 0
            While i < toks.Count
                Dim t As Tok = toks(i)
                Select Case t.K
                    Case "q"c
                        Dim inner As String = t.T.Substring(1, t.T.Length - 2).Replace("""""", """")
                        If sqlServer Then
                            out.Add(Q(inner))
                        Else
                            out.Add("'" & inner.Replace("'", "''") & "'")
                        End If
                    Case "d"c
                        out.Add(HashDate(t.T))
                    Case "p"c
                        out.Add("?")
                        nParams += 1
                    Case "o"c
                        Select Case t.T
                            Case "&"
                                ' Jet's & treats Null as an empty string, so Null & 'a' gives 'a'.
                                ' SQLite's || gives Null when either side is Null.
                                out.Add("||")
                            Case "+"
                                Dim p As Integer = PrevSig(toks, i), nx As Integer = NextSig(toks, i)
                                If (p >= 0 AndAlso (toks(p).K = "s"c OrElse (toks(p).K = "q"c AndAlso Not sqlServer))) OrElse
                                   (nx < toks.Count AndAlso (toks(nx).K = "s"c OrElse (toks(nx).K = "q"c AndAlso Not sqlServer))) Then
                                    ' A '+' becomes concatenation only when it sits beside a
                                    ' string literal. Between two text columns or parameters it
                                    ' stays SQLite's numeric +, where Jet and SQL Server join the
                                    ' strings.
                                    out.Add("||")
                                Else
                                    out.Add("+")
                                End If
                            Case "("
                                depth += 1
                                out.Add("(")
                            Case ")"
                                If limits.ContainsKey(depth) Then
                                    out.Add(" LIMIT " & limits(depth))
                                    limits.Remove(depth)
                                End If
                                depth -= 1
                                out.Add(")")
                                If nocase.Remove(depth + 1) Then out.Add(" COLLATE NOCASE")
                            Case Else
                                out.Add(t.T)
                        End Select
                    Case "i"c
                        Dim u As String = t.U
                        Dim nx As Integer = NextSig(toks, i)
                        Dim nextIsParen As Boolean = nx < toks.Count AndAlso toks(nx).T = "("
                        Dim prev As Integer = PrevSig(toks, i)
                        Dim prevIsDot As Boolean = prev >= 0 AndAlso toks(prev).T = "."
                        Dim isCall As Boolean = nextIsParen AndAlso Not prevIsDot AndAlso Not (u = "LEFT" AndAlso prev >= 0 AndAlso toks(prev).K = "b"c)
                        If isCall AndAlso TextFunctions.Contains(u) Then nocase.Add(depth + 1)
                        If isCall AndAlso FunctionNames.ContainsKey(u) Then
                            out.Add(FunctionNames(u))
                            If u = "CONVERT" Then
                                ' CONVERT(type, x[, style]) -> jet_convert('type', x[, style])
                                Dim k As Integer = nx + 1, lvl As Integer = 0
                                Dim typ As New StringBuilder()
                                While k < toks.Count AndAlso Not (lvl = 0 AndAlso toks(k).T = ",")
                                    If toks(k).T = "(" Then lvl += 1
                                    If toks(k).T = ")" Then lvl -= 1
                                    typ.Append(toks(k).T)
                                    k += 1
                                End While
                                out.Add("('" & typ.ToString().Trim().Replace("'", "''") & "',")
                                depth += 1
                                i = k + 1
                                Continue While
                            End If
                        ElseIf (u = "TRUE" OrElse u = "FALSE") AndAlso Not nextIsParen AndAlso Not prevIsDot Then
                            out.Add(If(u = "TRUE", "-1", "0"))
                        ElseIf u = "TOP" AndAlso prev >= 0 AndAlso (toks(prev).U = "SELECT" OrElse toks(prev).U = "DISTINCT") AndAlso nx < toks.Count AndAlso toks(nx).K = "n"c Then
                            limits(depth) = toks(nx).T
                            i = nx + 1
                            Dim pc As Integer = NextSig(toks, nx)
                            ' TOP n PERCENT becomes LIMIT n, so it returns n rows rather than n
                            ' per cent. Jet also returns the rows tied with the last one under
                            ' ORDER BY, but LIMIT stops at exactly n.
                            If pc < toks.Count AndAlso toks(pc).U = "PERCENT" Then i = pc + 1
                            Continue While
                        ElseIf u = "IN" AndAlso nx < toks.Count AndAlso toks(nx).K = "s"c Then
                            ' T IN '' [MS Access;PWD=...;DATABASE=file]  or  T IN 'file'
                            Dim b As Integer = NextSig(toks, nx)
                            Dim file As String = Nothing
                            If b < toks.Count AndAlso toks(b).K = "b"c Then
                                Dim opts = ParseConnString(Unquote(toks(b).T))
                                ' Only DATABASE is read from the bracketed options. A PWD given
                                ' there is not checked, where Jet needs the right password to open
                                ' a protected file.
                                opts.TryGetValue("DATABASE", file)
                            Else
                                b = nx
                                file = toks(nx).T.Trim("'"c)
                            End If
                            If file IsNot Nothing AndAlso file <> "" Then
                                Dim aliasName As String = "jetext" & attach.Count.ToString()
                                attach.Add(ResolvePath(file))
                                For k As Integer = out.Count - 1 To 0 Step -1
                                    If out(k).Trim() <> "" Then
                                        out(k) = aliasName & "." & out(k)
                                        Exit For
                                    End If
                                Next
                                i = b + 1
                                Continue While
                            End If
                            out.Add(t.T)
                        ElseIf u = "@@VERSION" Then
                            ' Code that reads a SQL Server version from this text gets SQLite's
                            ' version number instead.
                            out.Add("('SQLite ' || sqlite_version() || ' local stand-in - Standard Edition')")
                        ElseIf u = "@@IDENTITY" Then
                            out.Add("last_insert_rowid()")
                        ElseIf u = "INFORMATION_SCHEMA" AndAlso nx + 2 < toks.Count AndAlso toks(nx).T = "." Then
                            Dim v As Integer = NextSig(toks, nx)
                            ' Any view other than COLUMNS, such as VIEWS or ROUTINES, is answered
                            ' by the tables view.
                            out.Add(If(toks(v).U = "COLUMNS", "jet_is_columns", "jet_is_tables"))
                            i = v + 1
                            Continue While
                        ElseIf sqlServer AndAlso u = "DBO" AndAlso nx < toks.Count AndAlso toks(nx).T = "." Then
                            i = nx + 1
                            Continue While
                        ElseIf sqlServer AndAlso u = "N" AndAlso i + 1 < toks.Count AndAlso toks(i + 1).K = "s"c Then
                            ' N'text'
                        Else
                            out.Add(t.T)
                        End If
                    Case "b"c
                        If sqlServer AndAlso t.U = "[DBO]" AndAlso i + 1 < toks.Count AndAlso toks(i + 1).T = "." Then
                            i += 2
                            Continue While
                        End If
                        out.Add(t.T)
                    Case Else
                        out.Add(t.T)
                End Select
                i += 1
            End While
            If limits.ContainsKey(0) Then out.Add(" LIMIT " & limits(0))
            Return String.Join("", out)
        End Function

        ''' <summary>DELETE T.* FROM T JOIN ... WHERE ... and DELETE * FROM T ... in SQLite's form.</summary>
        Private Function RewriteDelete(toks As List(Of Tok)) As List(Of Tok)
            Dim sig As List(Of Tok) = toks.FindAll(Function(t) t.K <> "w"c)
            Dim target As String = Nothing
            Dim k As Integer = 1
            If sig.Count > 3 AndAlso sig(1).T = "*" Then
                k = 2
            ElseIf sig.Count > 4 AndAlso (sig(1).K = "i"c OrElse sig(1).K = "b"c) AndAlso sig(2).T = "." AndAlso sig(3).T = "*" Then
                target = sig(1).T
                k = 4
            ElseIf sig.Count > 3 AndAlso (sig(1).K = "i"c OrElse sig(1).K = "b"c) AndAlso sig(1).U <> "FROM" AndAlso sig(2).U = "FROM" Then
                ' SQL Server: DELETE T FROM T JOIN ...
                target = sig(1).T
                k = 2
            End If
            If sig(k).U <> "FROM" Then Return toks
            ' the tokens after FROM, with their spaces
            Dim fromIdx As Integer = toks.IndexOf(sig(k))
            Dim rest As List(Of Tok) = toks.GetRange(fromIdx + 1, toks.Count - fromIdx - 1)
            Dim multi As Boolean = False
            Dim lvl As Integer = 0
            For Each t As Tok In rest
                If t.T = "(" Then lvl += 1
                If t.T = ")" Then lvl -= 1
                If t.U = "JOIN" OrElse (lvl = 0 AndAlso t.T = ",") Then multi = True
                If t.U = "WHERE" AndAlso lvl = 0 Then Exit For
            Next
            Dim res As New List(Of Tok)
            If Not multi Then
                res.Add(New Tok("i"c, "DELETE"))
                res.Add(New Tok("w"c, " "))
                res.Add(New Tok("i"c, "FROM"))
                res.AddRange(rest)
                Return res
            End If
            If target Is Nothing Then target = rest.Find(Function(t) t.K = "i"c OrElse t.K = "b"c).T
            res.AddRange(Tokenize("DELETE FROM " & target & " WHERE rowid IN (SELECT " & target & ".rowid FROM "))
            res.AddRange(rest)
            res.Add(New Tok("o"c, ")"))
            Return res
        End Function

        ''' <summary>SQL Server's UPDATE T SET ... FROM T JOIN ... WHERE ... as UPDATE T SET ... WHERE rowid IN (SELECT ...).</summary>
        Private Function RewriteUpdateFrom(toks As List(Of Tok)) As List(Of Tok)
            Dim lvl As Integer = 0, fromAt As Integer = -1
            For i As Integer = 0 To toks.Count - 1
                If toks(i).T = "(" Then lvl += 1
                If toks(i).T = ")" Then lvl -= 1
                If lvl = 0 AndAlso toks(i).K = "i"c AndAlso toks(i).U = "FROM" Then fromAt = i : Exit For
            Next
            If fromAt < 0 Then Return toks
            Dim target As String = toks.Find(Function(t) t.K <> "w"c AndAlso t.U <> "UPDATE").T
            Dim res As New List(Of Tok)(toks.GetRange(0, fromAt))
            res.AddRange(Tokenize(" WHERE rowid IN (SELECT " & target & ".rowid FROM "))
            res.AddRange(toks.GetRange(fromAt + 1, toks.Count - fromAt - 1))
            res.Add(New Tok("o"c, ")"))
            Return res
        End Function

        ' ---------------------------------------------------------------- DDL

        Private Class ColDef
            Public Name As String
            Public Decl As String
            Public Counter As Boolean
        End Class

        ''' <summary>A column definition "name TYPE[(n)] [...]" of Access or SQL Server in SQLite's form.</summary>
        Private Function ParseColDef(sig As List(Of Tok), start As Integer, sqlServer As Boolean) As ColDef
            Dim cd As New ColDef()
            If start + 1 >= sig.Count Then Throw New Global.OleDbException("Syntax error in field definition.")
            cd.Name = Unquote(sig(start).T)
            Dim typ As String = sig(start + 1).U
            Dim size As String = Nothing
            Dim k As Integer = start + 2
            If k + 2 < sig.Count AndAlso sig(k).T = "(" Then
                size = sig(k + 1).T
                k += 2
                While k < sig.Count AndAlso sig(k).T <> ")"
                    k += 1
                End While
                k += 1
            End If
            Dim restU As New List(Of String)
            For j As Integer = k To sig.Count - 1
                restU.Add(sig(j).U)
            Next
            If typ = "COUNTER" OrElse typ = "AUTOINCREMENT" OrElse ((typ = "INT" OrElse typ = "INTEGER") AndAlso restU.Contains("IDENTITY")) Then
                cd.Counter = True
                cd.Decl = "INTEGER PRIMARY KEY AUTOINCREMENT"
                Return cd
            End If
            Select Case typ
                Case "TEXT", "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "CHARACTER", "STRING", "ALPHANUMERIC"
                    If size Is Nothing AndAlso sqlServer AndAlso typ = "TEXT" OrElse (size IsNot Nothing AndAlso size.ToUpperInvariant() = "MAX") Then
                        cd.Decl = "LONGTEXT COLLATE NOCASE"
                    Else
                        ' SQLite does not enforce the size, so a value longer than n is stored
                        ' whole. Jet rejects such a value, and SQL Server reports truncation.
                        cd.Decl = "TEXT(" & If(size, "255") & ") COLLATE NOCASE"
                    End If
                Case "MEMO", "LONGTEXT", "NTEXT", "LONGCHAR", "NOTE" : cd.Decl = "LONGTEXT COLLATE NOCASE"
                Case "INTEGER", "INT", "LONG", "INTEGER4" : cd.Decl = "LONG"
                Case "SMALLINT", "SHORT", "INTEGER2" : cd.Decl = "SHORT"
                Case "BYTE", "TINYINT", "INTEGER1" : cd.Decl = "BYTE"
                Case "DOUBLE", "FLOAT", "FLOAT8", "NUMBER" : cd.Decl = "DOUBLE"
                Case "REAL", "SINGLE", "FLOAT4" : cd.Decl = "SINGLE"
                ' In DECIMAL(p, s), only p is read as the size, and then it is dropped. Values are
                ' kept as doubles, as ToDb stores them.
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC" : cd.Decl = "CURRENCY"
                Case "DATE", "DATETIME", "TIME", "TIMESTAMP", "SMALLDATETIME" : cd.Decl = "DATETIME"
                ' Jet's Yes/No fields never hold Null, but this column accepts Null. The triggers
                ' normalise only non-null values, to -1 or 0.
                Case "YESNO", "BIT", "LOGICAL", "BOOLEAN", "LOGICAL1" : cd.Decl = "YESNO"
                Case "LONGBINARY", "IMAGE", "OLEOBJECT", "GENERAL", "BINARY", "VARBINARY" : cd.Decl = "LONGBINARY"
                Case "GUID", "UNIQUEIDENTIFIER" : cd.Decl = "TEXT(38) COLLATE NOCASE"
                Case Else : Throw New Global.OleDbException("Syntax error in field definition.")
            End Select
            ' Only DEFAULT and IDENTITY are read from the rest of the definition. NOT NULL,
            ' PRIMARY KEY, UNIQUE and REFERENCES on a single column are dropped, so those rules
            ' are not enforced as Jet or SQL Server would enforce them.
            Dim di As Integer = restU.IndexOf("DEFAULT")
            If di >= 0 AndAlso k + di + 1 < sig.Count Then cd.Decl &= " DEFAULT " & sig(k + di + 1).T
            Return cd
        End Function

        Friend Function TableExists(c As OleDbConnection, table As String) As Boolean
            Using k As SqliteCommand = c.Inner.CreateCommand()
                k.CommandText = "SELECT count(*) FROM sqlite_master WHERE type='table' AND name = ? COLLATE NOCASE"
                k.Parameters.Add(New SqliteParameter() With {.Value = table})
                Return CLng(k.ExecuteScalar()) > 0
            End Using
        End Function

        ''' <summary>The table's columns: name, declared type, part of the primary key.</summary>
        Private Function Columns(c As OleDbConnection, table As String) As List(Of String())
            Dim res As New List(Of String())
            Using k As SqliteCommand = c.Inner.CreateCommand()
                k.CommandText = "PRAGMA table_info(" & Q(table) & ")"
                Using r As SqliteDataReader = k.ExecuteReader()
                    While r.Read()
                        res.Add(New String() {Convert.ToString(r.GetValue(1)), Convert.ToString(r.GetValue(2)), Convert.ToString(r.GetValue(5))})
                    End While
                End Using
            End Using
            If res.Count = 0 Then Throw New Global.OleDbException("The Microsoft Jet database engine cannot find the input table or query '" & table & "'.")
            Return res
        End Function

        Private Function DeclOf(col As String()) As String
            Dim u As String = col(1).ToUpperInvariant()
            If u = "INTEGER" AndAlso col(2) <> "0" Then Return "INTEGER PRIMARY KEY AUTOINCREMENT"
            If u.StartsWith("TEXT") OrElse u.StartsWith("LONGTEXT") Then Return col(1) & " COLLATE NOCASE"
            Return col(1)
        End Function

        Private Function CreateTable(c As OleDbConnection, sig As List(Of Tok)) As Integer
            If sig.Count < 3 Then Throw New Global.OleDbException("Syntax error in CREATE TABLE statement.")
            Dim table As String = Unquote(sig(2).T)
            If TableExists(c, table) Then Throw New Global.OleDbException("Table '" & table & "' already exists.")
            Dim defs As New List(Of String)
            If sig.Count > 3 AndAlso sig(3).T = "(" Then
                ' split the column list at top-level commas
                Dim lvl As Integer = 0, part As New List(Of Tok)
                For j As Integer = 4 To sig.Count - 1
                    Dim t As Tok = sig(j)
                    If t.T = "(" Then lvl += 1
                    If t.T = ")" Then lvl -= 1
                    If lvl < 0 OrElse (lvl = 0 AndAlso t.T = ",") Then
                        If part.Count > 0 Then
                            Dim u As String = part(0).U
                            If u = "CONSTRAINT" OrElse u = "PRIMARY" OrElse u = "UNIQUE" Then
                                defs.Add(String.Join(" ", part.Select(Function(x) x.T)))
                            Else
                                Dim cd As ColDef = ParseColDef(part, 0, c.SqlServer)
                                defs.Add(Q(cd.Name) & " " & cd.Decl)
                            End If
                        End If
                        part = New List(Of Tok)
                        If lvl < 0 Then Exit For
                    Else
                        part.Add(t)
                    End If
                Next
            End If
            If defs.Count = 0 Then defs.Add(Q(Placeholder) & " PLACEHOLDER")
            Exec(c, "CREATE TABLE " & Q(table) & " (" & String.Join(", ", defs) & ")")
            RefreshTriggers(c, table)
            Return 0
        End Function

        Private Function AlterTable(c As OleDbConnection, sig As List(Of Tok)) As Integer
            If sig.Count < 5 Then Throw New Global.OleDbException("Syntax error in ALTER TABLE statement.")
            Dim table As String = Unquote(sig(2).T)
            Dim op As String = sig(3).U
            Dim k As Integer = 4
            Dim cols As List(Of String()) = Columns(c, table)
            If op = "ADD" Then
                If sig(k).U = "CONSTRAINT" Then
                    ' ADD CONSTRAINT name UNIQUE (cols) / PRIMARY KEY (cols)
                    Dim name As String = Unquote(sig(k + 1).T)
                    Dim kind As String = sig(k + 2).U
                    Dim list As New List(Of String)
                    For j As Integer = k + 3 To sig.Count - 1
                        If sig(j).U = "KEY" OrElse sig(j).T = "(" OrElse sig(j).T = "," Then Continue For
                        If sig(j).T = ")" Then Exit For
                        list.Add(Q(Unquote(sig(j).T)))
                    Next
                    If kind <> "UNIQUE" AndAlso kind <> "PRIMARY" Then Throw New Global.OleDbException("Syntax error in CONSTRAINT clause.")
                    ' A PRIMARY KEY constraint becomes only a unique index, which SQLite lets hold
                    ' several Nulls, where a Jet or SQL Server key forbids Null. Any other kind of
                    ' constraint, FOREIGN KEY included, fails here.
                    Exec(c, "CREATE UNIQUE INDEX " & Q(table & "__" & name) & " ON " & Q(table) & " (" & String.Join(", ", list) & ")")
                    Return 0
                End If
                If sig(k).U = "COLUMN" Then k += 1
                Dim cd As ColDef = ParseColDef(sig, k, c.SqlServer)
                If cols.Exists(Function(x) String.Equals(x(0), cd.Name, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New Global.OleDbException("Field '" & cd.Name & "' already exists in table '" & table & "'.")
                End If
                If cd.Counter Then
                    Rebuild(c, table, Nothing, Nothing, cd.Name)
                Else
                    Exec(c, "ALTER TABLE " & Q(table) & " ADD COLUMN " & Q(cd.Name) & " " & cd.Decl)
                    If cols.Exists(Function(x) x(0) = Placeholder) Then
                        DropTriggers(c, table)
                        Exec(c, "ALTER TABLE " & Q(table) & " DROP COLUMN " & Q(Placeholder))
                    End If
                    RefreshTriggers(c, table)
                End If
                Return 0
            End If
            If op = "ALTER" Then
                If sig(k).U = "COLUMN" Then k += 1
                Dim cd As ColDef = ParseColDef(sig, k, c.SqlServer)
                If Not cols.Exists(Function(x) String.Equals(x(0), cd.Name, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New Global.OleDbException("The field '" & cd.Name & "' does not exist in table '" & table & "'.")
                End If
                Rebuild(c, table, cd.Name, cd.Decl, Nothing)
                Return 0
            End If
            If op = "DROP" Then
                If sig(k).U = "CONSTRAINT" Then
                    Exec(c, "DROP INDEX " & Q(table & "__" & Unquote(sig(k + 1).T)))
                    Return 0
                End If
                If sig(k).U = "COLUMN" Then k += 1
                Dim name As String = Unquote(sig(k).T)
                If cols.Count = 1 Then
                    Exec(c, "ALTER TABLE " & Q(table) & " ADD COLUMN " & Q(Placeholder) & " PLACEHOLDER")
                End If
                DropTriggers(c, table)
                Exec(c, "ALTER TABLE " & Q(table) & " DROP COLUMN " & Q(name))
                RefreshTriggers(c, table)
                Return 0
            End If
            Throw New Global.OleDbException("Syntax error in ALTER TABLE statement.")
        End Function

        ''' <summary>Makes the table again: with one column's type changed, or with a counter key added (SQLite can do neither in place).</summary>
        Private Sub Rebuild(c As OleDbConnection, table As String, alterCol As String, newDecl As String, addCounter As String)
            Dim cols As List(Of String()) = Columns(c, table)
            Dim defs As New List(Of String), copy As New List(Of String), src As New List(Of String)
            For Each col As String() In cols
                If col(0) = Placeholder Then Continue For
                Dim decl As String = DeclOf(col)
                If alterCol IsNot Nothing AndAlso String.Equals(col(0), alterCol, StringComparison.OrdinalIgnoreCase) Then decl = newDecl
                defs.Add(Q(col(0)) & " " & decl)
                copy.Add(Q(col(0)))
                src.Add(Q(col(0)))
            Next
            If addCounter IsNot Nothing Then
                defs.Add(Q(addCounter) & " INTEGER PRIMARY KEY AUTOINCREMENT")
                copy.Add(Q(addCounter))
                src.Add("rowid")
            End If
            Dim indexes As New List(Of String)
            Using k As SqliteCommand = c.Inner.CreateCommand()
                k.CommandText = "SELECT sql FROM sqlite_master WHERE type='index' AND tbl_name = ? COLLATE NOCASE AND sql IS NOT NULL"
                k.Parameters.Add(New SqliteParameter() With {.Value = table})
                Using r As SqliteDataReader = k.ExecuteReader()
                    While r.Read()
                        indexes.Add(r.GetString(0))
                    End While
                End Using
            End Using
            Dim tmp As String = "jet__rebuild"
            Exec(c, "SAVEPOINT jetddl")
            Try
                Exec(c, "DROP TABLE IF EXISTS " & Q(tmp))
                Exec(c, "CREATE TABLE " & Q(tmp) & " (" & String.Join(", ", defs) & ")")
                If copy.Count > 0 Then Exec(c, "INSERT INTO " & Q(tmp) & " (" & String.Join(", ", copy) & ") SELECT " & String.Join(", ", src) & " FROM " & Q(table))
                Exec(c, "DROP TABLE " & Q(table))
                Exec(c, "ALTER TABLE " & Q(tmp) & " RENAME TO " & Q(table))
                For Each ix As String In indexes
                    Exec(c, ix)
                Next
                Exec(c, "RELEASE jetddl")
            Catch
                Exec(c, "ROLLBACK TO jetddl")
                Exec(c, "RELEASE jetddl")
                Throw
            End Try
            RefreshTriggers(c, table)
        End Sub

        Private Function CreateIndex(c As OleDbConnection, sig As List(Of Tok)) As Integer
            ' CREATE [UNIQUE] INDEX name ON table (cols) [WITH ...]: Jet's index names are per table.
            Dim k As Integer = If(sig(1).U = "UNIQUE", 3, 2)
            Dim name As String = Unquote(sig(k).T)
            Dim table As String = Unquote(sig(k + 2).T)
            Dim list As New List(Of String)
            For j As Integer = k + 4 To sig.Count - 1
                If sig(j).T = ")" Then Exit For
                If sig(j).T = "," Then Continue For
                If sig(j).U = "ASC" OrElse sig(j).U = "DESC" Then
                    list(list.Count - 1) &= " " & sig(j).U
                Else
                    list.Add(Q(Unquote(sig(j).T)))
                End If
            Next
            ' WITH PRIMARY gives only a unique index, as ADD CONSTRAINT does. Jet's WITH DISALLOW
            ' NULL and IGNORE NULL options are not honoured.
            Dim uniq As Boolean = k = 3 OrElse sig.Exists(Function(t) t.U = "PRIMARY")
            Exec(c, "CREATE " & If(uniq, "UNIQUE ", "") & "INDEX " & Q(table & "__" & name) & " ON " & Q(table) & " (" & String.Join(", ", list) & ")")
            Return 0
        End Function

        ''' <summary>Triggers that store what is written into date, yes/no and number columns as Jet would (text dates, "12,5").</summary>
        Private Sub RefreshTriggers(c As OleDbConnection, table As String)
            Dim sets As New List(Of String), conds As New List(Of String)
            For Each col As String() In Columns(c, table)
                Dim t As Type = TypeForDecl(col(1))
                Dim nm As String = Q(col(0))
                If t Is GetType(Date) Then
                    sets.Add(nm & " = jet_norm(" & nm & ", 'D')")
                    conds.Add("typeof(NEW." & nm & ") IN ('integer','real') OR (typeof(NEW." & nm & ") = 'text' AND NEW." & nm & " NOT GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] [0-9][0-9]:[0-9][0-9]:[0-9][0-9]')")
                ElseIf t Is GetType(Boolean) Then
                    sets.Add(nm & " = jet_norm(" & nm & ", 'B')")
                    conds.Add("(NEW." & nm & " IS NOT NULL AND NEW." & nm & " NOT IN (0, -1))")
                ElseIf t Is GetType(Integer) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) Then
                    sets.Add(nm & " = jet_norm(" & nm & ", 'I')")
                    conds.Add("typeof(NEW." & nm & ") = 'text'")
                ElseIf t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Decimal) Then
                    sets.Add(nm & " = jet_norm(" & nm & ", 'N')")
                    conds.Add("typeof(NEW." & nm & ") = 'text'")
                End If
            Next
            DropTriggers(c, table)
            If sets.Count = 0 Then Return
            ' Text that is not a date or a number is stored as Null by jet_norm rather than
            ' refused. Inserting 'abc' into a DATETIME column keeps Null, where Jet fails with a
            ' type mismatch. '12,7' written to an integer column becomes 13 when the current
            ' culture uses a decimal comma.
            Dim body As String = " WHEN " & String.Join(" OR ", conds) & " BEGIN UPDATE " & Q(table) & " SET " & String.Join(", ", sets) & " WHERE rowid = NEW.rowid; END"
            Exec(c, "CREATE TRIGGER " & Q("jet__" & table & "__ins") & " AFTER INSERT ON " & Q(table) & body)
            Exec(c, "CREATE TRIGGER " & Q("jet__" & table & "__upd") & " AFTER UPDATE ON " & Q(table) & body)
        End Sub

        Private Sub DropTriggers(c As OleDbConnection, table As String)
            Exec(c, "DROP TRIGGER IF EXISTS " & Q("jet__" & table & "__ins"))
            Exec(c, "DROP TRIGGER IF EXISTS " & Q("jet__" & table & "__upd"))
        End Sub

        ' ---------------------------------------------------------------- SQL functions

        Friend Sub RegisterFunctions()
            If _functionsRegistered Then Return
            _functionsRegistered = True
            For Each t As Type In {GetType(FnNorm), GetType(FnDateValue), GetType(FnLeft), GetType(FnRight), GetType(FnMid), GetType(FnIsNull),
                                   GetType(FnNz), GetType(FnVal), GetType(FnInStr), GetType(FnYear), GetType(FnMonth), GetType(FnDay), GetType(FnNow),
                                   GetType(FnDate), GetType(FnIsNumeric), GetType(FnConvert), GetType(FnFirst), GetType(FnLast)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        Friend Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Friend Function AsDate(v As Object, ByRef d As Date) As Boolean
            If IsNull(v) Then Return False
            If TypeOf v Is String Then Return TryParseDate(CStr(v), d)
            If TypeOf v Is Date Then d = CDate(v) : Return True
            Try
                d = Date.FromOADate(Convert.ToDouble(v))
                Return True
            Catch
                Return False
            End Try
        End Function

        Friend Function Iso(d As Date) As String
            Return d.ToString(IsoFormat, CultureInfo.InvariantCulture)
        End Function

        Friend Function JStr(v As Object) As String
            If TypeOf v Is Double Then Return CDbl(v).ToString(CultureInfo.CurrentCulture)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

    End Module

    <SqliteFunction(Name:="jet_norm", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnNorm
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim v As Object = args(0)
            If IsNull(v) Then Return DBNull.Value
            Select Case CStr(args(1))
                Case "D"
                    Dim d As Date
                    If AsDate(v, d) Then Return Iso(d)
                    Return DBNull.Value
                Case "B"
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v).Trim().ToLowerInvariant()
                        Return If(s = "true" OrElse s = "vero" OrElse s = "yes" OrElse s = "-1" OrElse s = "1", -1L, 0L)
                    End If
                    Return If(Convert.ToDouble(v) <> 0, -1L, 0L)
                Case Else
                    If TypeOf v Is String Then
                        Dim dd As Double
                        If CStr(v).Trim() = "" Then Return DBNull.Value
                        If Not Double.TryParse(CStr(v), NumberStyles.Any, CultureInfo.CurrentCulture, dd) Then Return DBNull.Value
                        If CStr(args(1)) = "I" Then Return CLng(Math.Round(dd))
                        Return dd
                    End If
                    Return v
            End Select
        End Function
    End Class

    <SqliteFunction(Name:="jet_datevalue", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnDateValue
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d As Date
            If Not AsDate(args(0), d) Then Return DBNull.Value
            Return Iso(d.Date)
        End Function
    End Class

    <SqliteFunction(Name:="jet_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnLeft
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Dim s As String = JStr(args(0))
            ' A negative length gives an empty string here, where VBA's Left raises an
            ' invalid-argument error.
            Return s.Substring(0, Math.Min(s.Length, Math.Max(0, CInt(args(1)))))
        End Function
    End Class

    <SqliteFunction(Name:="jet_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnRight
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Dim s As String = JStr(args(0))
            Dim n As Integer = Math.Min(s.Length, Math.Max(0, CInt(args(1))))
            Return s.Substring(s.Length - n)
        End Function
    End Class

    <SqliteFunction(Name:="jet_mid", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class FnMid
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            Dim s As String = JStr(args(0))
            ' A start below 1 is read as 1, so Mid('abc', 0, 2) gives 'ab'. VBA's Mid raises an
            ' invalid-argument error for a start of 0 or less.
            Dim start As Integer = Math.Max(1, CInt(args(1)))
            If start > s.Length Then Return ""
            Dim n As Integer = s.Length - start + 1
            If args.Length > 2 AndAlso Not IsNull(args(2)) Then n = Math.Min(n, Math.Max(0, CInt(args(2))))
            Return s.Substring(start - 1, n)
        End Function
    End Class

    ''' <summary>IsNull(x) of Access (True/False) and ISNULL(x, y) of SQL Server.</summary>
    <SqliteFunction(Name:="jet_isnull", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class FnIsNull
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If args.Length >= 2 Then Return If(IsNull(args(0)), args(1), args(0))
            Return If(IsNull(args(0)), -1L, 0L)
        End Function
    End Class

    <SqliteFunction(Name:="jet_nz", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class FnNz
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If Not IsNull(args(0)) Then Return args(0)
            ' Nz belongs to Access itself, and Jet through OLE DB reports it as an undefined
            ' function. Here Nz(Null) with no second argument gives the number 0.
            Return If(args.Length > 1, args(1), CObj(0L))
        End Function
    End Class

    <SqliteFunction(Name:="jet_val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return DBNull.Value
            If TypeOf args(0) Is Long OrElse TypeOf args(0) Is Double Then Return Convert.ToDouble(args(0))
            Return Conversion.Val(Convert.ToString(args(0), CultureInfo.InvariantCulture))
        End Function
    End Class

    <SqliteFunction(Name:="jet_instr", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class FnInStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim start As Integer = 1, a As Object = args(0), b As Object = If(args.Length > 1, args(1), Nothing)
            If args.Length > 2 Then start = CInt(args(0)) : a = args(1) : b = args(2)
            If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
            Return CLng(InStr(start, JStr(a), JStr(b), CompareMethod.Text))
        End Function
    End Class

    <SqliteFunction(Name:="jet_year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnYear
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d As Date
            If Not AsDate(args(0), d) Then Return DBNull.Value
            Return CLng(d.Year)
        End Function
    End Class

    <SqliteFunction(Name:="jet_month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnMonth
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d As Date
            If Not AsDate(args(0), d) Then Return DBNull.Value
            Return CLng(d.Month)
        End Function
    End Class

    <SqliteFunction(Name:="jet_day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnDay
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d As Date
            If Not AsDate(args(0), d) Then Return DBNull.Value
            Return CLng(d.Day)
        End Function
    End Class

    <SqliteFunction(Name:="jet_now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class FnNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return Iso(Date.Now)
        End Function
    End Class

    <SqliteFunction(Name:="jet_date", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class FnDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return Iso(Date.Today)
        End Function
    End Class

    <SqliteFunction(Name:="jet_isnumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnIsNumeric
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If IsNull(args(0)) Then Return 0L
            Return If(IsNumeric(args(0)), -1L, 0L)
        End Function
    End Class

    ''' <summary>SQL Server CONVERT(type, x[, style]).</summary>
    <SqliteFunction(Name:="jet_convert", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class FnConvert
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim v As Object = args(1)
            If IsNull(v) Then Return DBNull.Value
            Dim typ As String = CStr(args(0)).ToUpperInvariant()
            If typ.StartsWith("INT") OrElse typ.StartsWith("BIGINT") OrElse typ.StartsWith("SMALLINT") OrElse typ.StartsWith("TINYINT") OrElse typ = "BIT" Then
                Dim d As Double
                If TypeOf v Is String Then
                    ' Text with decimals, such as '12.5', is truncated to 12 here, where SQL
                    ' Server fails to convert that text to an integer type.
                    If Not Double.TryParse(CStr(v), NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Throw New FormatException("Conversion failed when converting '" & CStr(v) & "' to " & typ)
                Else
                    d = Convert.ToDouble(v)
                End If
                Return CLng(Math.Truncate(d))
            End If
            If typ.StartsWith("FLOAT") OrElse typ.StartsWith("REAL") OrElse typ.StartsWith("DECIMAL") OrElse typ.StartsWith("NUMERIC") OrElse typ.StartsWith("MONEY") Then
                If TypeOf v Is String Then Return Double.Parse(CStr(v), CultureInfo.InvariantCulture)
                Return Convert.ToDouble(v)
            End If
            If typ.StartsWith("DATE") OrElse typ.StartsWith("SMALLDATE") Then
                Dim d As Date
                If AsDate(v, d) Then Return Iso(If(typ = "DATE", d.Date, d))
                Throw New FormatException("Conversion failed when converting date and/or time from character string.")
            End If
            Dim dt As Date
            ' Only styles 103, 112 and 108 are applied, and only to text in the stored 'yyyy-MM-dd
            ' HH:mm:ss' form. Any other style, or a value not in that form, comes back as the
            ' stored text unchanged, where SQL Server would format it by the style.
            If args.Length > 2 AndAlso TypeOf v Is String AndAlso CStr(v).Length = 19 AndAlso Date.TryParseExact(CStr(v), IsoFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dt) Then
                Select Case CInt(args(2))
                    Case 103 : Return dt.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                    Case 112 : Return dt.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
                    Case 108 : Return dt.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
                End Select
            End If
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
    End Class

    Friend Class Holder
        Public Value As Object
    End Class

    <SqliteFunction(Name:="jet_first", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class FnFirst
        Inherits SqliteFunction
        Public Overrides Sub [Step](args As Object(), stepNumber As Integer, ByRef contextData As Object)
            If contextData Is Nothing Then contextData = New Holder() With {.Value = args(0)}
        End Sub
        Public Overrides Function Final(contextData As Object) As Object
            If contextData Is Nothing Then Return DBNull.Value
            Return CType(contextData, Holder).Value
        End Function
    End Class

    <SqliteFunction(Name:="jet_last", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class FnLast
        Inherits SqliteFunction
        Public Overrides Sub [Step](args As Object(), stepNumber As Integer, ByRef contextData As Object)
            contextData = New Holder() With {.Value = args(0)}
        End Sub
        Public Overrides Function Final(contextData As Object) As Object
            If contextData Is Nothing Then Return DBNull.Value
            Return CType(contextData, Holder).Value
        End Function
    End Class

End Namespace
