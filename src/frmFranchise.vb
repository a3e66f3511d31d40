''' <summary>
''' Utilities > Update Franchise. Edits Paramfile.FranchName and FranchPhone of the current company
''' and year, the two values MainForm_Load shows in TextBox1 and TextBox2.
''' </summary>
Public Class frmFranchise

    Private Sub frmFranchise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFranchName.Clear()
        txtFranchPhone.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The same row MainForm_Load reads: company and (short) financial year.
        CurrCmd = New OleDb.OleDbCommand("SELECT FranchName,FranchPhone FROM Paramfile WHERE Company_Code=? And Financial_Year=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtFranchName.Text = CurrDr("FranchName").ToString
            txtFranchPhone.Text = CurrDr("FranchPhone").ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        txtFranchName.Focus()
    End Sub

    Private Sub txtFranchName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFranchName.KeyPress
        If e.KeyChar = Chr(13) Then txtFranchPhone.Focus()
    End Sub

    Private Sub txtFranchPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFranchPhone.KeyPress
        If e.KeyChar = Chr(13) Then cmdSave.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' OleDb binds ? by position: the two values first, then company and year.
        CurrCmd = New OleDb.OleDbCommand("UPDATE Paramfile SET FranchName=?,FranchPhone=? WHERE Company_Code=? And Financial_Year=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtFranchName.Text)
        CurrCmd.Parameters.AddWithValue("?", txtFranchPhone.Text)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        Try
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' An open main window shows the new values at once; otherwise they appear at the next
        ' start.
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is MainForm Then
                CType(frm, MainForm).TextBox1.Text = txtFranchName.Text
                CType(frm, MainForm).TextBox2.Text = txtFranchPhone.Text
            End If
        Next
        MsgBox("Saved...")
        Me.Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
