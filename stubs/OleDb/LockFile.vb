' Part of the stand-in for the Access (Jet) engine: as Jet does, an archive in use has a lock file
' beside it (<archive>.ldb) with one 64-byte entry for each program that has it open: the computer's
' name (32 bytes) and the user's name (32 bytes). The entry is written when this program opens its
' first connection to the archive and cleared when it closes its last one; msldbusr.dll's
' stand-in reads these entries to count the users of an archive. Jet knows a program that ended
' without closing by the locks it no longer holds; here the user's field ends with the program's
' process id, and an entry of this computer whose process is gone counts as free.
Namespace OleDb

    Public Module LockFile
        Private Const Dimensione As Integer = 64
        Private ReadOnly Aperte As New Dictionary(Of String, Integer)(StringComparer.Ordinal)
        Private ReadOnly Posizioni As New Dictionary(Of String, Long)(StringComparer.Ordinal)

        Friend Function Percorso(archivio As String) As String
            Return Path.ChangeExtension(archivio, ".ldb")
        End Function

        Friend Sub Entra(archivio As String)
            SyncLock Aperte
                Dim n As Integer = 0
                Aperte.TryGetValue(archivio, n)
                Aperte(archivio) = n + 1
                If n > 0 Then Return
                Dim voce(Dimensione - 1) As Byte
                Encoding.ASCII.GetBytes(Environment.MachineName.PadRight(32, Chr(0)).Substring(0, 32)).CopyTo(voce, 0)
                Encoding.ASCII.GetBytes("Admin".PadRight(32, Chr(0))).CopyTo(voce, 32)
                BitConverter.GetBytes(Diagnostics.Process.GetCurrentProcess().Id).CopyTo(voce, 60)
                Using f As New FileStream(Percorso(archivio), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
                    ' The first free slot, else a new one at the end.
                    Dim posizione As Long = f.Length - f.Length Mod Dimensione
                    Dim letta(Dimensione - 1) As Byte
                    For p As Long = 0 To f.Length - Dimensione Step Dimensione
                        f.Position = p
                        f.Read(letta, 0, Dimensione)
                        If Libera(letta) Then posizione = p : Exit For
                    Next
                    f.Position = posizione
                    f.Write(voce, 0, Dimensione)
                    Posizioni(archivio) = posizione
                End Using
            End SyncLock
        End Sub

        Friend Sub Esce(archivio As String)
            SyncLock Aperte
                Dim n As Integer = 0
                If Not Aperte.TryGetValue(archivio, n) Then Return
                If n > 1 Then Aperte(archivio) = n - 1 : Return
                Aperte.Remove(archivio)
                Dim posizione As Long = Posizioni(archivio)
                Posizioni.Remove(archivio)
                If Not File.Exists(Percorso(archivio)) Then Return
                Dim vuoto As Boolean = True
                Using f As New FileStream(Percorso(archivio), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
                    f.Position = posizione
                    f.Write(New Byte(Dimensione - 1) {}, 0, Dimensione)
                    Dim letta(Dimensione - 1) As Byte
                    For p As Long = 0 To f.Length - Dimensione Step Dimensione
                        f.Position = p
                        f.Read(letta, 0, Dimensione)
                        If Not Libera(letta) Then vuoto = False
                    Next
                End Using
                ' Jet removes the lock file when the last user leaves.
                If vuoto Then File.Delete(Percorso(archivio))
            End SyncLock
        End Sub
        ''' <summary>An empty entry, or one of this computer whose program has ended.</summary>
        Public Function Libera(voce As Byte()) As Boolean
            If voce(0) = 0 Then Return True
            If Encoding.ASCII.GetString(voce, 0, 32).TrimEnd(Chr(0)) <> Environment.MachineName Then Return False
            Dim Id As Integer = BitConverter.ToInt32(voce, 60)
            Try
                Return Diagnostics.Process.GetProcessById(Id).HasExited
            Catch ex As ArgumentException
                Return True
            End Try
        End Function
    End Module

End Namespace
