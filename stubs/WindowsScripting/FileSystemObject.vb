' Stand-in for the Windows scripting COM object "Scripting.FileSystemObject", which Mono can't
' create: the file and drive members the program calls, on the local file system.
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Sub DeleteFile(fileSpec As String)
            Dim path As String = fileSpec.Replace("\", "/")
            If Not File.Exists(path) Then Throw New FileNotFoundException("File not found", path)
            File.Delete(path)
        End Sub

        Public Function GetAbsolutePathName(path As Object) As String
            Return System.IO.Path.GetFullPath(CStr(path).Replace("\", "/"))
        End Function

        Public Function GetDriveName(path As Object) As String
            Return System.IO.Path.GetPathRoot(CStr(path))
        End Function

        Public Function GetDrive(name As Object) As Drive
            Return New Drive(New DriveInfo(CStr(name)))
        End Function
    End Class

    Public Class Drive
        Private ReadOnly _info As DriveInfo

        Public Sub New(info As DriveInfo)
            _info = info
        End Sub

        Public ReadOnly Property DriveLetter As String
            Get
                Return _info.Name.TrimEnd("/"c, "\"c)
            End Get
        End Property

        ' The scripting object's numbering: 0 unknown, 1 removable, 2 fixed, 3 network, 4 CD-ROM, 5 RAM disk.
        Public ReadOnly Property DriveType As Integer
            Get
                Select Case _info.DriveType
                    Case IO.DriveType.Removable : Return 1
                    Case IO.DriveType.Fixed : Return 2
                    Case IO.DriveType.Network : Return 3
                    Case IO.DriveType.CDRom : Return 4
                    Case IO.DriveType.Ram : Return 5
                    Case Else : Return 0
                End Select
            End Get
        End Property

        ' A volume has no serial number here: a stable number is made from the machine's id and the
        ' volume's name and format.
        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim id As String = ""
                If File.Exists("/etc/machine-id") Then id = File.ReadAllText("/etc/machine-id").Trim()
                Dim hash As Integer = 17
                For Each c As Char In id & _info.Name & _info.DriveFormat
                    hash = CInt((CLng(hash) * 31 + AscW(c)) And &H7FFFFFFF)
                Next
                Return hash
            End Get
        End Property
    End Class

End Namespace
