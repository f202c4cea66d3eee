' Stand-in for the Windows kernel32.dll profile functions GetPrivateProfileString and
' WritePrivateProfileString, which the programs declare with Declare ... Lib "kernel32.dll" and
' which do not exist under Mono. A managed INI reader and writer with the same signatures:
' sections and keys are found without regard to case, and writing creates the file, the section
' and the key as needed. Paths written with "\" are turned into "/" where that is the separator.
' Files are read and written in the Windows ANSI code page of Western Europe (1252), as kernel32 does there.

Module Kernel32Ini

    Private ReadOnly BloccoIni As New Object

    ' Copies the value of Key in Section (or lpDefault when there is none) into the caller's own
    ' buffer lpReturnedString, as the Win32 function does with a ByVal String passed to a Declare:
    ' at most nSize - 1 characters, then Chr(0) where there is room. Returns the characters copied.
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String,
        ByVal lpDefault As String, ByVal lpReturnedString As String,
        ByVal nSize As Integer, ByVal lpFileName As String) As Integer

        Dim Valore As String = Nothing
        Dim Righe As List(Of String) = LeggiRigheIni(lpFileName)
        Dim Inizio As Integer = TrovaSezioneIni(Righe, lpApplicationName)
        If Inizio >= 0 Then
            Dim Riga As Integer = TrovaChiaveIni(Righe, Inizio, lpKeyName)
            If Riga >= 0 Then
                Valore = Righe(Riga).Substring(Righe(Riga).IndexOf("="c) + 1).Trim()
                If Valore.Length >= 2 AndAlso (Valore(0) = """"c OrElse Valore(0) = "'"c) AndAlso Valore(Valore.Length - 1) = Valore(0) Then
                    Valore = Valore.Substring(1, Valore.Length - 2)
                End If
            End If
        End If
        If Valore Is Nothing Then Valore = If(lpDefault, "").TrimEnd()

        If lpReturnedString Is Nothing OrElse nSize <= 0 Then Return 0
        Dim Spazio As Integer = Math.Min(nSize, lpReturnedString.Length)
        Dim Quanti As Integer = Math.Min(Valore.Length, Math.Max(nSize - 1, 0))
        Quanti = Math.Min(Quanti, Spazio)
        Dim Caratteri As Char() = (Valore.Substring(0, Quanti) & If(Quanti < Spazio, Chr(0), "")).ToCharArray()
        Dim Appiglio As System.Runtime.InteropServices.GCHandle = System.Runtime.InteropServices.GCHandle.Alloc(lpReturnedString, System.Runtime.InteropServices.GCHandleType.Pinned)
        Try
            System.Runtime.InteropServices.Marshal.Copy(Caratteri, 0, Appiglio.AddrOfPinnedObject(), Caratteri.Length)
        Finally
            Appiglio.Free()
        End Try
        Return Quanti
    End Function

    ' Writes Key=lpString into Section, creating the file and the section when missing.
    ' lpString Nothing removes the key; lpKeyName Nothing removes the whole section.
    ' Returns 1 on success, 0 on failure.
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String,
        ByVal lpString As String, ByVal lpFileName As String) As Integer

        If lpApplicationName Is Nothing OrElse lpFileName Is Nothing Then Return 0
        Try
            SyncLock BloccoIni
                Dim Righe As List(Of String) = LeggiRigheIni(lpFileName)
                Dim Inizio As Integer = TrovaSezioneIni(Righe, lpApplicationName)
                If lpKeyName Is Nothing Then
                    If Inizio >= 0 Then Righe.RemoveRange(Inizio, FineSezioneIni(Righe, Inizio) - Inizio)
                ElseIf Inizio < 0 Then
                    If lpString Is Nothing Then Return 1
                    Righe.Add("[" & lpApplicationName & "]")
                    Righe.Add(lpKeyName & "=" & lpString)
                Else
                    Dim Riga As Integer = TrovaChiaveIni(Righe, Inizio, lpKeyName)
                    If Riga >= 0 AndAlso lpString Is Nothing Then
                        Righe.RemoveAt(Riga)
                    ElseIf Riga >= 0 Then
                        Righe(Riga) = lpKeyName & "=" & lpString
                    ElseIf lpString IsNot Nothing Then
                        Dim Dopo As Integer = FineSezioneIni(Righe, Inizio)
                        While Dopo > Inizio + 1 AndAlso Righe(Dopo - 1).Trim() = ""
                            Dopo -= 1
                        End While
                        Righe.Insert(Dopo, lpKeyName & "=" & lpString)
                    End If
                End If
                System.IO.File.WriteAllText(PercorsoIni(lpFileName), String.Join(vbCrLf, Righe) & vbCrLf, System.Text.Encoding.GetEncoding(1252))
            End SyncLock
            Return 1
        Catch
            Return 0
        End Try
    End Function

    Private Function PercorsoIni(ByVal NomeFile As String) As String
        If System.IO.Path.DirectorySeparatorChar = "/"c Then Return NomeFile.Replace("\"c, "/"c)
        Return NomeFile
    End Function

    Private Function LeggiRigheIni(ByVal NomeFile As String) As List(Of String)
        Dim Righe As New List(Of String)
        If NomeFile Is Nothing Then Return Righe
        Try
            If System.IO.File.Exists(PercorsoIni(NomeFile)) Then
                Righe.AddRange(System.IO.File.ReadAllLines(PercorsoIni(NomeFile), System.Text.Encoding.GetEncoding(1252)))
            End If
        Catch
        End Try
        Return Righe
    End Function

    ' Index of the "[Section]" line, or -1.
    Private Function TrovaSezioneIni(ByVal Righe As List(Of String), ByVal Sezione As String) As Integer
        If Sezione Is Nothing Then Return -1
        For i As Integer = 0 To Righe.Count - 1
            Dim Riga As String = Righe(i).Trim()
            If Riga.StartsWith("[") AndAlso Riga.EndsWith("]") AndAlso
               String.Equals(Riga.Substring(1, Riga.Length - 2).Trim(), Sezione.Trim(), StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ' Index of the line after the last line of the section that starts at Inizio.
    Private Function FineSezioneIni(ByVal Righe As List(Of String), ByVal Inizio As Integer) As Integer
        Dim i As Integer = Inizio + 1
        While i < Righe.Count AndAlso Not Righe(i).TrimStart().StartsWith("[")
            i += 1
        End While
        Return i
    End Function

    ' Index of the "Key=" line inside the section that starts at Inizio, or -1.
    Private Function TrovaChiaveIni(ByVal Righe As List(Of String), ByVal Inizio As Integer, ByVal Chiave As String) As Integer
        If Chiave Is Nothing Then Return -1
        For i As Integer = Inizio + 1 To FineSezioneIni(Righe, Inizio) - 1
            Dim Uguale As Integer = Righe(i).IndexOf("="c)
            If Uguale > 0 AndAlso String.Equals(Righe(i).Substring(0, Uguale).Trim(), Chiave.Trim(), StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

End Module
