' Stand-in for the COM libraries ADOX (Catalog.Create makes an empty Access archive) and JRO
' (JetEngine.CompactDatabase): here the archive is a SQLite file (see JetSql.vb). The ProgId
' attributes let CreateObject("ADOX.Catalog") / CreateObject("JRO.JetEngine") find the classes.

Imports System.Runtime.InteropServices

Namespace ADOX

    <ProgId("ADOX.Catalog")>
    Public Class Catalog
        ''' <summary>The connection Create leaves behind (in ADOX an open ADODB.Connection); here a closed one.</summary>
        Public Property ActiveConnection As Object

        ''' <summary>Creates the empty archive named by the connection string's Data Source; fails when it exists.</summary>
        Public Function Create(connectString As String) As Object
            Dim f As String = OleDb.JetSql.JetFile(connectString)
            If File.Exists(f) Then Throw New Global.OleDbException("Database already exists.")
            OleDb.JetSql.CreateEmptyFile(f)
            ActiveConnection = New Global.OleDbConnection(connectString)
            Return Nothing
        End Function
    End Class

    <ProgId("ADOX.Table")>
    Public Class Table
    End Class

    <ProgId("ADOX.Key")>
    Public Class Key
    End Class

End Namespace

Namespace JRO

    <ProgId("JRO.JetEngine")>
    Public Class JetEngine
        ''' <summary>Writes a compacted copy of the source archive to the destination, which must not exist.</summary>
        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim src As String = OleDb.JetSql.JetFile(SourceConnection)
            Dim dst As String = OleDb.JetSql.JetFile(Destconnection)
            If Not File.Exists(src) Then Throw New Global.OleDbException("Could not find file '" & src & "'.")
            If File.Exists(dst) Then Throw New Global.OleDbException("Database already exists.")
            Using cn As New SqliteConnection("Data Source=" & src & ";Version=3;")
                cn.Open()
                Using k As SqliteCommand = cn.CreateCommand()
                    k.CommandText = "VACUUM INTO ?"
                    k.Parameters.Add(New SqliteParameter() With {.Value = dst})
                    k.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
