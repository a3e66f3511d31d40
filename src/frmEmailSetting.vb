''' <summary>
''' Utilities > Email Setting. Edits the mail account kept in the company's Setup_Box row: the
''' sender id (YourID), its password (MailPassword), the port (Port), the name shown as sender
''' (DisplayName) and the mail server (smtp). The senders of mail (rptViewer's Mail, frmEmail)
''' read these and pass them to MainModule.EmailSender.
''' </summary>
Public Class frmEmailSetting

    Private Sub frmEmailSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSMTP.Clear() : txtMailId.Clear() : txtPassword.Clear() : txtDisplayName.Clear()
        ' 465 is the port utlSetupBox shows when none is stored.
        txtPort.Text = "465"
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT smtp,YourID,MailPassword,Port,DisplayName FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtSMTP.Text = CurrDr("smtp").ToString
            txtMailId.Text = CurrDr("YourID").ToString
            txtPassword.Text = CurrDr("MailPassword").ToString
            If Not IsDBNull(CurrDr("Port")) Then txtPort.Text = CurrDr("Port").ToString
            txtDisplayName.Text = CurrDr("DisplayName").ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        txtSMTP.Focus()
    End Sub

    Private Sub txtSMTP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSMTP.KeyPress
        If e.KeyChar = Chr(13) Then txtPort.Focus()
    End Sub

    Private Sub txtPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPort.KeyPress
        If e.KeyChar = Chr(13) Then txtMailId.Focus()
    End Sub

    Private Sub txtMailId_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMailId.KeyPress
        If e.KeyChar = Chr(13) Then txtPassword.Focus()
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = Chr(13) Then txtDisplayName.Focus()
    End Sub

    Private Sub txtDisplayName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisplayName.KeyPress
        If e.KeyChar = Chr(13) Then cmdSave.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim nRows As Integer
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            ' OleDb binds ? by position: the five settings in this order, then the company.
            CurrCmd = New OleDb.OleDbCommand("UPDATE Setup_Box SET smtp=?,YourID=?,MailPassword=?,Port=?,DisplayName=? WHERE Company_Code=?", CurrConn)
            AddSettings(CurrCmd)
            CurrCmd.Parameters.AddWithValue("?", CompCode & "")
            nRows = CurrCmd.ExecuteNonQuery()
            ' A company without a Setup_Box row gets one.
            If nRows = 0 Then
                CurrCmd = New OleDb.OleDbCommand("INSERT INTO Setup_Box (smtp,YourID,MailPassword,Port,DisplayName,Company_Code) VALUES (?,?,?,?,?,?)", CurrConn)
                AddSettings(CurrCmd)
                CurrCmd.Parameters.AddWithValue("?", CompCode & "")
                CurrCmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        MsgBox("Saved...")
        Me.Close()
    End Sub

    Private Sub AddSettings(ByVal cmd As OleDb.OleDbCommand)
        cmd.Parameters.AddWithValue("?", Trim(txtSMTP.Text))
        cmd.Parameters.AddWithValue("?", Trim(txtMailId.Text))
        cmd.Parameters.AddWithValue("?", txtPassword.Text)
        ' Port is a number column; Val turns a blank or wrong entry into 0.
        cmd.Parameters.AddWithValue("?", CInt(Val(txtPort.Text)))
        cmd.Parameters.AddWithValue("?", txtDisplayName.Text)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
