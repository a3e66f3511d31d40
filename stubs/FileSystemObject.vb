' A stand-in for the COM class Scripting.FileSystemObject (Windows Script Runtime), written for
' this program. MainForm.GetDriveSerialNumber makes it with CreateObject("Scripting.FileSystemObject")
' and calls GetDriveName, GetDrive and the drive's IsReady and SerialNumber, late bound; this class
' carries that ProgId so CreateObject finds it. The drive is the mounted file system that holds
' the path, and its serial number is read from this machine: a 32-bit hash of the machine id and
' the file system's device number, type and source as the kernel lists them in
' /proc/self/mountinfo (on Windows, the drive letter with the machine name).

Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject"), ComVisible(True)>
Public Class FileSystemObject

    ''' <summary>
    ''' The drive part of a path: "C:" for a path with a drive letter, "\\server\share" for a UNC
    ''' path, else the mount point of the file system that holds the path ("" when there is none).
    ''' </summary>
    Public Function GetDriveName(ByVal Path As String) As String
        If String.IsNullOrEmpty(Path) Then Return ""
        If Path.Length >= 2 AndAlso Path(1) = ":"c AndAlso Char.IsLetter(Path(0)) Then Return Path.Substring(0, 2)
        If Path.StartsWith("\\") Then
            Dim Parts As String() = Path.Substring(2).Split("\"c)
            If Parts.Length >= 2 Then Return "\\" & Parts(0) & "\" & Parts(1)
            Return ""
        End If
        If Not Path.StartsWith("/") Then Return ""
        Dim Mount As FsDrive.MountEntry = FsDrive.FindMount(Path)
        If Mount Is Nothing Then Return ""
        Return Mount.MountPoint
    End Function

    ''' <summary>The drive named, as GetDriveName gives it. An unknown drive throws, as the COM object does.</summary>
    Public Function GetDrive(ByVal DriveSpec As String) As FsDrive
        Dim Name As String = GetDriveName(DriveSpec)
        If Name = "" Then Throw New IOException("Device unavailable: " & DriveSpec)
        Return New FsDrive(Name)
    End Function

End Class

''' <summary>A drive as Scripting.FileSystemObject.GetDrive returns it (the Drive object).</summary>
<ComVisible(True)>
Public Class FsDrive

    Private ReadOnly DrivePath As String

    Friend Sub New(ByVal Name As String)
        DrivePath = Name
    End Sub

    Public ReadOnly Property Path() As String
        Get
            Return DrivePath
        End Get
    End Property

    Public ReadOnly Property IsReady() As Boolean
        Get
            Try
                Return Directory.Exists(If(DrivePath.EndsWith(":"), DrivePath & "\", DrivePath))
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    ''' <summary>The volume serial number, a 32-bit number that may be negative, as the COM object gives it.</summary>
    Public ReadOnly Property SerialNumber() As Integer
        Get
            Dim Source As String
            Dim Mount As MountEntry = If(DrivePath.StartsWith("/"), FindMount(DrivePath), Nothing)
            If Mount IsNot Nothing Then
                Source = MachineId() & "|" & Mount.Device & "|" & Mount.FsType & "|" & Mount.Source
            Else
                Source = MachineId() & "|" & DrivePath.ToUpperInvariant
            End If
            ' FNV-1a over the bytes of the text.
            Dim Hash As UInteger = 2166136261UI
            For Each B As Byte In System.Text.Encoding.UTF8.GetBytes(Source)
                Hash = Hash Xor B
                Hash = CUInt((CULng(Hash) * 16777619UL) And &HFFFFFFFFUL)
            Next
            Return BitConverter.ToInt32(BitConverter.GetBytes(Hash), 0)
        End Get
    End Property

    Private Shared Function MachineId() As String
        For Each IdFile As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            Try
                If File.Exists(IdFile) Then
                    Dim Id As String = File.ReadAllText(IdFile).Trim
                    If Id <> "" Then Return Id
                End If
            Catch ex As Exception
            End Try
        Next
        Return Environment.MachineName
    End Function

    Friend Class MountEntry
        Public Device As String
        Public MountPoint As String
        Public FsType As String
        Public Source As String
    End Class

    ''' <summary>The mount in /proc/self/mountinfo with the longest mount point that holds the path.</summary>
    Friend Shared Function FindMount(ByVal FilePath As String) As MountEntry
        Dim Full As String
        Try
            Full = IO.Path.GetFullPath(FilePath)
        Catch ex As Exception
            Return Nothing
        End Try
        Dim Best As MountEntry = Nothing
        Dim Lines As String()
        Try
            Lines = File.ReadAllLines("/proc/self/mountinfo")
        Catch ex As Exception
            If Full.StartsWith("/") Then Return New MountEntry With {.Device = "", .MountPoint = "/", .FsType = "", .Source = ""}
            Return Nothing
        End Try
        For Each Line As String In Lines
            ' ID parent major:minor root mount-point options [optional...] - type source super-options
            Dim Fields As String() = Line.Split(" "c)
            If Fields.Length < 5 Then Continue For
            Dim Dash As Integer = Array.IndexOf(Fields, "-")
            If Dash < 0 OrElse Dash + 2 >= Fields.Length Then Continue For
            Dim Point As String = Unescape(Fields(4))
            Dim Holds As Boolean = (Point = "/") OrElse Full = Point OrElse Full.StartsWith(Point & "/")
            If Holds AndAlso (Best Is Nothing OrElse Point.Length >= Best.MountPoint.Length) Then
                Best = New MountEntry With {.Device = Fields(2), .MountPoint = Point, .FsType = Fields(Dash + 1), .Source = Unescape(Fields(Dash + 2))}
            End If
        Next
        Return Best
    End Function

    ''' <summary>mountinfo writes space, tab, newline and backslash as \ooo octal escapes.</summary>
    Private Shared Function Unescape(ByVal Text As String) As String
        If Not Text.Contains("\") Then Return Text
        Dim Sb As New System.Text.StringBuilder
        Dim i As Integer = 0
        While i < Text.Length
            If Text(i) = "\"c AndAlso i + 3 < Text.Length Then
                Try
                    Sb.Append(ChrW(Convert.ToInt32(Text.Substring(i + 1, 3), 8)))
                    i += 4
                    Continue While
                Catch ex As Exception
                End Try
            End If
            Sb.Append(Text(i))
            i += 1
        End While
        Return Sb.ToString
    End Function

End Class
