Imports System.IO.Ports

''' <summary>
''' Utilities > SMS Setting. Chooses the serial port of the GSM modem that frmSendSMS sends
''' through. Like the other settings of this machine (data and report paths) it is kept in
''' CONFIG.INI beside the program: section "SMS", key "Port".
''' </summary>
Public Class frmSMSSetting

    Private Sub frmSMSSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xPort As String
        cmbPort.Items.Clear()
        ' The ports this machine has; another name can still be typed in.
        Try
            For Each sPort As String In SerialPort.GetPortNames()
                cmbPort.Items.Add(sPort)
            Next
        Catch ex As Exception
        End Try
        xPort = GetString("SMS", "Port", "", Application.StartupPath & "\CONFIG.INI")
        cmbPort.Text = If(xPort, "")
        cmbPort.Focus()
    End Sub

    Private Sub cmbPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPort.KeyPress
        If e.KeyChar = Chr(13) Then cmdSave.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Trim(cmbPort.Text) = "" Then MsgBox("Select the port of the modem.") : cmbPort.Focus() : Exit Sub
        WriteString("SMS", "Port", Trim(cmbPort.Text), Application.StartupPath & "\CONFIG.INI")
        MsgBox("Saved...")
        Me.Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
