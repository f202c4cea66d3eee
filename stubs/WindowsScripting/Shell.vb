' Stand-in for the Windows shell's COM object "Shell.Application" (NameSpace, Items, CopyHere),
' which Mono can't create: a folder or a .zip file seen as a shell folder whose items can be
' copied into another one, the zip side done with System.IO.Compression.
Imports System.IO.Compression
Imports System.Runtime.InteropServices

Namespace WindowsShell

    <ProgId("Shell.Application")>
    Public Class ShellApplication
        Public Function [NameSpace](path As Object) As ShellFolder
            Return New ShellFolder(CStr(path).Replace("\", "/"))
        End Function
    End Class

    Public Class ShellFolder
        Public ReadOnly Path As String

        Public Sub New(path As String)
            Me.Path = path
        End Sub

        Private ReadOnly Property IsZip As Boolean
            Get
                Return Path.EndsWith(".zip", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public Function Items() As ShellFolder
            Return Me
        End Function

        ' The number of top-level items: files and folders, or the zip's first path segments.
        Public ReadOnly Property Count As Integer
            Get
                If Not IsZip Then Return Directory.GetFileSystemEntries(Path).Length
                If Not File.Exists(Path) OrElse New FileInfo(Path).Length <= 22 Then Return 0
                Dim Primi As New HashSet(Of String)
                Using zip As ZipArchive = ZipFile.OpenRead(Path)
                    For Each entry As ZipArchiveEntry In zip.Entries
                        Primi.Add(entry.FullName.Split("/"c)(0))
                    Next
                End Using
                Return Primi.Count
            End Get
        End Property

        ' Copies every item of the source folder (a folder or a zip) into this folder or zip.
        Public Sub CopyHere(source As Object, Optional options As Object = Nothing)
            Dim src As ShellFolder = CType(source, ShellFolder)
            If IsZip Then
                If File.Exists(Path) AndAlso New FileInfo(Path).Length <= 22 Then File.Delete(Path)
                Using zip As ZipArchive = ZipFile.Open(Path, ZipArchiveMode.Update)
                    For Each f As String In Directory.GetFiles(src.Path, "*", SearchOption.AllDirectories)
                        Dim name As String = f.Substring(src.Path.TrimEnd("/"c).Length + 1)
                        Dim old As ZipArchiveEntry = zip.GetEntry(name)
                        If old IsNot Nothing Then old.Delete()
                        zip.CreateEntryFromFile(f, name)
                    Next
                End Using
            ElseIf src.IsZip Then
                Directory.CreateDirectory(Path)
                Using zip As ZipArchive = ZipFile.OpenRead(src.Path)
                    For Each entry As ZipArchiveEntry In zip.Entries
                        Dim target As String = System.IO.Path.Combine(Path, entry.FullName)
                        If entry.Name = "" Then
                            Directory.CreateDirectory(target)
                        Else
                            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(target))
                            entry.ExtractToFile(target, True)
                        End If
                    Next
                End Using
            Else
                For Each f As String In Directory.GetFiles(src.Path)
                    File.Copy(f, System.IO.Path.Combine(Path, System.IO.Path.GetFileName(f)), True)
                Next
            End If
        End Sub
    End Class

End Namespace
