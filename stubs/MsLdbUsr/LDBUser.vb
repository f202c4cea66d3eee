' Stand-in for msldbusr.dll, the Windows library that lists who is using an Access archive: it
' reads the archive's lock file (<archive>.ldb, 64-byte entries of computer and user name, written
' by the database engine's stand-in, which also tells a free entry) and gives back the computers
' found there and their number.
Module LDBUser

    Public Function LDBUser_GetUsers(ByRef lpszUserBuffer() As String, ByRef lpszFilename As String, ByVal nOptions As Integer) As Short
        Dim LockFile As String = System.IO.Path.ChangeExtension(lpszFilename.Replace("\", "/"), ".ldb")
        Dim Utenti As New List(Of String)
        If System.IO.File.Exists(LockFile) Then
            Using f As New System.IO.FileStream(LockFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Dim Voce(63) As Byte
                While f.Read(Voce, 0, 64) = 64
                    If Not Global.OleDb.LockFile.Libera(Voce) Then Utenti.Add(System.Text.Encoding.ASCII.GetString(Voce, 0, 32).TrimEnd(Chr(0)))
                End While
            End Using
        End If
        lpszUserBuffer = Utenti.ToArray()
        Return CShort(Utenti.Count)
    End Function

    Public Function LDBUser_GetError(ByVal nErrorNo As Integer) As String
        Return If(nErrorNo = 0, "", "Errore " & nErrorNo)
    End Function

End Module
