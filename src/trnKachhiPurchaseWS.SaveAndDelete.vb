' Saves and deletes a silver purchase voucher for the form, writing one header row to
' Consolidate_Trn, and writing detail rows to Item_Trn and Batch_Trn. cmdSave_Click builds the
' voucher key, called the control number, and calls DeleteRecord first when Flag is 2. It then
' writes the header, purchased items and received items inside one OleDb transaction. DeleteRecord
' clears the voucher's detail rows, zeroes its batches and takes back the issued quantities
' recorded by earlier saves. Every statement is built as text through the shared CurrCmd, CurrConn
' and CurrDr, so each reader must be closed before the next command runs.
Imports System.Data.OleDb

Partial Public Class trnKachhiPurchaseWS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal. For example, O'Neil
    ''' becomes O''Neil, and Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Takes the voucher's current state back out of the tables before it is saved again. These
    ''' statements run on new commands without a transaction, before cmdSave_Click opens its own.
    ''' </summary>
    Private Sub DeleteRecord()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim xSLNO, xBatchId As Integer
        ' Removes every item line and the header row for this control number, so the save can
        ' insert them fresh.
        strSQL = "DELETE FROM Item_Trn WHERE Cno='" & SqlText(xControlno) & "'"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()

        strSQL = "DELETE FROM Consolidate_Trn WHERE Cno='" & SqlText(xControlno) & "'"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        Dim i As Integer
        Dim Itm_Code As String

        'DeleteGrid
        i = 0
        ' DeleteGrid column 11 holds the item code and column 4 holds the serial number. Together
        ' with the control number, these select the batch row to clear.
        For i = 0 To DeleteGrid.RowCount - 1
            Itm_Code = DeleteGrid.Item(11, i).Value
            xSLNO = Val(DeleteGrid.Item(4, i).Value)
            ' Batch rows are zeroed rather than deleted, so they keep their BatchId. The save's
            ' lookup by Cno and Itm_Code then finds them and updates them in place.
            strSQL = "UPDATE Batch_Trn SET Bt_Qrec=" & 0 _
                     & ", Bt_Pcs=" & 0 _
                     & ", PkgWt=" & 0 _
                     & ", Bt_Purity=" & 0 _
                     & ", Bt_Wstg=" & 0 _
                     & ", Bt_PureWt=" & 0 _
                     & ", Bt_Badla=" & 0 _
                     & ", Making_Charges=" & 0 _
                     & ", MakingPer='',Itm_Name2='' " _
                     & "WHERE Cno='" & SqlText(xControlno) & "' And Itm_code='" & SqlText(Itm_Code) & "' And SlNo=" & xSLNO & " "
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.ExecuteNonQuery()
        Next

        'DeleGridSmall
        Dim xSmallPcs As Double, xSmallQty As Double, xSmallPurity As Double, xSmallBadla As Double
        Dim xTQiss As Double
        Dim xTPcsIss As Double
        i = 0
        ' DeleGridSmall lists received rows: column 1 is pieces, column 2 is quantity and column 7
        ' is the batch the quantity was issued against.
        For i = 0 To DeleGridSmall.RowCount - 1
            xSmallPcs = Val(DeleGridSmall.Item(1, i).Value)
            xSmallQty = Val(DeleGridSmall.Item(2, i).Value)
            xSmallPurity = Val(DeleGridSmall.Item(3, i).Value)
            xSmallBadla = Val(DeleGridSmall.Item(4, i).Value)
            Itm_Code = DeleGridSmall.Item(6, i).Value
            xBatchId = Val(DeleGridSmall.Item(7, i).Value)
            xSLNO = Val(DeleGridSmall.Item(10, i).Value)
            ' This reads the batch's current issued totals so the removed row's share can be
            ' subtracted from them.
            strSQL = "SELECT * FROM Batch_Trn WHERE BatchId=" & xBatchId & " "
            CurrCmd.CommandText = strSQL
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                xTQiss = Val(CurrDr("Bt_Qiss").ToString)
                ' This reverses the addition made at save time. For example, a Bt_Qiss of 55 with
                ' a row quantity of 15 goes back to 40.
                xTQiss = xTQiss - xSmallQty
                xTPcsIss = Val(CurrDr("Bt_PcsIss").ToString)
                xTPcsIss = xTPcsIss - xSmallPcs
                CurrCmd.CommandText = "Update Batch_Trn Set Bt_Qiss=" & xTQiss & ",Bt_PcsIss=" & xTPcsIss & " Where BatchId=" & xBatchId & " "
                ' The reader must be closed before the update runs, because the connection allows
                ' only one open reader while another command executes.
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
            End If
        Next
    End Sub

    ''' <summary>
    ''' This saves the voucher shown on the form as a single transaction. It commits everything or
    ''' rolls everything back, and then resets the form for a new entry.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        SaveBillOK = False
        CurrDate = Format(DateTime.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        BillLedger = False
        ' The control number joins the financial year, the party code, the upper-cased reference
        ' number and the voucher type. Every table row written for this voucher is keyed on it.
        xControlno = FinYear & txtCsCode.Text & UCase(txtRefNo.Text) & cVType

        ' When Flag is 2, the old rows are cleared first, so the inserts below do not duplicate
        ' the earlier lines.
        If Flag = 2 Then
            DeleteRecord()
        End If
        ' Totals are recalculated so the header row below stores current text box values.
        Call CalculateFinalBalances()

        Dim i, j, BatchId As Integer
        Dim ItemCode, MakingPer As String
        Dim Quantity, ItemPcs As Double
        Dim FineWt, PureWt, Wstg As Double
        Dim PkgWt, DPPrice As Double
        Dim xBatchQty, xBatchPcs As Double
        Dim Labour As Double

        ' Flag becomes 3 after a successful commit, and this check stops the same voucher from
        ' being saved twice.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.") : Exit Sub
        End If

        ' The connection is reopened from CurrString so the transaction starts on a fresh
        ' connection.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        ' Every command below runs under this transaction through CurrCmd.Transaction. The Catch
        ' block rolls all of it back together.
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try
            ' This lookup decides whether the header row is updated or inserted. After
            ' DeleteRecord has run, it normally finds nothing.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno='" & SqlText(xControlno) & "' "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            ' Numeric fields use Val, so blank or non-numeric text is stored as 0, and "12.5g"
            ' becomes 12.5. Dates go in as quoted MM/dd/yyyy text.
            If CurrDr.HasRows = True Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Company_Code='" & CompCode & "',Cno='" & SqlText(xControlno) & "',Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo='" & SqlText(txtRefNo.Text) & "',VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code='" & SqlText(txtCsCode.Text) & "',FineMetalR=" & Val(txtFineSilverToRec.Text) & ",LabourChg=" & Val(txtMakingCharge.Text) & ",FineMetalG=" & Val(txtFineSilverRecd.Text) & ",NetFineMetal=" & Val(txtTotalFineSilver.Text) & ",Bhav=" & Val(txtSilverRate.Text) & ",NetLabour=" & Val(txtNetLabour.Text) & ",NetTotal=" & Val(txtTotalAmt.Text) & ",OldBalance=" & Val(txtOldAmount.Text) & ",CashDeposit=" & Val(txtCashDep.Text) & ",CN_NET=" & Val(txtFinalTotal.Text) & ",LabourAdjusted=" & Val(txtLessLabour.Text) & ",MetalLessAmt=" & Val(txtLessSilver.Text) & ",OldSilver=" & Val(txtOldFineSilver.Text) & ",OldLabour=" & Val(txtOldLabour.Text) & ",AdjSilverWtforLab=" & Val(txtSilverWtforLabour.Text) & ",AdjLabourAmount=" & Val(txtLabourAmt.Text) & ",AdjNetFineSilverforBhav=" & Val(txtTotalSilverToAdjust.Text) & ",AdjInvNo='" & SqlText(txtOldInvNo.Text) & "',FineSilverAdjusted=" & Val(txtClearSilver.Text) & "  WHERE Cno='" & SqlText(xControlno) & "'"
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Company_Code,Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,FineMetalR,LabourChg,FineMetalG,NetFineMetal,Bhav,NetLabour,NetTotal,OldBalance,CashDeposit,CN_NET,LabourAdjusted,MetalLessAmt,OldSilver,OldLabour,AdjSilverWtforLab,AdjLabourAmount,AdjNetFineSilverforBhav,AdjInvNo,FineSilverAdjusted) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "','" & SqlText(txtRefNo.Text) & "','" & vDate & "', '" & FinYear & "','" & SqlText(txtCsCode.Text) & "'," & Val(txtFineSilverToRec.Text) & "," & Val(txtMakingCharge.Text) & "," & Val(txtFineSilverRecd.Text) & "," & Val(txtTotalFineSilver.Text) & "," & Val(txtSilverRate.Text) & "," & Val(txtNetLabour.Text) & "," & Val(txtTotalAmt.Text) & "," & Val(txtOldAmount.Text) & "," & Val(txtCashDep.Text) & "," & Val(txtFinalTotal.Text) & "," & Val(txtLessLabour.Text) & "," & Val(txtLessSilver.Text) & "," & Val(txtOldFineSilver.Text) & "," & Val(txtOldLabour.Text) & "," & Val(txtSilverWtforLabour.Text) & "," & Val(txtLabourAmt.Text) & "," & Val(txtTotalSilverToAdjust.Text) & ",'" & SqlText(txtOldInvNo.Text) & "'," & Val(txtClearSilver.Text) & ") "
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            ' Only rows with text in column 0 are saved; that text is the item name, stored as
            ' Itm_Name2. Column 11 holds the item code.
            For i = 0 To dgvPurchase.Rows.Count - 1
                ItemCode = ""
                If dgvPurchase.Item(0, i).Value <> "" Then
                    ItemCode = dgvPurchase.Item(11, i).Value
                    Quantity = Val(dgvPurchase.Item(1, i).Value)
                    ItemPcs = Val(dgvPurchase.Item(2, i).Value)
                    PkgWt = Val(dgvPurchase.Item(3, i).Value)
                    DPPrice = Val(dgvPurchase.Item(4, i).Value)
                    PureWt = Val(dgvPurchase.Item(5, i).Value)
                    Wstg = Val(dgvPurchase.Item(6, i).Value)
                    FineWt = Val(dgvPurchase.Item(7, i).Value)
                    Labour = Val(dgvPurchase.Item(9, i).Value)
                    MakingPer = dgvPurchase.Item(10, i).Value
                    ' A purchase row is stored as received metal: TR_QREC gets the quantity,
                    ' TR_QISS gets 0, and SLNO gets the grid row index i.
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_Metal,TR_QREC,TR_QISS,Tr_PCS,PkgWt,Tr_Purity,Tr_Wstg,Making_Charges,MakingPer,SLNO,Itm_Name2) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "', '" & SqlText(txtCsCode.Text) & "','" & SqlText(txtRefNo.Text) & "','" & vDate & "','" & SqlText(ItemCode) & "','Silver'," & Quantity & ",'0'," & ItemPcs & "," & PkgWt & "," & PureWt & "," & Wstg & "," & Labour & ",'" & SqlText(MakingPer) & "'," & i & ",'" & SqlText(dgvPurchase.Item(0, i).Value) & "') "
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    ' This keeps one batch row per item code per voucher. An existing row,
                    ' including one zeroed by DeleteRecord, is overwritten; otherwise a new row is
                    ' inserted.
                    strSQL = "SELECT * FROM Batch_Trn WHERE Cno='" & SqlText(xControlno) & "' And Itm_Code='" & SqlText(ItemCode) & "'"
                    CurrCmd.CommandText = strSQL
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows = True Then
                        CurrDr.Read()
                        ' Bt_Purity takes column 5 of the grid, and Bt_PureWt takes column 7, the
                        ' fine weight.
                        CurrCmd.CommandText = "Update Batch_Trn Set Company_Code='" & CompCode & "',Cno='" & SqlText(xControlno) & "',Cdt='" & CurrDate & "',VType='" & cVType & "',Pr_Code='" & SqlText(txtCsCode.Text) & "',VchrNo='" & SqlText(txtRefNo.Text) & "',VchrDt='" & vDate & "',Bt_Metal='Silver',Itm_Code='" & SqlText(ItemCode) & "',Bt_QREC=" & Quantity & ",Bt_QISS='0',Bt_PCS=" & ItemPcs & ",PkgWt=" & PkgWt & ",Bt_Purity=" & PureWt & ",Bt_Wstg=" & Wstg & ",Bt_PureWt=" & FineWt & ",Making_Charges=" & Labour & ",MakingPer='" & SqlText(MakingPer) & "',SLNO=" & i & ",Itm_Name2='" & SqlText(dgvPurchase.Item(0, i).Value) & "' Where Itm_Code='" & SqlText(ItemCode) & "' And Cno='" & SqlText(xControlno) & "'"
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    Else
                        CurrCmd.CommandText = "INSERT INTO Batch_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Bt_Metal,Itm_Code,Bt_QREC,Bt_QISS,Bt_PCS,PkgWt,Bt_Purity,Bt_Wstg,Bt_PureWt,Making_Charges,MakingPer,SLNO,Itm_Name2) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "','" & SqlText(txtCsCode.Text) & "','" & SqlText(txtRefNo.Text) & "','" & vDate & "','Silver','" & SqlText(ItemCode) & "'," & Quantity & ",'0'," & ItemPcs & "," & PkgWt & "," & PureWt & "," & Wstg & "," & FineWt & "," & Labour & ",'" & SqlText(MakingPer) & "'," & i & ",'" & SqlText(dgvPurchase.Item(0, i).Value) & "') "
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    End If
                End If
            Next

            j = 0
            ' Received rows record metal issued from existing batches. Each row names its batch in
            ' column 7.
            For j = 0 To dgvRecd.Rows.Count - 1
                If dgvRecd.Item(0, j).Value <> "" Then
                    ItemPcs = Val(dgvRecd.Item(1, j).Value)
                    Quantity = Val(dgvRecd.Item(2, j).Value)
                    DPPrice = Val(dgvRecd.Item(3, j).Value)
                    PureWt = Val(dgvRecd.Item(4, j).Value)
                    ItemCode = dgvRecd.Item(6, j).Value
                    BatchId = Val(dgvRecd.Item(7, j).Value)
                    ' Columns are not in the same order as in the purchase insert: TR_QISS gets
                    ' the quantity, TR_QREC gets 0, Tr_Purity gets column 3 and Badla gets column
                    ' 4. SLNO uses i, which stands at dgvPurchase.Rows.Count after the first loop.
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Tr_Metal,Itm_Name2,Tr_Pcs,TR_QISS,TR_QREC,Tr_Purity,Badla,SLNO,BatchId,Itm_Code) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "', '" & SqlText(txtCsCode.Text) & "','" & SqlText(txtRefNo.Text) & "','" & vDate & "','Silver','" & SqlText(dgvRecd.Item(0, j).Value) & "' ," & ItemPcs & "," & Quantity & ",'0'," & DPPrice & "," & PureWt & "," & i & "," & BatchId & ",'" & SqlText(ItemCode) & "') "

                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    strSQL = "SELECT * FROM Batch_Trn WHERE BatchId=" & BatchId & " "
                    CurrCmd.CommandText = strSQL
                    ' This adds the received quantity and pieces to the batch's issued totals, and
                    ' DeleteRecord later subtracts the same amounts. If the BatchId has no row,
                    ' the totals are left unchanged.
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows = True Then
                        CurrDr.Read()
                        xBatchQty = Val(CurrDr("Bt_Qiss").ToString)
                        ' For example, a Bt_Qiss of 40 plus a row quantity of 15 gives 55.
                        xBatchQty = xBatchQty + Quantity
                        xBatchPcs = Val(CurrDr("Bt_PcsIss").ToString)
                        xBatchPcs = xBatchPcs + ItemPcs
                        CurrCmd.CommandText = "Update Batch_Trn Set Bt_Qiss=" & xBatchQty & ",Bt_PcsIss=" & xBatchPcs & " Where BatchId=" & BatchId & " "
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    End If
                    ' The counter continues from the purchase rows. With 3 purchase rows, the
                    ' received rows get SLNO 3, 4, 5 and so on, keeping them distinct from the
                    ' purchase serials.
                    i += 1
                End If
            Next
            ' Flag is set before the commit; a commit that then fails is caught below.
            Flag = 3
            CurrTrans.Commit()

            MsgBox("The PURCHASE has been saved.")
            CurrConn.Close()
            ' The form is reset for the next voucher only after a successful commit.
            Call cmdAdd_Click(sender, e)
        Catch ex As Exception
            ' Every insert and update made in the Try block is undone. DeleteRecord's earlier
            ' changes stay, because they ran outside this transaction.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates the final balances each time the silver rate text changes, so the derived
    ''' totals follow the rate as it is typed.
    ''' </summary>
    Private Sub txtSilverRate_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSilverRate.TextChanged
        Call CalculateFinalBalances()
    End Sub

End Class
