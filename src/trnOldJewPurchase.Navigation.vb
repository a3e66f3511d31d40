' Supports a voucher form: stepping through saved vouchers, looking up a party by code, removing
' grid rows, and undoing a saved voucher's stock effects. DeleteEntries first deletes the item,
' ledger and consolidated rows for the current control number. It then walks DeleteGrid and
' subtracts each row's pieces, weight and pure weight from the item master and the matching batch
' row. The navigation buttons end by setting txtVoucherNo and calling MoveFields to load that
' voucher. Every method shares the form-level connection, command and reader, so each reader must
' be closed before the next command runs.
Imports System.Data.OleDb
Partial Public Class trnOldJewPurchase
    Inherits System.Windows.Forms.Form

    Private Sub DeleteEntries()

        ' The connection is opened only when closed, so repeated calls reuse the same open
        ' connection.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("DELETE FROM Item_Trn WHERE Cno=?", CurrConn)
        ' Appending an empty string turns a Nothing control number into a string, so the parameter
        ' always has a value.
        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("DELETE FROM Ledger_Trn WHERE Cno=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
        CurrCmd.ExecuteNonQuery()

        ' The three deletes above sit outside the Try, so they stay applied even if the stock
        ' updates below fail.
        Try

            ' DeleteGrid columns are read by position: 0 item code, 1 pieces, 2 weight, 3 pure
            ' weight, 4 serial number. A row with a blank code or zero weight jumps to GoNextI.
            For i = 0 To DeleteGrid.Rows.Count - 1
                xCode = ""
                If DeleteGrid(0, i).Value = "" Then GoTo GoNextI
                xCode = DeleteGrid(0, i).Value
                xPcs = Val(DeleteGrid(1, i).Value)
                Qty = Val(DeleteGrid(2, i).Value)
                xPureWt = Val(DeleteGrid(3, i).Value)
                SlNo = Val(DeleteGrid(4, i).Value)
                If Qty = 0 Then GoTo GoNextI

                CurrCmd = New OleDbCommand("Select * FROM Item_Mas Where Itm_Code=? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", xCode & "")
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows = True Then
                    CurrDr.Read()
                    ' Balances are reduced by this row's amounts and rounded to two places, e.g.
                    ' Itm_QBal 10 minus 3 pieces gives 7.
                    Dim Pc As Double = Math.Round(Val(CurrDr.Item("Itm_QBal").ToString()) - xPcs, 2)
                    Dim wt As Double = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString()) - Qty, 2)
                    Dim Puretwt As Double = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString()) - xPureWt, 2)
                    ' The reader is closed before the UPDATE is executed on the same connection.
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    ' The balances are placed into the SQL text, and only the item code is bound
                    ' as a parameter.
                    CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_QBal=" & Pc & ", Itm_WBal=" & wt & ",Itm_PureWt=" & Puretwt & " WHERE Itm_Code=?", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", xCode & "")
                    CurrCmd.ExecuteNonQuery()
                End If
                ' When no item row exists, the reader is still open here and must be closed before
                ' CurrCmd is reused.
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrCmd.CommandText = "Select * FROM Batch_Trn Where Itm_Code=? And Pr_Code=? And VchrNo=? And SrlNo=? "
                ' CurrCmd may be the item UPDATE command, so its old parameter is cleared before
                ' the four batch keys are added.
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", xCode & "")
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", SlNo)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows = True Then
                    CurrDr.Read()
                    Dim Pc As Double = Math.Round(Val(CurrDr.Item("Bt_QBal").ToString()) - xPcs, 2)
                    Dim wt As Double = Math.Round(Val(CurrDr.Item("Bt_WBal").ToString()) - Qty, 2)
                    Dim Puretwt As Double = Math.Round(Val(CurrDr.Item("Bt_PureWt").ToString()) - xPureWt, 2)
                    If CurrDr.IsClosed = False Then CurrDr.Close()

                    ' OleDb binds ? placeholders by position, so the four keys must be added in
                    ' the same order as in the WHERE clause.
                    CurrCmd = New OleDbCommand("UPDATE Batch_Trn SET Bt_QBal=" & Pc & ", Bt_WBal=" & wt & ",Bt_PureWt=" & Puretwt & " Where Itm_Code=? And Pr_Code=? And VchrNo=? And SrlNo=? ", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", xCode & "")
                    CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                    CurrCmd.Parameters.AddWithValue("?", SlNo)
                    CurrCmd.ExecuteNonQuery()
                End If
GoNextI:
                ' Skipped rows land here too, so any reader left open is closed before the next
                ' row.
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Next
        Catch ex As Exception
            ' Any failure stops the loop at the current row and shows the message.
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub cmdTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Ascending order by VchrNo makes the first row the lowest voucher for this type and year.
        ' If there are no rows, the box keeps its text and MoveFields still runs.
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY VchrNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cVType & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Example: "000005" becomes 4, then is padded and cut to six characters, giving "000004".
        ' No check is made that this voucher exists before MoveFields runs.
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        MoveFields()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Descending order makes the first row the highest voucher number.
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY [VchrNo]Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cVType & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        ' Only the Enter key triggers the lookup.
        If e.KeyChar = Chr(13) Then
            ' With a blank code, the masParty picker opens with the shared FilterCode and
            ' ProcedureName values, and the chosen code is read back from LCode.
            If txtCsCode.Text = "" Then
                FilterCode = "006"
                ProcedureName = "PHELP"
                Using f3 = New masParty
                    f3.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtCsName.Text = CurrDr.Item("Pr_Name")
                txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
                txtCsCity.Text = CurrDr.Item("City_Name").ToString
                txtCsPin.Text = CurrDr.Item("City_Pin").ToString
                txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
            Else
                ' For an unknown code, focus stays on the code box and does not move to the date.
                MsgBox("No Customer available.")
                CurrDr.Close()
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()
            txtVoucherDate.Focus()
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ItemGrid.Rows.Remove(ItemGrid.CurrentRow)
        ' Totals are recalculated because the removed row no longer counts.
        CalculateTotals()
    End Sub

End Class
