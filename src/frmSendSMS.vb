' Sends one text message through a serial-port modem using AT commands, with the port name read
' from CONFIG.INI. btnSMS closes, reconfigures and reopens the shared port before writing; Button1
' writes to that port as btnSMS left it, so btnSMS must open it first. The port is disposed when
' the form closes.
Imports System.IO.Ports

Public Class frmSendSMS
    Dim SerialPort As New SerialPort()
    Dim CR As String
    Private Sub frmSendSMS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmSendSMS_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SerialPort.Dispose()
    End Sub

    Private Sub btnSMS_Click(sender As System.Object, e As System.EventArgs) Handles btnSMS.Click
        ' Closing first lets the settings and PortName below be changed, since PortName cannot be
        ' set on an open port.
        If SerialPort.IsOpen Then
            SerialPort.Close()
        End If

        SerialPort.BaudRate = 9600
        SerialPort.Parity = Parity.None
        SerialPort.StopBits = StopBits.One
        SerialPort.DataBits = 8
        SerialPort.Handshake = Handshake.RequestToSend
        SerialPort.DtrEnable = True
        SerialPort.RtsEnable = True
        SerialPort.NewLine = vbCrLf
        Dim finalSTR As String
        finalSTR = txtSMS.Text

        Try
            SerialPort.PortName = If(GetString("SMS", "Port", "", Application.StartupPath & "\CONFIG.INI"), SerialPort.PortName) ' frmSMSSetting's port, else the default
            SerialPort.Open()
        Catch ex As Exception
            ' A failed open is only reported here; the IsOpen check below then shows a second
            ' message.
            MsgBox("The modem with the port '" & SerialPort.PortName & "'is not plugged in!!" & vbCrLf & "Please plug the modem and try again.")
        End Try


        If SerialPort.IsOpen = True Then

            ' AT+CMGF=1 switches the modem to text mode, AT+CMGS starts a message to the quoted
            ' number, and Chr(26) (Ctrl+Z) ends the body and sends it.
            SerialPort.Write("AT" + vbCrLf)
            SerialPort.Write("AT+CMGF=1" + vbCrLf)
            SerialPort.Write("AT+CMGS=" + Chr(34) + txtPhone.Text + Chr(34) + vbCrLf)
            ' Gives the modem time to answer with its > prompt before the body, as Button1 does.
            System.Threading.Thread.Sleep(1000)
            SerialPort.Write(finalSTR & Chr(26))
        Else
            MsgBox("Port '" & SerialPort.PortName & "' is not available!")
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try

            ' Uses the port as btnSMS left it; any exception, such as a closed port, is shown to the
            ' user.
            With SerialPort
                ' A one-second pause follows each write, giving the modem time between the mode,
                ' recipient and body steps.
                .Write("at+cmgf=1" + vbCrLf)
                System.Threading.Thread.Sleep(1000)
                .Write("at+cmgs=" + Chr(34) + txtPhone.Text + Chr(34) + vbCrLf)
                System.Threading.Thread.Sleep(1000)
                .Write(txtSMS.Text & Chr(26))
                System.Threading.Thread.Sleep(1000)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
