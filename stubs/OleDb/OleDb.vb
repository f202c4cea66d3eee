' Stand-in for System.Data.OleDb as the program uses it with the Access (Jet 4.0) engine and the
' SQL Server OLE DB provider (sqloledb). Each archive is a SQLite file opened through
' Mono.Data.Sqlite; JetSql.vb translates the SQL and keeps Jet's value types.
' The real classes live in Namespace OleDb (reached as OleDb.X); the global classes of the same
' names derive from them (reached through Imports System.Data.OleDb), and every object this
' library creates is of the global, derived class, so it fits variables of either spelling.

Namespace OleDb

    ''' <summary>
    ''' Only three members of the real System.Data.OleDb.OleDbType are defined here, though their
    ''' values match the real ones.
    ''' </summary>
    Public Enum OleDbType
        [Date] = 7
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    ''' <summary>
    ''' Only the Tables schema is defined here, while the real OleDbSchemaGuid carries a field for
    ''' each OLE DB schema rowset.
    ''' </summary>
    Public Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    ''' <summary>
    ''' Unlike the real OleDbException, which is sealed, has no public constructor and carries an
    ''' Errors collection from the provider, this stub can be built directly from a message and has
    ''' no Errors.
    ''' </summary>
    Public Class OleDbException
        Inherits DbException
        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Inherits DbConnection

        Private _connStr As String = ""
        Private _state As ConnectionState = ConnectionState.Closed
        Friend Inner As SqliteConnection
        Friend SqlServer As Boolean
        Friend FilePath As String = ""
        Friend Catalog As String = ""
        Friend CurrentTx As OleDbTransaction

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            _connStr = If(connectionString, "")
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connStr
            End Get
            Set(value As String)
                If _state = ConnectionState.Open Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                _connStr = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Catalog
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return FilePath
            End Get
        End Property

        ''' <summary>
        ''' Reports the SQLite library's version, while the real connection returns the version
        ''' string of the OLE DB provider.
        ''' </summary>
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "SQLite " & SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return _state
            End Get
        End Property

        Public Overrides Sub Open()
            If _state = ConnectionState.Open Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            JetSql.OpenConnection(Me)
            If Not SqlServer Then LockFile.Entra(FilePath)
            _state = ConnectionState.Open
            If SqlServer Then CataloghiFornitore.Prepara(Me)
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Close()
                Inner.Dispose()
                Inner = Nothing
            End If
            CurrentTx = Nothing
            If _state = ConnectionState.Open Then
                If Not SqlServer Then LockFile.Esce(FilePath)
                _state = ConnectionState.Closed
                OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
            End If
        End Sub

        ''' <summary>
        ''' Always throws in this stub, while the real connection passes the change of database to
        ''' the provider.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' The isolation level asked for is ignored here, while the real connection starts the
        ''' transaction at the level given.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If _state <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is closed.")
            If CurrentTx IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            CurrentTx = New Global.OleDbTransaction(Me, Inner.BeginTransaction())
            Return CurrentTx
        End Function

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return CType(BeginDbTransaction(IsolationLevel.ReadCommitted), OleDbTransaction)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New Global.OleDbCommand("", CType(Me, Global.OleDbConnection))
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return CType(CreateDbCommand(), OleDbCommand)
        End Function

        ''' <summary>Only the Tables schema: one row per table, TABLE_TYPE "TABLE" (or "VIEW").</summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            If _state <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is closed.")
            If schema <> OleDbSchemaGuid.Tables Then Throw New ArgumentException("Unsupported schema " & schema.ToString())
            Return JetSql.TablesSchema(Me, restrictions)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly _conn As OleDbConnection
        Friend Inner As SqliteTransaction

        Friend Sub New(conn As OleDbConnection, inner As SqliteTransaction)
            _conn = conn
            Me.Inner = inner
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return _conn
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _conn
            End Get
        End Property

        ''' <summary>
        ''' Fixed at ReadCommitted in this stub, while the real transaction reports the level it was
        ''' begun with.
        ''' </summary>
        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.ReadCommitted
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
            _conn.CurrentTx = Nothing
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
            _conn.CurrentTx = Nothing
        End Sub
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Private _name As String = ""
        Private _value As Object
        Private _dbType As DbType = DbType.Object
        Private _sourceColumn As String = ""
        Friend JetType As Integer

        Public Sub New()
        End Sub

        ''' <summary>
        ''' No type is inferred from the value here, so OleDbType stays at its zero default; the
        ''' real parameter infers OleDbType and DbType from the value's type.
        ''' </summary>
        Public Sub New(name As String, value As Object)
            _name = If(name, "")
            _value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            _name = If(name, "")
            JetType = dataType
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return CType(JetType, OleDbType)
            End Get
            Set(value As OleDbType)
                JetType = value
            End Set
        End Property

        ''' <summary>
        ''' DbType and OleDbType are kept apart in this stub, so setting one leaves the other as it
        ''' was; in the real parameter, setting either one sets the matching value of the other.
        ''' </summary>
        Public Overrides Property DbType As DbType
            Get
                Return _dbType
            End Get
            Set(value As DbType)
                _dbType = value
            End Set
        End Property

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean = True
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Overrides Property ParameterName As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return _sourceColumn
            End Get
            Set(value As String)
                _sourceColumn = If(value, "")
            End Set
        End Property

        Public Overrides Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _dbType = DbType.Object
            JetType = 0
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _list As New List(Of OleDbParameter)

        Public Overrides Function Add(value As Object) As Integer
            _list.Add(CType(value, OleDbParameter))
            Return _list.Count - 1
        End Function

        ''' <summary>
        ''' Neither Nothing nor a parameter already held by another collection is rejected here,
        ''' while the real collection throws ArgumentNullException and ArgumentException for these.
        ''' </summary>
        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            _list.Add(value)
            Return value
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType) As OleDbParameter
            Return Add(New Global.OleDbParameter(name, dataType))
        End Function

        Public Overloads Function Add(name As String, dataType As Global.OleDbType) As OleDbParameter
            Return Add(New Global.OleDbParameter(name, CType(CInt(dataType), OleDbType)))
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New Global.OleDbParameter(name, value))
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _list.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _list.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_list, System.Collections.ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
            Return _list.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _list(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Dim i As Integer = IndexOf(parameterName)
            If i < 0 Then Throw New IndexOutOfRangeException("An OleDbParameter with ParameterName '" & parameterName & "' is not contained by this OleDbParameterCollection.")
            Return _list(i)
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _list(index)
            End Get
            Set(value As OleDbParameter)
                _list(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(parameterName As String) As OleDbParameter
            Get
                Return CType(GetParameter(parameterName), OleDbParameter)
            End Get
            Set(value As OleDbParameter)
                ' A name that is not found gives an index of -1, so List throws
                ' ArgumentOutOfRangeException; the real collection throws IndexOutOfRangeException
                ' for an unknown name.
                _list(IndexOf(parameterName)) = value
            End Set
        End Property

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _list.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _list.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _list.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _list.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _list.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            ' As with the Item setter, an unknown name reaches List.RemoveAt as -1 and throws
            ' ArgumentOutOfRangeException rather than the real collection's
            ' IndexOutOfRangeException.
            _list.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _list(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _list(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _list
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Inherits DbCommand

        Private _text As String = ""
        Private _conn As OleDbConnection
        Private _tx As OleDbTransaction
        Private ReadOnly _params As OleDbParameterCollection = New Global.OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            _text = If(cmdText, "")
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            _text = If(cmdText, "")
            _conn = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            _tx = transaction
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _conn
            End Get
            Set(value As OleDbConnection)
                _conn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conn
            End Get
            Set(value As DbConnection)
                _conn = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return _tx
            End Get
            Set(value As OleDbTransaction)
                _tx = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _tx
            End Get
            Set(value As DbTransaction)
                _tx = CType(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _params
            End Get
        End Property

        ''' <summary>
        ''' Does nothing in this stub; the real command asks the provider to cancel a running
        ''' command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, while the real command has the provider prepare the
        ''' statement, and throws if the connection is not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New Global.OleDbParameter()
        End Function

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New Global.OleDbParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return CInt(JetSql.Execute(Me, False, CommandBehavior.Default))
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Dim r As OleDbDataReader = ExecuteReader()
            Dim v As Object = Nothing
            If r.Read() AndAlso r.FieldCount > 0 Then v = r.GetValue(0)
            r.Close()
            Return v
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Return CType(JetSql.Execute(Me, True, behavior), OleDbDataReader)
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    ''' <summary>A reader over rows already fetched, so any number may be open on one connection.</summary>
    Public Class OleDbDataReader
        Inherits DbDataReader

        Friend Names As String()
        Friend Types As Type()
        Friend Rows As New List(Of Object())
        Friend Schema As DataTable
        Friend Affected As Integer = -1
        Friend CloseConn As OleDbConnection
        Private _pos As Integer = -1
        Private _closed As Boolean

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return Names.Length
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return Affected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            If _closed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            If _pos < Rows.Count Then _pos += 1
            Return _pos < Rows.Count
        End Function

        ''' <summary>
        ''' Always ends the reader with one result set; the real reader moves on to the next result
        ''' of a batch when there is one.
        ''' </summary>
        Public Overrides Function NextResult() As Boolean
            _pos = Rows.Count
            Return False
        End Function

        Public Overrides Sub Close()
            If _closed Then Return
            _closed = True
            If CloseConn IsNot Nothing Then CloseConn.Close()
        End Sub

        Public Overrides Function GetValue(ordinal As Integer) As Object
            If _closed Then Throw New InvalidOperationException("Invalid attempt to read when reader is closed.")
            If _pos < 0 OrElse _pos >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return Rows(_pos)(ordinal)
        End Function

        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, Names.Length)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            For i As Integer = 0 To Names.Length - 1
                If Names(i) = name Then Return i
            Next
            For i As Integer = 0 To Names.Length - 1
                If String.Equals(Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Return Names(ordinal)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return Types(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return Types(ordinal).Name
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function

        ''' <summary>
        ''' Each typed getter below converts with Visual Basic's conversion rules, so text such as
        ''' "5" is read as 5 by GetInt32; the real reader throws InvalidCastException when the
        ''' stored type differs.
        ''' </summary>
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        ''' <summary>
        ''' The value is turned into text and parsed here, while the real reader expects a stored
        ''' Guid.
        ''' </summary>
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return New Guid(CStr(GetValue(ordinal)))
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Dim v As Object = GetValue(ordinal)
            If TypeOf v Is DBNull Then Throw New InvalidCastException("Unable to cast object of type 'System.DBNull' to type 'System.String'.")
            Return CStr(v)
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Dim b As Byte() = CType(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Dim s As String = GetString(ordinal)
            If buffer Is Nothing Then Return s.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return Schema
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        ''' <summary>
        ''' The adapter's RowUpdating calls reach the command builder only through this event; the
        ''' real adapter exposes public RowUpdating and RowUpdated events of its own types, which
        ''' this stub does not declare.
        ''' </summary>
        Friend Event RowUpdatingForBuilder(sender As Object, e As RowUpdatingEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.SelectCommand = New Global.OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.SelectCommand = New Global.OleDbCommand(selectCommandText, New Global.OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            RaiseEvent RowUpdatingForBuilder(Me, value)
            MyBase.OnRowUpdating(value)
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New()
            QuotePrefix = "["
            QuoteSuffix = "]"
        End Sub

        Public Sub New(adapter As OleDbDataAdapter)
            Me.New()
            DataAdapter = adapter
        End Sub

        Public Shadows Property DataAdapter As OleDbDataAdapter
            Get
                Return CType(MyBase.DataAdapter, OleDbDataAdapter)
            End Get
            Set(value As OleDbDataAdapter)
                MyBase.DataAdapter = value
            End Set
        End Property

        Public Shadows Function GetInsertCommand() As OleDbCommand
            Return CType(MyBase.GetInsertCommand(), OleDbCommand)
        End Function

        Public Shadows Function GetUpdateCommand() As OleDbCommand
            Return CType(MyBase.GetUpdateCommand(), OleDbCommand)
        End Function

        Public Shadows Function GetDeleteCommand() As OleDbCommand
            Return CType(MyBase.GetDeleteCommand(), OleDbCommand)
        End Function

        ''' <summary>
        ''' Empty in this stub, so the parameters the builder makes keep their default types; the
        ''' real builder sets OleDbType, precision and scale from the table's schema row.
        ''' </summary>
        Protected Overrides Sub ApplyParameterInfo(parameter As DbParameter, datarow As DataRow, statementType As StatementType, whereClause As Boolean)
        End Sub

        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal.ToString(CultureInfo.InvariantCulture)
        End Function

        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return "?"
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(adapter As DbDataAdapter)
            Dim a As OleDbDataAdapter = CType(adapter, OleDbDataAdapter)
            If adapter Is MyBase.DataAdapter Then
                RemoveHandler a.RowUpdatingForBuilder, AddressOf OnAdapterRowUpdating
            Else
                AddHandler a.RowUpdatingForBuilder, AddressOf OnAdapterRowUpdating
            End If
        End Sub

        Private Sub OnAdapterRowUpdating(sender As Object, e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class

End Namespace

' The same types under their global names (files that import System.Data.OleDb find these first).

Public Enum OleDbType
    [Date] = 7
    VarWChar = 202
    LongVarWChar = 203
End Enum

Public Class OleDbSchemaGuid
    Inherits OleDb.OleDbSchemaGuid
End Class

Public Class OleDbException
    Inherits OleDb.OleDbException
    Public Sub New(message As String, Optional inner As Exception = Nothing)
        MyBase.New(message, inner)
    End Sub
End Class

Public Class OleDbConnection
    Inherits OleDb.OleDbConnection
    Public Sub New()
    End Sub
    Public Sub New(connectionString As String)
        MyBase.New(connectionString)
    End Sub
End Class

Public Class OleDbTransaction
    Inherits OleDb.OleDbTransaction
    Friend Sub New(conn As OleDb.OleDbConnection, inner As Mono.Data.Sqlite.SqliteTransaction)
        MyBase.New(conn, inner)
    End Sub
End Class

Public Class OleDbParameter
    Inherits OleDb.OleDbParameter
    Public Sub New()
    End Sub
    Public Sub New(name As String, value As Object)
        MyBase.New(name, value)
    End Sub
    Public Sub New(name As String, dataType As OleDb.OleDbType)
        MyBase.New(name, dataType)
    End Sub
    Public Sub New(name As String, dataType As OleDbType)
        MyBase.New(name, CType(CInt(dataType), OleDb.OleDbType))
    End Sub
End Class

Public Class OleDbParameterCollection
    Inherits OleDb.OleDbParameterCollection
End Class

Public Class OleDbCommand
    Inherits OleDb.OleDbCommand
    Public Sub New()
    End Sub
    Public Sub New(cmdText As String)
        MyBase.New(cmdText)
    End Sub
    Public Sub New(cmdText As String, connection As OleDb.OleDbConnection)
        MyBase.New(cmdText, connection)
    End Sub
    Public Sub New(cmdText As String, connection As OleDb.OleDbConnection, transaction As OleDb.OleDbTransaction)
        MyBase.New(cmdText, connection, transaction)
    End Sub
End Class

Public Class OleDbDataReader
    Inherits OleDb.OleDbDataReader
End Class

Public Class OleDbDataAdapter
    Inherits OleDb.OleDbDataAdapter
    Public Sub New()
    End Sub
    Public Sub New(selectCommand As OleDb.OleDbCommand)
        MyBase.New(selectCommand)
    End Sub
    Public Sub New(selectCommandText As String, selectConnection As OleDb.OleDbConnection)
        MyBase.New(selectCommandText, selectConnection)
    End Sub
    Public Sub New(selectCommandText As String, selectConnectionString As String)
        MyBase.New(selectCommandText, selectConnectionString)
    End Sub
End Class

Public Class OleDbCommandBuilder
    Inherits OleDb.OleDbCommandBuilder
    Public Sub New()
    End Sub
    Public Sub New(adapter As OleDb.OleDbDataAdapter)
        MyBase.New(adapter)
    End Sub
End Class
