''' <summary>
''' Utilities > E-Mail. Composes a mail and sends it through MainModule.EmailSender with the
''' account kept in Setup_Box (Utilities > Email Setting).
''' </summary>
Public Class frmEmail

    Private Sub frmEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTo.Clear() : txtSubject.Clear() : txtMessage.Clear() : txtAttach.Clear()
        txtTo.Focus()
    End Sub

    Private Sub txtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTo.KeyPress
        If e.KeyChar = Chr(13) Then txtSubject.Focus()
    End Sub

    Private Sub txtSubject_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubject.KeyPress
        If e.KeyChar = Chr(13) Then txtMessage.Focus()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Using dlg As New OpenFileDialog
            dlg.Title = "Attach a file"
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then txtAttach.Text = dlg.FileName
        End Using
    End Sub

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim xFrom As String = "", xMailName As String = "", xPass As String = ""
        ' 587 is kept, as in rptViewer, when the company has no port stored.
        Dim xPort As Integer = 587
        ' A blank recipient or a missing attachment stops the send before Setup_Box is read; an
        ' empty attachment box means no file is attached.
        If Trim(txtTo.Text) = "" Then MsgBox("Enter the recipient's e-mail address.") : txtTo.Focus() : Exit Sub
        If txtAttach.Text <> "" And Not FileExists(txtAttach.Text) Then MsgBox("The attached file does not exist.") : txtAttach.Focus() : Exit Sub

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Only the first matching row is read, so a company with no row leaves xFrom empty, and
        ' the "@" test below stops the send.
        CurrCmd = New OleDb.OleDbCommand("SELECT YourID,DisplayName,MailPassword,Port FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            xFrom = CurrDr("YourID").ToString
            xMailName = CurrDr("DisplayName").ToString
            xPass = CurrDr("MailPassword").ToString
            ' Val of a null or non-numeric Port gives 0, which keeps 587; a stored "465" gives
            ' 465.
            If Val(CurrDr("Port").ToString) > 0 Then xPort = Val(CurrDr("Port").ToString)
        End If
        ' The reader is closed before the account check can exit, so no open reader is left on the
        ' shared connection.
        If Not CurrDr.IsClosed Then CurrDr.Close()
        ' InStr returns 0 when "@" is absent, which also covers an empty sender.
        If InStr(xFrom, "@") = 0 Then
            MsgBox("Set your mail account first (Utilities > Email Setting).")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' EmailSender reports its own failures; several addresses may be given, separated by
        ' commas.
        EmailSender(xFrom, xMailName, Trim(txtTo.Text), txtMessage.Text, txtSubject.Text, xPass, xPort, txtAttach.Text)
        ' The cursor goes back to normal once EmailSender returns.
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
