Imports System.Data.OleDb
''' <summary>
''' Form whose OK button deletes or resets whole groups of tables, chosen by three check boxes,
''' after asking for a password.
''' </summary>
Public Class frmRemoveData

    Private Sub frmRemoveData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Asks for a password, reopens the shared connection and runs every chosen delete or reset in
    ''' one ReadCommitted transaction, so either all the chosen changes persist or none do.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim strTempPwd As String

        ' InputBox returns an empty string when the user cancels, and that fails the comparison
        ' below.
        strTempPwd = InputBox("Enter Password")

        ' Closing first lets ConnectionString be set again, because the connection only accepts a
        ' new string while it is closed.
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        ' The transaction starts before the password check, so the commit below runs even when no
        ' statement ran.
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        Try
        ' When the text does not match, nothing is deleted, but the empty transaction is still
        ' committed and the form still reports done.
        If strTempPwd = "abc@123" Then
            'update consolidate trn table to remove all records - as ordered..

            If chkRmvTransFiles.Checked Then
                ' Each command is tied to the open transaction, because an OleDb command on a
                ' connection with a pending transaction fails without it.
                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                ' With no WHERE clause, every row in the table is removed.
                strSQL = "DELETE FROM CONSOLIDATE_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM ITEM_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM LEDGER_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM BATCH_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM TAGBILLS_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM CASH_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()


            End If


            If chkMasters.Checked Then

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM item_mas "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM customer_mas "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                ' Rows with Pr_system = 'Y' are kept, and so are rows where Pr_system is NULL,
                ' because NULL <> 'Y' is not true in SQL.
                strSQL = "DELETE FROM Party_Mas Where Pr_system<>'Y' "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()


                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                ' This table is also cleared when transaction files are chosen; if both boxes are
                ' checked, this second delete finds no rows.
                strSQL = "DELETE FROM BATCH_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                strSQL = "DELETE FROM TAGBILLS_TRN "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

            End If

            If chkOpenBal.Checked Then
                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans
                ' Zeroes both opening balance columns on every Party_mas row, including the system
                ' rows kept by the masters delete.
                strSQL = "update Party_mas set pr_obaldr=0, pr_obalcr=0 "
                CurrCmd.CommandText = strSQL
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
            End If
        End If

        CurrTrans.Commit()
        Catch
            Try
                CurrTrans.Rollback()
            Finally
                CurrConn.Close()
            End Try
            Throw
        End Try

        ' Reached only after a successful commit.
        CurrConn.Close()

        MsgBox("done...")
        Me.Close()
    End Sub


End Class
