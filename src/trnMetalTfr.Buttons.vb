' Saves, deletes, prints and browses metal stock-transfer vouchers, using Party_Mas,
' Consolidate_Trn, Item_Trn, Item_Mas and Batch_Trn through the shared CurrConn, CurrCmd,
' CurrTrans and CurrDr objects. A save runs in one transaction. It makes sure the party exists,
' then writes or updates the voucher header. It then writes one Item_Trn line for each filled
' ItemGrid row and subtracts that row's quantity, weight and pure weight from the item and batch
' balances. Edit mode (Flag 2) and the delete button both call DeleteEntries first, which removes
' the voucher's rows and adds the DeleteGrid amounts back. xControlNo is the Cno key that ties the
' header, the lines, the batches and the print rows together.
Imports System.Data.OleDb

Partial Public Class trnMetalTfr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DeleteEntries reads these columns: 0 item code, 1 quantity, 2 weight, 3 pure weight, 4
    ''' serial and 8 batch id. A row with a blank code is skipped.
    ''' </summary>
    Friend WithEvents DeleteGrid As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPin As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Written to VType on every header, line and batch row. It also filters the first and last
    ''' voucher lookups.
    ''' </summary>
    Dim cVType As String
    ''' <summary>
    ''' The Cno key. In mode 1 it is built once as FinYear, party code, upper-cased voucher number
    ''' and "STFR". For example, "A1", "15" and "v001" give "A115V001STFR".
    ''' </summary>
    Dim xControlNo As String
    ''' <summary>
    ''' Line serial. The save sets it to the grid index plus one, and DeleteEntries reads it from
    ''' column 4.
    ''' </summary>
    Dim SlNo As Integer
    ''' <summary>
    ''' Text stored in Cn_Paymd of the header on both insert and update.
    ''' </summary>
    Dim PayMd As String
    ''' <summary>
    ''' Voucher date as an MM/dd/yyyy string, refreshed from dtpVoucherDate on each save and
    ''' embedded in quoted SQL literals.
    ''' </summary>
    Dim vDate As String


    ''' <summary>
    ''' Any exception inside the Try rolls the whole save back, closes the connection and shows the
    ''' message. Flag is left as it was, so the user can try again.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim xCs As Integer
        Dim xWeight, xCBQty, xCBWt, xCBPure, xPurity, xRatePer, xTax, xRate As Double
        Dim xItCode As String
        Dim xBatchWt, xBatchQty, xMC, xBatchPureWt As Double
        ' Both dates are month/day/year text because they are concatenated into the SQL as quoted
        ' literals rather than passed as parameters.
        CurrDate = Format(Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")

        ' Flag becomes 3 only on the success path below. This stops a second click from inserting
        ' the lines again and subtracting the stock twice.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        If Flag = 1 Then
            ' An existing key is kept, so saving the same voucher again targets the same Cno. In
            ' edit mode the key is never rebuilt here.
            If xControlNo = "" Then
                xControlNo = FinYear & txtCsCode.Text & UCase(txtVoucherNo.Text) & "STFR"
            End If
        End If
        ' The connection is reopened with CurrString so the transaction starts fresh. CurrCmd must
        ' carry both the connection and the transaction, because OleDb requires commands inside a
        ' transaction to be enlisted in it.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try
            ' An edit first deletes the old lines and restores their stock on this transaction,
            ' so the rollback in the Catch undoes that too.
            If Flag = 2 Then DeleteEntries()
            ' Looks up the party by code. If no row comes back, a new party is inserted from the
            ' text boxes and its ID is read back by name and address into txtCsCode, so the header
            ' and lines store the new code. If several parties share that name and address, the
            ' first row returned is used.
            CurrCmd.CommandText = ("Select * FROM  Party_Mas Where Pr_Code=? ")
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows = False Then
                CurrCmd.CommandText = ("INSERT INTO Party_Mas (Pr_Name,Pr_Address,City_Name,City_Pin,Pr_Phone) " & "VALUES (?, ?, ?, ?, ?)")
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", txtCsName.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsAddress.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCity.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsPin.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsPhone.Text)
                ' A reader on this connection must be closed before the command executes again,
                ' which is why this close appears before nearly every execute.
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrCmd.CommandText = "Select * FROM  Party_Mas Where Pr_Name=? And Pr_Address=? "
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", txtCsName.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsAddress.Text)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtCsCode.Text = CStr(CurrDr("ID"))
                End If
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            ' Whether a header with this Cno exists decides between update and insert. In edit
            ' mode DeleteEntries has already deleted the header inside this transaction, so that
            ' path always reaches the insert.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? "
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("?", If(xControlNo, ""))
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                ' The gross total goes into Cn_Gross, Cn_Net and Cn_Amtpay, and making, tax,
                ' others and Cn_Se are zeroed. Cn_Canc is reset to N. OleDb binds each ? by
                ' position, so the values are added as Cno, VchrNo, Pr_Code and then Cno again for
                ' the WHERE clause.
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno=?,Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo=?,VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code=?,Cn_Gross=" & Val(txtGross.Text) & ",Cn_Making=" & 0 & ",Cn_Tax=" & 0 & ",Cn_Others=" & 0 & ",Cn_Se=" & 0 & ",Cn_Net=" & Val(txtGross.Text) & ",Cn_Amtpay=" & Val(txtGross.Text) & ",Cn_Paymd='" & PayMd & "',Cn_Canc='N',COMPANY_CODE='" & CompCode & "' WHERE Cno=?"
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", If(xControlNo, ""))
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", If(xControlNo, ""))
            Else
                ' On insert, the gross total goes into Cn_Gross and Cn_Net while Cn_Amtpay gets 0.
                ' The three positional values are Cno, VchrNo and Pr_Code, in that order.
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Tax,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE)" & " VALUES (?,'" & CurrDate & "','" & cVType & "',?,'" & vDate & "', '" & FinYear & "',?," & Val(txtGross.Text) & "," & 0 & "," & 0 & "," & 0 & "," & 0 & "," & Val(txtGross.Text) & "," & 0 & ",'" & PayMd & "','N','" & CompCode & "') "
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", If(xControlNo, ""))
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            ' Cells are read by index: 1 unit, 2 metal, 3 quantity, 4 weight, 5 purity, 6 alloy, 7
            ' pure weight, 8 rate, 9 rate per, 11 item code, 12 batch id, 13 cp, and 14 to 16 for
            ' batch pure weight, weight and quantity.
            For i = 0 To ItemGrid.Rows.Count - 1
                xItCode = ""
                ' A cell holding no value compares equal to the empty string in this late-bound
                ' comparison, so the new-row placeholder is skipped as well.
                If ItemGrid.Item(0, i).Value = "" Then
                    GoTo xNext
                Else
                    Unit = ItemGrid.Item(1, i).Value
                    MetalName = ItemGrid.Item(2, i).Value
                    ' Val returns 0 for blank or non-numeric text instead of raising an error. A
                    ' weight that parses to 0 therefore drops the row at the weight check below.
                    xCs = Val(ItemGrid.Item(3, i).Value)
                    xWeight = Val(ItemGrid.Item(4, i).Value)
                    xPurity = Val(ItemGrid.Item(5, i).Value)
                    xAlloy = Val(ItemGrid.Item(6, i).Value)
                    xPureWt = Val(ItemGrid.Item(7, i).Value)
                    xRate = Val(ItemGrid.Item(8, i).Value)
                    xRatePer = (ItemGrid.Item(9, i).Value)
                    xItCode = ItemGrid.Item(11, i).Value
                    xBtId = Val(ItemGrid.Item(12, i).Value)
                    xCp = Val(ItemGrid.Item(13, i).Value)
                    xBatchPureWt = Val(ItemGrid.Item(14, i).Value)
                    xBatchWt = Val(ItemGrid.Item(15, i).Value)
                    xBatchQty = Val(ItemGrid.Item(16, i).Value)
                    SlNo = i + 1

                    ' Only rows with non-zero weight are stored or touch stock. DeleteEntries uses
                    ' the same test, so what a save subtracts and what a delete returns stay in
                    ' step.
                    If xWeight <> 0 Then
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        ' Records the row as an issue: quantity, weight and pure weight go to the
                        ' Iss columns, the Rec columns get 0, and SrlNo is i + 1. The positional
                        ' values are Cno, Pr_Code, VchrNo, Itm_Code, Itm_Pack (the unit) and
                        ' Tr_Metal.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QIss,Tr_WIss,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_Tax,Tr_Dis,Tr_RatePer,MakingPer,Tr_WRec,Tr_QRec,Tr_PureWRec,Tr_PureWIss,SrlNo,BatchId,BatchWt,BatchQty,BatchPureWt)" & " VALUES ('" & CompCode & "',?,'" & CurrDate & "','" & cVType & "', ?,?,'" & vDate & "',?,?, ?, " & xCs & ", " & xWeight & ", " & xPurity & ", " & xAlloy & ", " & xRate & "," & xMC & ", " & xTax & ",'0', " & xRatePer & ", '" & 0 & "', " & 0 & ", " & 0 & "," & 0 & "," & xPureWt & "," & i + 1 & "," & xBtId & "," & xBatchWt & "," & xBatchQty & "," & xBatchPureWt & ")"
                        CurrCmd.Parameters.Clear()
                        CurrCmd.Parameters.AddWithValue("?", If(xControlNo, ""))
                        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                        CurrCmd.Parameters.AddWithValue("?", If(xItCode, ""))
                        CurrCmd.Parameters.AddWithValue("?", If(Unit, ""))
                        CurrCmd.Parameters.AddWithValue("?", If(MetalName, ""))
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        ' Reads the item's current balances, subtracts this row and rounds to two
                        ' places. For example, Itm_WBal 120.456 less a weight of 20.1 gives
                        ' 100.356, stored as 100.36. If the item code is not found, no balance
                        ' changes and no error is raised.
                        CurrCmd.CommandText = ("Select * FROM  Item_Mas Where Itm_Code=? ")
                        CurrCmd.Parameters.Clear()
                        CurrCmd.Parameters.AddWithValue("?", If(xItCode, ""))
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            ' A null column becomes an empty string through ToString, and Val
                            ' turns that into 0, so a missing balance counts as zero.
                            xCBQty = Math.Round(Val(CurrDr("Itm_QBal").ToString) - xCs, 2)
                            xCBWt = Math.Round(Val(CurrDr("Itm_WBal").ToString) - xWeight, 2)
                            xCBPure = Math.Round(Val(CurrDr("Itm_PureWt").ToString) - xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_QBal=" & xCBQty & ", Itm_WBal=" & xCBWt & ",Itm_PureWt=" & xCBPure & " WHERE Itm_Code=? "
                            CurrCmd.Parameters.Clear()
                            CurrCmd.Parameters.AddWithValue("?", If(xItCode, ""))
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        ' An existing batch is reduced in the same way as the item. If no batch
                        ' has this id, a new Batch_Trn row is created whose balances are the row's
                        ' own quantity, weight and pure weight, added rather than subtracted.
                        CurrCmd.CommandText = "Select * FROM Batch_Trn Where BatchId=" & xBtId & ""
                        CurrCmd.Parameters.Clear()
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            xCBQty = Math.Round(Val(CurrDr("Bt_QBal").ToString) - xCs, 2)
                            xCBWt = Math.Round(Val(CurrDr("Bt_WBal").ToString) - xWeight, 2)
                            xCBPure = Math.Round(Val(CurrDr("Bt_PureWt").ToString) - xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Batch_Trn SET Bt_QBal=" & xCBQty & ", Bt_WBal=" & xCBWt & ",Bt_PureWt=" & xCBPure & " Where BatchId=" & xBtId & " "
                            CurrCmd.Parameters.Clear()
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        Else
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            ' The positional values are Cno, Itm_Code, Pr_Code, VchrNo and
                            ' Bt_Metal. BatchId is not among the listed columns.
                            CurrCmd.CommandText = "INSERT INTO Batch_Trn (Company_Code,Cno,Cdt,VType,Itm_Code,Pr_Code,VchrNo,VchrDt,Bt_Metal,Bt_QBal,Bt_WBal,Bt_PureWt,Bt_Purity,Bt_Wstg,Bt_Cp,SrlNo)" & " VALUES ('" & CompCode & "',?,'" & CurrDate & "','" & cVType & "',?, ?,?,'" & vDate & "', ?, " & xCs & ", " & xWeight & "," & xPureWt & ", " & xPurity & ", " & 0 & ", " & xCp & ", " & i + 1 & ")"
                            CurrCmd.Parameters.Clear()
                            CurrCmd.Parameters.AddWithValue("?", If(xControlNo, ""))
                            CurrCmd.Parameters.AddWithValue("?", If(xItCode, ""))
                            CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                            CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                            CurrCmd.Parameters.AddWithValue("?", If(MetalName, ""))
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
' The jump target for skipped rows. Every row, stored or not, ends by closing any open reader so
' the next row's commands can run.
xNext:
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Next
            CurrCmd.Parameters.Clear()
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The STOCK TRANSFER has been saved.")
            CurrConn.Close()
            ' After a successful save, focus moves to Print, which looks up the same xControlNo.
            cmdPrint.Focus()
        Catch ex As Exception
            CurrCmd.Parameters.Clear()
            ' The rollback undoes any new party, the header, the lines and the stock changes. In
            ' edit mode it also undoes the deletes and stock returns made by DeleteEntries.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Selects the report through the shared ReportName and strSQL values set before the viewer
    ''' opens. Quotes in the key are doubled so the literal stays valid.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportName = "METAL TFR"
        strSQL = "Select * FROM Print_File WHERE CNo='" & If(xControlNo, "").Replace("'", "''") & "' "
        Dim ReportView As New rptViewer
        ReportView.MdiParent = Me.MdiParent
        ReportView.Show()
    End Sub

    ''' <summary>
    ''' Only switches to mode 2 and enables Save. The old rows are removed and their stock returned
    ''' during the next save.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        txtCsCode.Focus()
        cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Nothing happens unless the user answers Yes.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MessageBox.Show("Are you sure. Want to delete the bill ?", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' The delete and the stock return share one transaction, so an error part way undoes
            ' both and is shown instead of the success message.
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
    ''' Deletes the voucher's rows, then adds each DeleteGrid row's quantity, weight and
    ''' pure weight back to its item and batch. It is the reverse of the stock step in the save.
    ''' Its commands carry CurrTrans, and an error is passed on to the caller, which rolls back.
    ''' </summary>
    Private Sub DeleteEntries()
        Dim xItCode As String
        Dim xQt, xReStg, xWeight, xAlloy, xCTp As Double
        Dim xBtId As Integer
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Each command is created with CurrConn and CurrTrans, replacing CurrCmd. After an edit,
        ' the save continues with the last command built here, which is still bound to the same
        ' transaction.
        CurrCmd = New OleDbCommand("DELETE FROM Item_Trn WHERE Cno=?", CurrConn, CurrTrans) : CurrCmd.Parameters.AddWithValue("?", If(xControlNo, "")) : CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn, CurrTrans) : CurrCmd.Parameters.AddWithValue("?", If(xControlNo, "")) : CurrCmd.ExecuteNonQuery()
        Try
            ' Columns 1 to 3 are the amounts added back, 4 is the serial and 8 is the batch id. An
            ' item code that is blank or has no value skips the row.
            For i = 0 To DeleteGrid.Rows.Count - 1
                xItCode = ""
                If DeleteGrid.Item(0, i).Value = "" Then
                    GoTo xNext
                Else
                    xItCode = DeleteGrid.Item(0, i).Value
                    xQt = Val(DeleteGrid.Item(1, i).Value)
                    xWeight = Val(DeleteGrid.Item(2, i).Value)
                    xPureWt = Val(DeleteGrid.Item(3, i).Value)
                    SlNo = Val(DeleteGrid.Item(4, i).Value)
                    xReStg = Val(DeleteGrid.Item(7, i).Value)
                    xCTp = Val(DeleteGrid.Item(5, i).Value)
                    xAlloy = Val(DeleteGrid.Item(6, i).Value)
                    xBtId = Val(DeleteGrid.Item(8, i).Value)

                    ' The same non-zero weight test as the save, so rows that never changed stock
                    ' are not returned.
                    If xWeight <> 0 Then
                        CurrCmd = New OleDbCommand("Select * FROM Item_Mas Where Itm_Code='" & xItCode & "' ", CurrConn, CurrTrans)
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            ' Adds the amounts back and rounds to two places. For example,
                            ' Itm_QBal 8 plus a quantity of 2 gives 10.
                            Dim xCBQty As Double = Math.Round(Val(CurrDr("Itm_QBal").ToString) + xQt, 2)
                            Dim xCBWt As Double = Math.Round(Val(CurrDr("Itm_WBal").ToString) + xWeight, 2)
                            Dim xCBPure As Double = Math.Round(Val(CurrDr("Itm_PureWt").ToString) + xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_QBal=" & xCBQty & ", Itm_WBal=" & xCBWt & ",Itm_PureWt=" & xCBPure & " WHERE Itm_Code='" & xItCode & "'", CurrConn, CurrTrans)
                            CurrCmd.ExecuteNonQuery()
                        End If
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        ' CurrCmd is whichever command ran last, either the item update or the
                        ' item select. Only its text is replaced, so it keeps its connection and
                        ' transaction. A missing batch is left untouched.
                        CurrCmd.CommandText = "Select * FROM Batch_Trn Where BatchId=" & xBtId & " "
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            Dim xCBQty As Double = Math.Round(Val(CurrDr("Bt_QBal").ToString) + xQt, 2)
                            Dim xCBWt As Double = Math.Round(Val(CurrDr("Bt_WBal").ToString) + xWeight, 2)
                            Dim xCBPure As Double = Math.Round(Val(CurrDr("Bt_PureWt").ToString) + xPureWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd = New OleDbCommand("UPDATE Batch_Trn SET Bt_QBal=" & xCBQty & ", Bt_WBal=" & xCBWt & ",Bt_PureWt=" & xCBPure & " Where BatchId=" & xBtId & " ", CurrConn, CurrTrans)
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
xNext:
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Next
        Catch exp As Exception
            ' Rethrows the original exception so the caller's Catch rolls back and shows it.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lowest VchrNo, as the database orders the stored values, for this type and year.
    ''' If there are none, the box is unchanged and MoveFields still runs with the current number.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY VchrNo", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close() : MoveFields() : txtVoucherNo.Focus()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Decrements and left-pads to six characters. "000012" becomes "000011". From "000000" the
        ' value -1 gives "0000-1". There is no existence check, because MoveFields receives the
        ' number as it is.
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim$(txtVoucherNo.Text), 6)
        MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Increments and pads the same way. "000099" becomes "000100", even if no such voucher
        ' exists.
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim$(txtVoucherNo.Text), 6)
        MoveFields()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The same as the first-voucher lookup but sorted descending, so the first row read is the
        ' highest VchrNo.
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [VchrNo]Desc", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close() : MoveFields() : txtVoucherNo.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub


    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ' Totals are recomputed after the row leaves the grid. An empty grid has no current row.
        If ItemGrid.CurrentRow IsNot Nothing Then ItemGrid.Rows.Remove(ItemGrid.CurrentRow)
        CalculateTotals()
    End Sub

End Class
