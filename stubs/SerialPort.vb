' A stand-in for System.IO.Ports.SerialPort, written for this program (frmSendSMS sends through it to
' the GSM modem, frmSMSSetting lists the ports). Mono's SerialPort sets the line's modem signals (DTR,
' RTS) when it opens a port and fails where the line has none, as on a pseudo-terminal, the only serial
' line this machine can have. This one opens the terminal device named by PortName as a file, sets it
' raw (no echo, no line editing, no character translation) at BaudRate through the C library's termios
' calls, and writes the text given to Write. Parity, bits, stop bits, handshake and the DTR/RTS signals
' are kept as set but not applied to the line. Only the members the program calls are here.
Imports System.Runtime.InteropServices

Namespace Global.System.IO.Ports

    Public Class SerialPort
        Implements IDisposable

        Private Line As IO.FileStream

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property StopBits As StopBits = StopBits.One
        Public Property DataBits As Integer = 8
        Public Property Handshake As Handshake = Handshake.None
        Public Property DtrEnable As Boolean
        Public Property RtsEnable As Boolean
        Public Property NewLine As String = vbLf

        Private Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios As Byte()) As Integer
        Private Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal actions As Integer, ByVal termios As Byte()) As Integer
        Private Declare Sub cfmakeraw Lib "libc" (ByVal termios As Byte())
        Private Declare Function cfsetspeed Lib "libc" (ByVal termios As Byte(), ByVal speed As UInteger) As Integer

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Line IsNot Nothing
            End Get
        End Property

        ''' <summary>Opens the line; a port that is not there fails as Mono's does (IOException).</summary>
        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("Port is already open")
            Dim s As New IO.FileStream(PortName, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            Dim fd As Integer = s.SafeFileHandle.DangerousGetHandle().ToInt32()
            ' struct termios is 60 bytes on Linux; the buffer is larger to be safe.
            Dim t(255) As Byte
            If tcgetattr(fd, t) <> 0 Then
                s.Close()
                Throw New IO.IOException("'" & PortName & "' is not a serial line.")
            End If
            cfmakeraw(t)
            cfsetspeed(t, Speed(BaudRate))
            tcsetattr(fd, 0, t)
            Line = s
        End Sub

        ' The termios speed codes of the usual rates (Linux values).
        Private Shared Function Speed(ByVal rate As Integer) As UInteger
            Select Case rate
                Case 1200 : Return 9
                Case 2400 : Return 11
                Case 4800 : Return 12
                Case 19200 : Return 14
                Case 38400 : Return 15
                Case 57600 : Return &O10001
                Case 115200 : Return &O10002
                Case Else : Return 13 ' 9600
            End Select
        End Function

        Public Sub Write(ByVal str As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim b() As Byte = Global.System.Text.Encoding.ASCII.GetBytes(str)
            Line.Write(b, 0, b.Length)
            Line.Flush()
        End Sub

        Public Sub Close()
            If Line IsNot Nothing Then Line.Close()
            Line = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>The serial lines of this machine, as Mono lists them (/dev/ttyS*, ttyUSB*, ttyACM*).</summary>
        Public Shared Function GetPortNames() As String()
            Dim ports As New List(Of String)
            For Each p As String In IO.Directory.GetFiles("/dev")
                Dim n As String = IO.Path.GetFileName(p)
                If n.StartsWith("ttyS") OrElse n.StartsWith("ttyUSB") OrElse n.StartsWith("ttyACM") Then ports.Add(p)
            Next
            Return ports.ToArray()
        End Function
    End Class

End Namespace
