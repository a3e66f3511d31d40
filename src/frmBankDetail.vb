''' <summary>
''' Loads and saves the bank account details (holder name, bank name, account number, IFSC) kept on
''' the Branch row for the current company code. On load it clears the four boxes, reads the first
''' matching Branch row through the shared connection, command and reader, and fills the boxes from
''' it. Saving reopens the shared connection from CurrString and runs an UPDATE inside a
''' read-committed transaction, which is committed only when a row changed. Pressing Enter moves
''' focus from name to bank, account number, IFSC and then Save.
''' </summary>
Public Class frmBankDetail

    Private Sub frmBankDetail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ClearFields()
        Me.txtACName.Focus()

        ' Open is called only when closed, because opening an already open connection throws.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        CurrCmd = New OleDb.OleDbCommand("SELECT * from Branch WHERE Company_Code=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        CurrDr = CurrCmd.ExecuteReader
        ' Only the first matching row is shown; with no row, the boxes stay empty from
        ' ClearFields.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Me.txtACName.Text = CurrDr("AcHolderName").ToString
            Me.txtBankName.Text = CurrDr("BankName").ToString
            Me.txtAcno.Text = CurrDr("AcNumber").ToString
            Me.txtIFSC.Text = CurrDr("IFSC").ToString

        End If
        ' The shared reader is closed so the connection is free for later commands.
        If CurrDr.IsClosed = False Then CurrDr.Close()

    End Sub
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        ' ConnectionString can only be changed while the connection is closed.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(Data.IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            CurrCmd.CommandText = "UPDATE Branch Set AcHolderName=?,BankName=?,AcNumber=?,IFSC=? Where Company_Code=?"
            CurrCmd.CommandType = CommandType.Text
            ' OleDb binds parameters by position, so they must be added in the same order as the ?
            ' marks; the names are ignored.
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@AcHolderName", Me.txtACName.Text)
            CurrCmd.Parameters.AddWithValue("@BankName", Me.txtBankName.Text)
            CurrCmd.Parameters.AddWithValue("@AcNumber", Me.txtAcno.Text)
            CurrCmd.Parameters.AddWithValue("@IFSC", Me.txtIFSC.Text)
            CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
            ' When no Branch row has CompCode, nothing is updated and the user is told so.
            If CurrCmd.ExecuteNonQuery() = 0 Then
                CurrTrans.Rollback()
                MsgBox("No branch record found for this company. Details not saved.")
            Else
                CurrTrans.Commit()
                MsgBox("Saved...")
            End If

        Catch ex As Exception
            ' Any failure undoes the whole update.
            CurrTrans.Rollback()
            MsgBox(ex.Message)
        End Try

        CurrConn.Close()
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub ClearFields()
        Me.txtACName.Clear()
        Me.txtAcno.Clear()
        Me.txtBankName.Clear()
        Me.txtIFSC.Clear()
    End Sub

    ''' <summary>
    ''' Chr(13) is the Enter key.
    ''' </summary>
    Private Sub txtACName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtACName.KeyPress
        If e.KeyChar = Chr(13) Then Me.txtBankName.Focus()
    End Sub

    Private Sub txtBankName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankName.KeyPress
        If e.KeyChar = Chr(13) Then Me.txtAcno.Focus()
    End Sub

    Private Sub txtAcno_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAcno.KeyPress
        If e.KeyChar = Chr(13) Then Me.txtIFSC.Focus()
    End Sub

    Private Sub txtIFSC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIFSC.KeyPress
        If e.KeyChar = Chr(13) Then Me.cmdSave.Focus()
    End Sub
End Class
