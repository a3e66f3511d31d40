' Handles the item grid of an opening-stock voucher, and saves, deletes and browses such vouchers
' in the database. The grid key handlers fill in item details, set column 8's rate divisor from
' the metal, total the rows and append a new row. Save first checks that each item row has a
' metal. Then, in one transaction, it writes the Consolidate_Trn header, inserts an Item_Trn row
' per grid line and adds that line's pieces, weight and pure weight to Item_Mas and Batch_Trn.
' Flag holds the mode: 1 lets Save build a new control number, 2 is set by Edit, and 3 marks a
' committed save. After Edit and on Delete, DeleteEntries removes the voucher's rows and subtracts
' the amounts held in DeleteGrid on the caller's CurrTrans. All statements share CurrConn,
' CurrCmd, CurrTrans and CurrDr, so a reader must be closed before the next command runs.
Imports System.Data.OleDb

Partial Public Class trnOpeningStock
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal: A'B becomes
    ''' A''B. Most user text in the SQL below passes through it.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' On Enter, the action depends on the column held in cCol and the row in cRow. In column 1
    ''' with an empty name, masItem opens as a modal picker, and IName and ICode are then copied
    ''' into columns 0 and 7. FillItemInGrid runs with ICode either way.
    ''' </summary>
    Private Sub ItemGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemGrid.KeyPress
        If e.KeyChar = Chr(13) Then
            If cCol = 1 Then
                NotSelected = True
                If Trim(ItemGrid.Item(0, cRow).Value) = "" Then
                    ' ProcedureName is IHELP only while the dialog and FillItemInGrid run, and is
                    ' cleared right after.
                    ProcedureName = "IHELP"
                    Using ObjItemMaster As New masItem
                        ObjItemMaster.ShowDialog()
                    End Using
                    ItemGrid.Item(0, cRow).Value = IName
                    ItemGrid.Item(7, cRow).Value = ICode
                End If
                FillItemInGrid(ICode)
                ProcedureName = ""
            End If
            If cCol = 3 Then MetalName = ItemGrid.Item(2, cRow).Value
            If cCol = 4 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                ' Column 8 holds the rate divisor saved as Tr_RatePer: 10 for GOLD, 1000 for
                ' SILVER and 1 for any other metal, matched case-sensitively against column 2.
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
            End If
            If cCol = 8 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
            End If
            ' Leaving the last columns totals the grid and adds a row only when the last row
            ' already has a name. It then moves to column 0 of the next row. An error reading the
            ' last row's name also adds a row.
            If cCol >= 9 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
                CalculateTotals()
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the divisor logic on key release. Here columns 8 and beyond use the MetalName
    ''' already held instead of re-reading column 2, and every error is swallowed.
    ''' </summary>
    Private Sub ItemGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyUp
        Try
            ' Delete in the name column clears the row's name and unit.
            If e.KeyData = Keys.Delete And cCol = 0 Then
                ItemGrid.Item(0, cRow).Value = ""
                ItemGrid.Item(1, cRow).Value = ""
            End If
            If cCol = 3 Then MetalName = ItemGrid.Item(2, cRow).Value
            If cCol = 4 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
                ' With Flag 1, leaving the weight column also fetches the metal and karat rates.
                If Flag = 1 Then
                    GetMetalRate()
                    GetKaratRate()
                End If
            End If
            If cCol = 8 Then
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
            End If
            If cCol >= 9 AndAlso e.KeyCode = Keys.Enter Then
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
                CalculateTotals()
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)
            End If
            ' Home resets cCol to 0, so later keys are handled as in the name column.
            If e.KeyData = Keys.Home Then cCol = 0
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Sets xChecked to True only when every row with a name in column 0 also has a metal in column
    ''' 2. At the first row without one, it shows a message, focuses the grid and leaves xChecked
    ''' False, which cmdSave_Click reads.
    ''' </summary>
    Private Sub CheckEntery()
        xChecked = False
        For i = 0 To ItemGrid.Rows.Count - 1
            xCode = ItemGrid.Item(0, i).Value
            If xCode <> "" Then
                MetalName = ItemGrid.Item(2, i).Value
                If MetalName = "" Then
                    MsgBox("Please select the correct metal..")
                    ItemGrid.Focus()
                    Exit Sub
                End If
            End If
        Next
        xChecked = True
    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Both dates are MM/dd/yyyy strings placed straight into the SQL: CurrDate, today, goes to
        ' Cdt and vDate, the voucher date, to VchrDt.
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        ' Flag becomes 3 once a save runs to the commit, so later clicks do nothing until Edit
        ' sets Flag 2.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        xChecked = False
        CheckEntery()
        If xChecked = False Then Exit Sub
        If Flag = 1 Then
            ' A new control number is FinYear, OS, the upper-cased voucher number and OPEN, so
            ' voucher 000012 gives FinYear followed by OS000012OPEN. A number already held is
            ' kept.
            If xControlNo = "" Then
                xControlNo = FinYear & "OS" & UCase(txtVoucherNo.Text) & "OPEN"
            End If
        End If
        ' The connection is reopened from CurrString and CurrCmd is bound to it and to the new
        ' transaction, so every later statement here commits or rolls back together.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            ' In edit mode the voucher's old item rows are deleted and their pieces and weights
            ' taken off the item and batch balances first, on this transaction, so the loop below
            ' adds them back once and not on top of the old amounts, and a rollback undoes both.
            If Flag = 2 Then DeleteEntries()
            ' The header is updated when a Consolidate_Trn row with this control number exists,
            ' and inserted otherwise. In edit mode DeleteEntries has just removed it, so the
            ' insert runs. Gross and net both take txtGross; every other amount is 0.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno='" & SqlText(xControlNo) & "' "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows = True Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno='" & SqlText(xControlNo) &
                                                "',Cdt='" & CurrDate &
                                                "',VType='" & cVType &
                                                "',VchrNo='" & SqlText(txtVoucherNo.Text) & "',VchrDt='" & vDate & "',Fin_Yr='" & FinYear &
                                                "',Pr_Code='" & SqlText(txtCsCode.Text) &
                                                 "',Cn_Gross=" & Val(txtGross.Text) &
                                                 ",Cn_Making=" & 0 &
                                                 ",Cn_Tax=" & 0 &
                                                 ",Cn_Others=" & 0 &
                                                 ",Cn_Se=" & 0 &
                                                ",Cn_Net=" & Val(txtGross.Text) &
                                                ",Cn_Amtpay=" & 0 &
                                                ",Cn_Paymd='" & Paymd &
                                                "',Cn_Canc='N'" &
                                                ",COMPANY_CODE='" & CompCode & "' " &
                                                "WHERE Cno='" & SqlText(xControlNo) & "'"
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Tax,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE) " &
                                               "VALUES ('" & SqlText(xControlNo) & "','" & CurrDate & "','" & cVType & "','" & SqlText(txtVoucherNo.Text) & "','" & vDate & "', '" & FinYear & "','" &
                                               SqlText(txtCsCode.Text) & "'," & Val(txtGross.Text) & "," & 0 & "," & 0 & "," & 0 & "," & 0 & "," & Val(txtGross.Text) & "," & 0 & ",'" &
                                               Paymd & "','N','" & CompCode & "') "
            End If
            ' The header reader must be closed before the same command can run the write.
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            ' Rows without a name are skipped, and rows whose weight in column 4 is 0 write
            ' nothing. The other columns read are 3 pieces, 5 purity, 6 alloy (stored as Tr_Wstg
            ' and Bt_Wstg), 7 rate, 8 divisor, 9 pure weight, 10 a value divided by weight for
            ' Bt_Cp, and 11 item code.
            For i = 0 To ItemGrid.Rows.Count - 1
                xCode = ""
                If ItemGrid.Item(0, i).Value <> "" Then
                    ArtName = ItemGrid.Item(0, i).Value
                    Unit = ItemGrid.Item(1, i).Value
                    MetalName = ItemGrid.Item(2, i).Value
                    xPcs = Val(ItemGrid.Item(3, i).Value)
                    Qty = Val(ItemGrid.Item(4, i).Value)
                    Purity = Val(ItemGrid.Item(5, i).Value)
                    xAlloy = Val(ItemGrid.Item(6, i).Value)
                    Rate = Val(ItemGrid.Item(7, i).Value)
                    DivBy = (ItemGrid.Item(8, i).Value)
                    Making = 0
                    MakingPer = "-"
                    Tax = 0
                    xPureWt = Val(ItemGrid.Item(9, i).Value)
                    ' xCp is column 10 per unit of weight, rounded to 2 places: 5000 over 12.5
                    ' gives 400. It is worked out before the zero-weight check but only written
                    ' when the weight is not 0.
                    xCp = Math.Round(Val(ItemGrid.Item(10, i).Value) / Qty, 2)
                    xCode = ItemGrid.Item(11, i).Value
                    ' SlNo is the 1-based grid row. Together with item, party and voucher it picks
                    ' the Batch_Trn row, here and in DeleteEntries.
                    SlNo = i + 1
                    If Qty <> 0 Then
                        ' Each line goes in as a receipt: pieces, weight and pure weight fill the
                        ' receiving columns and the issue columns are 0.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QRec,Tr_WRec,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_Igst,Tr_Dis,Tr_RatePer,MakingPer,Tr_Wiss,Tr_Qiss,Tr_PureWIss,Tr_PureWRec,SlNo) " &
                                                       "VALUES ('" & CompCode & "','" & SqlText(xControlNo) & "','" & CurrDate & "','" & cVType & "', '" & SqlText(txtCsCode.Text) & "','" & SqlText(txtVoucherNo.Text) & "','" & vDate & "','" &
                                                       SqlText(xCode) & "','" & SqlText(Unit) & "', '" & SqlText(MetalName) & "', " & xPcs & ", " & Qty & ", " & Purity & ", " & xAlloy & ", " & Rate & "," &
                                                       Making & ", " & Tax & ",'" & "0" & "', " & DivBy & ", '" & MakingPer & "', " & 0 & ", " & 0 & "," & 0 & "," & xPureWt & "," & i + 1 & ")"
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        ' The item's running balances are read, raised by this line and written
                        ' back rounded to 2 places: Itm_WBal 100.25 plus weight 12.5 gives 112.75.
                        ' An item code missing from Item_Mas leaves the balances unchanged.
                        CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code='" & SqlText(xCode) & "' "
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader()
                        Dim p As Double, q As Double, r As Double
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()
                            p = Math.Round(Val(CurrDr.Item("Itm_QBal").ToString) + xPcs, 2)
                            q = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) + Qty, 2)
                            r = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) + xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_QBal=" & p & ", Itm_WBal=" & q & ",Itm_PureWt=" & r & " " &
                                "WHERE Itm_Code='" & SqlText(xCode) & "' "
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                        ' The item reader is still open when the code is not in Item_Mas.
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        ' An existing batch for this item, party, voucher and serial number is
                        ' raised by the same amounts. Otherwise a new batch starts with this
                        ' line's pieces, weight and pure weight as its balance and xCp as Bt_Cp.
                        CurrCmd.CommandText = "Select * FROM Batch_Trn Where Itm_Code='" & SqlText(xCode) & "' And Pr_Code='" & SqlText(txtCsCode.Text) & "' And VchrNo='" & SqlText(txtVoucherNo.Text) & "' " & _
                                                "And SlNo=" & SlNo & " "
                        CurrDr = CurrCmd.ExecuteReader()
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()
                            p = Math.Round(Val(CurrDr.Item("Bt_QBal").ToString) + xPcs, 2)
                            q = Math.Round(Val(CurrDr.Item("Bt_WBal").ToString) + Qty, 2)
                            r = Math.Round(Val(CurrDr.Item("Bt_PureWt").ToString) + xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Batch_Trn SET Bt_QBal=" & p & ", Bt_WBal=" & q & ",Bt_PureWt=" & r & " " & _
                                         "Where Itm_Code='" & SqlText(xCode) & "' And Pr_Code='" & SqlText(txtCsCode.Text) & "' And VchrNo='" & SqlText(txtVoucherNo.Text) & "' " & _
                                         "And SlNo=" & SlNo & " "
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        Else
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandText = "INSERT INTO Batch_Trn (Company_Code,Cno,Cdt,VType,Itm_Code,Pr_Code,VchrNo,VchrDt,Bt_Metal,Bt_QBal,Bt_WBal,Bt_PureWt,Bt_Purity,Bt_Wstg,Bt_Cp,SlNo) " &
                                        "VALUES ('" & CompCode & "','" & SqlText(xControlNo) & "','" & CurrDate & "','" & cVType & "','" & SqlText(xCode) &
                                        "', '" & SqlText(txtCsCode.Text) & "','" & SqlText(txtVoucherNo.Text) & "','" & vDate & "', '" & SqlText(MetalName) &
                                        "', " & xPcs & ", " & Qty & "," & xPureWt & ", " & Purity & ", " & xAlloy & ", " & xCp & ", " & i + 1 & ")"
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Next
            ' The header, every line and all balance changes are committed together.
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The STOCK has been saved.")
            CurrConn.Close()
            cmdPrint.Focus()
        Catch ex As Exception
            ' Any failure rolls back the header, the lines and the balance changes, including the
            ' deletions DeleteEntries made in edit mode.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets ReportName and strSQL to the Print_File rows of the current control number, then shows
    ''' rptViewer as a child of this form's MDI parent.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportName = "STOCK SHEET"
        strSQL = "Select * FROM Print_File WHERE ControlNo='" & SqlText(xControlNo) & "' "
        Dim ObjView As New rptViewer
        ObjView.MdiParent = Me.MdiParent
        ObjView.Show()
    End Sub

    ''' <summary>
    ''' Flag 2 makes the next save run DeleteEntries before writing the voucher again.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        txtCsCode.Focus()
        cmdSave.Enabled = True
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim A As Integer

        ' Only a Yes answer deletes; the result is compared with vbYes, which has the same value
        ' as DialogResult.Yes.
        A = MessageBox.Show("Are you sure. Want to delete the bill ?", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If A = vbYes Then
            ' The delete and the balance changes share one transaction, so an error part way
            ' undoes both and is shown instead of the success message.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                DeleteEntries()
                CurrTrans.Commit()
                MessageBox.Show("Records Delete!")
            Catch ex As Exception
                CurrTrans.Rollback()
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Needs CurrTrans already begun on CurrConn by the caller, since every command here is built
    ''' with it. It also reads txtCsCode, txtVoucherNo and DeleteGrid, which must still describe the
    ''' stored voucher.
    ''' </summary>
    Private Sub DeleteEntries()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Item_Trn, Ledger_Trn and Consolidate_Trn rows of the control number are removed before
        ' the balances are reduced.
        CurrCmd = New OleDbCommand("DELETE FROM Item_Trn WHERE Cno='" & SqlText(xControlNo) & "'", CurrConn, CurrTrans)
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("DELETE FROM Ledger_Trn WHERE Cno='" & SqlText(xControlNo) & "'", CurrConn, CurrTrans)
        CurrCmd.ExecuteNonQuery()
        ' This delete passes the control number as a positional OleDb parameter, sending Nothing
        ' as an empty string.
        CurrCmd = New OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn, CurrTrans)
        CurrCmd.Parameters.AddWithValue("?", If(xControlNo, ""))
        CurrCmd.ExecuteNonQuery()
        Try
            ' The last DeleteGrid row is not read. Columns are 0 item code, 1 pieces, 2 weight, 3
            ' pure weight and 4 serial number. Rows with weight 0 change no balance, just as save
            ' skips them.
            For i = 0 To DeleteGrid.Rows.Count - 2
                xCode = ""
                If DeleteGrid.Item(0, i).Value <> "" Then
                    xCode = DeleteGrid.Item(0, i).Value
                    xPcs = Val(DeleteGrid.Item(1, i).Value)
                    Qty = Val(DeleteGrid.Item(2, i).Value)
                    xPureWt = Val(DeleteGrid.Item(3, i).Value)
                    SlNo = Val(DeleteGrid.Item(4, i).Value)
                    If Qty <> 0 Then
                        CurrCmd = New OleDb.OleDbCommand("Select * FROM Item_Mas Where Itm_Code='" & SqlText(xCode) & "' ", CurrConn, CurrTrans)
                        CurrDr = CurrCmd.ExecuteReader()
                        Dim p As Double, q As Double, r As Double
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()
                            ' Mirrors the save step: Itm_WBal 112.75 less weight 12.5 gives
                            ' 100.25.
                            p = Math.Round(Val(CurrDr.Item("Itm_QBal").ToString) - xPcs, 2)
                            q = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) - Qty, 2)
                            r = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) - xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd = New OleDb.OleDbCommand("UPDATE Item_Mas SET Itm_QBal=" & p & ", Itm_WBal=" & q & ",Itm_PureWt=" & r & " " &
                            "WHERE Itm_Code='" & SqlText(xCode) & "'", CurrConn, CurrTrans)
                            CurrCmd.ExecuteNonQuery()
                        End If

                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        ' CurrCmd is the command just built with CurrConn and CurrTrans, so
                        ' changing only its text keeps the batch query inside the transaction.
                        CurrCmd.CommandText = "Select * FROM Batch_Trn Where Itm_Code='" & SqlText(xCode) & "' And Pr_Code='" & SqlText(txtCsCode.Text) & "' And VchrNo='" & SqlText(txtVoucherNo.Text) & "' " & _
                                                "And SlNo=" & SlNo & " "
                        CurrDr = CurrCmd.ExecuteReader()
                        ' The batch row is reduced, not deleted, so a batch that held only this
                        ' line ends at 0.
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()
                            p = Math.Round(Val(CurrDr.Item("Bt_QBal").ToString) - xPcs, 2)
                            q = Math.Round(Val(CurrDr.Item("Bt_WBal").ToString) - Qty, 2)
                            r = Math.Round(Val(CurrDr.Item("Bt_PureWt").ToString) - xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd = New OleDb.OleDbCommand("UPDATE Batch_Trn SET Bt_QBal=" & p & ", Bt_WBal=" & q & ",Bt_PureWt=" & r & " " & _
                                 "Where Itm_Code='" & SqlText(xCode) & "' And Pr_Code='" & SqlText(txtCsCode.Text) & "' And VchrNo='" & SqlText(txtVoucherNo.Text) & "' " & _
                                 "And SlNo=" & SlNo & " ", CurrConn, CurrTrans)
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Next
        Catch ex As Exception
            ' The error goes on to the caller, whose rollback also undoes the Item_Mas and
            ' Batch_Trn rows updated before it.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Shows the first voucher of this type and financial year in VchrNo order, which is text order
    ''' and matches numeric order only for numbers of equal length, such as the six-digit ones
    ''' Previous and Next build. If none exists, the box keeps its text, and MoveFields runs with
    ''' whatever number is shown.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn " &
                                          "WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' " &
                                         "ORDER BY VchrNo", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Steps one number down and pads to six digits: 000012 gives 000011. Right keeps only the
        ' last six characters.
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Steps one number up the same way: 000012 gives 000013, while 999999 gives 1000000, which
        ' is cut to 000000.
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        MoveFields()
    End Sub

End Class
