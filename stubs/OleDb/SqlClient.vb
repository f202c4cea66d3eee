' Stand-in for System.Data.SqlClient as the program uses it (image tables copied between Access
' and SQL Server, the company logo of a SQL Server archive): it reaches the same SQL Server as the
' sqloledb provider, so a SqlConnection is an OleDb connection with provider=sqloledb, a local
' SQLite file per catalogue under SOLLERIX_SQLSERVER_DIR (JetSql.vb), never the network address of
' Data Source. Files that import System.Data.SqlClient find the global classes first; SqlClient.X,
' reached through Imports System.Data, finds the namespace below, whose classes derive from them.

Public Class SqlConnection
    Inherits OleDbConnection
    Public Sub New(connectionString As String)
        MyBase.New("provider=sqloledb;" & connectionString)
    End Sub
End Class

Public Class SqlCommand
    Inherits OleDbCommand
    Public Sub New(cmdText As String)
        MyBase.New(cmdText)
    End Sub
End Class

Public Class SqlDataAdapter
    Inherits OleDbDataAdapter
    Public Sub New(selectCommand As SqlCommand)
        MyBase.New(selectCommand)
    End Sub
    Public Sub New(selectCommandText As String, selectConnection As SqlConnection)
        MyBase.New(selectCommandText, selectConnection)
    End Sub
End Class

Public Class SqlCommandBuilder
    Inherits OleDbCommandBuilder
    Public Sub New(adapter As SqlDataAdapter)
        MyBase.New(adapter)
    End Sub
End Class

Namespace SqlClient

    Public Class SqlDataAdapter
        Inherits Global.SqlDataAdapter
        Public Sub New(selectCommandText As String, selectConnection As Global.SqlConnection)
            MyBase.New(selectCommandText, selectConnection)
        End Sub
    End Class

    Public Class SqlCommandBuilder
        Inherits Global.SqlCommandBuilder
        Public Sub New(adapter As Global.SqlDataAdapter)
            MyBase.New(adapter)
        End Sub
    End Class

End Namespace
