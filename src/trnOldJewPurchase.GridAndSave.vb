' Records an old-jewellery purchase voucher entered in ItemGrid and saves it to the database. Grid
' handlers use the row and column that CellEnter stores in cRow and cCol. On certain columns they
' set the metal's rate divisor in column 8, and on new vouchers they pull the day's rate and karat
' purity. cmdSave_Click writes the voucher header, item lines, item balances and batch rows inside
' one transaction. Flag holds the form's mode: 1 generates a control number, 2 (set by Edit) runs
' DeleteEntries before re-saving, and 3 blocks any further save.
Partial Public Class trnOldJewPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the DailyRatesMas row whose date matches the voucher date and fills rate (column 7)
    ''' and divisor (column 8) for the current row's metal. With no row for that date, only the
    ''' fixed divisor is written (GOLD 10, SILVER 1000, otherwise 1) and column 7 is left as it was.
    ''' GoldRate is also set here for GetKaratRate to use afterwards.
    ''' </summary>
    Private Sub GetMetalRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM DailyRatesMas WHERE DateValue(Today_date)='" & DateValue(dtpVoucherDate.Value) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            SilverRate = Val(CurrDr("Today_SilverRate").ToString)
            SilverGm = Val(CurrDr("SilverGm").ToString)
            GoldRate = Val(CurrDr("Today_GoldRate").ToString)
            GoldGm = Val(CurrDr("GoldGm").ToString)
            If MetalName = "GOLD" Then
                ItemGrid.Item(7, cRow).Value = GoldRate.ToString
                ItemGrid.Item(8, cRow).Value = GoldGm.ToString
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(7, cRow).Value = SilverRate.ToString
                ItemGrid.Item(8, cRow).Value = SilverGm.ToString
            Else
                ItemGrid.Item(8, cRow).Value = 1
            End If
        Else
            If MetalName = "GOLD" Then
                ItemGrid.Item(8, cRow).Value = 10
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(8, cRow).Value = 1000
            Else
                ItemGrid.Item(8, cRow).Value = 1
            End If
        End If
        ' CurrDr is shared by the whole form, so it must be closed before any other command opens
        ' a reader on the same connection.
        CurrDr.Close()
    End Sub
    ''' <summary>
    ''' Reads Purity_Per for the current Karat into PurityPer and then writes GoldRate (set by
    ''' GetMetalRate) into column 7 for gold rows. PurityPer keeps its earlier value when no karat
    ''' row matches. Karat is concatenated without quotes, so the SQL treats it as a numeric
    ''' literal.
    ''' </summary>
    Private Sub GetKaratRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Karat_Mas WHERE Karat_Name=" & Karat & "", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            PurityPer = Val(CurrDr("Purity_Per").ToString)
        End If
        CurrDr.Close()
        GoldRate = GoldRate
        If MetalName = "GOLD" Then
            ItemGrid.Item(7, cRow).Value = GoldRate.ToString
        End If
    End Sub
    ''' <summary>
    ''' Every other grid handler works from cRow and cCol rather than the event's own cell, so these
    ''' two values must follow each move of the current cell.
    ''' </summary>
    Private Sub ItemGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' On Enter, acts by column: 1 opens item help, 3 picks up the metal, 4, 8 and 9 onward reset
    ''' the divisor, and 9 onward also totals the grid and moves to a new line.
    ''' </summary>
    Private Sub ItemGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemGrid.KeyPress
        If e.KeyChar = Chr(13) Then
            If cCol = 1 Then  ' Item Code
                ' Column 1: when column 0 has no name, the masItem dialog is opened in "IHELP"
                ' mode, and IName and ICode are read back into columns 0 and 11 once it closes.
                ' FillItemInGrid runs with ICode either way, so a row that already has a name is
                ' filled from whatever ICode currently holds.
                NotSelected = True  ' Item Help 
                If Trim(ItemGrid.Item(0, cRow).Value) = "" Then
                    ProcedureName = "IHELP"   ' Pass Procedure Name to load in Master 
                    Using F As New masItem
                        F.ShowDialog()
                    End Using
                    ItemGrid.Item(0, cRow).Value = IName
                    ItemGrid.Item(11, cRow).Value = ICode
                End If
                FillItemInGrid(ICode)
                ProcedureName = ""  ' Pass Procedure Name to load in Master 
            End If
            If cCol = 3 Then
                MetalName = ItemGrid.Item(2, cRow).Value
            End If
            If cCol = 4 Then
                MetalName = ItemGrid.Item(2, cRow).Value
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
            ' The last grid row gets a new row only when its column 0 has a name. If that
            ' comparison throws, a row is added anyway, so that the move to column 0 of cRow + 1
            ' has a row to land on. CellEnter then updates cRow and cCol for that new cell.
            If cCol >= 9 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
                CalculateTotals()  ' Print Total of Each Column
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then ItemGrid.Rows.Add()
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repeats the column handling of KeyPress on key release. Column 4 additionally loads the
    ''' day's rates for new vouchers, and the Enter step for column 9 onward only runs on the Enter
    ''' key. Any exception in here is swallowed by the empty Catch.
    ''' </summary>
    Private Sub ItemGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyUp
        Try
            ' Delete in column 0 clears both the item name and the unit, so that the row is
            ' skipped when the voucher is saved.
            If e.KeyData = Keys.Delete And cCol = 0 Then
                ItemGrid.Item(0, cRow).Value = ""
                ItemGrid.Item(1, cRow).Value = ""
            End If
            If cCol = 3 Then
                MetalName = ItemGrid.Item(2, cRow).Value
            End If
            If cCol = 4 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
                ' Only new vouchers (Flag 1) fetch rates. GetMetalRate must run first, because it
                ' sets GoldRate, and it can overwrite the divisor just written with the GoldGm or
                ' SilverGm value from the rate table.
                If Flag = 1 Then
                    GetMetalRate()
                    GetKaratRate()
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
            If cCol >= 9 AndAlso e.KeyCode = Keys.Enter Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(8, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(8, cRow).Value = 1000
                Else
                    ItemGrid.Item(8, cRow).Value = 1
                End If
                CalculateTotals()  ' Print Total of Each Column
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then ItemGrid.Rows.Add()
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)
            End If
            ' Home sends the cursor to column 0, and setting cCol here keeps the column checks
            ' above in step before CellEnter fires.
            If e.KeyData = Keys.Home Then cCol = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both dates are formatted as MM/dd/yyyy text because they are concatenated straight into the
    ''' SQL below.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        If Flag = 1 Then
            ' The control number is built once per new voucher as FinYear + "OPS" + upper-cased
            ' voucher number + "OLDPUR". For voucher "a7", that gives FinYear followed by
            ' "OPSA7OLDPUR". It keys every row written by this save and the print query.
            If xControlNo = "" Then xControlNo = FinYear & "OPS" & UCase(txtVoucherNo.Text) & "OLDPUR"
        End If
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        ' DeleteEntries runs before the connection is reset and the transaction is begun.
        If Flag = 2 Then DeleteEntries()
        ' The connection is closed and reopened from CurrString, so that the transaction starts on
        ' a fresh connection. CurrCmd is then tied to that transaction, and every statement below
        ' must go through CurrCmd to be committed or rolled back together.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()           '... Open Connection
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)      ' Begin of Transaction
        CurrCmd.Connection = CurrConn                                            '... in Command Object
        CurrCmd.Transaction = CurrTrans                                          '... including Transaction 
        ' Inserting Values in Consolidate_Trn Table 
        Try
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno='" & Replace(xControlNo, "'", "''") & "' " '... Find Record is for editon
            '... If Record is Exist Then Updating otherwise Insert new record
            CurrCmd.CommandType = CommandType.Text   ' Command Type is in Encoding
            CurrCmd.ExecuteNonQuery()                ' Execute the Command
            CurrDr = CurrCmd.ExecuteReader           ' .... and Data Reader Obect 
            ' Upsert of the header: an existing Cno is updated, otherwise a new row is inserted.
            ' In both cases Cn_Gross and Cn_Net carry the txtGross value, and the making, tax,
            ' others, Se and paid amounts are written as 0.
            If CurrDr.HasRows Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno='" & Replace(xControlNo, "'", "''") & "',Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo='" & Replace(txtVoucherNo.Text, "'", "''") & "',VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code='" & Replace(txtCsCode.Text, "'", "''") & "',Cn_Gross=" & Val(txtGross.Text) & ",Cn_Making=" & 0 & ",Cn_Tax=" & 0 & ",Cn_Others=" & 0 & ",Cn_Se=" & 0 & ",Cn_Net=" & Val(txtGross.Text) & ",Cn_Amtpay=" & 0 & ",Cn_Paymd='" & Paymd & "',Cn_Canc='N',COMPANY_CODE='" & CompCode & "' WHERE Cno='" & Replace(xControlNo, "'", "''") & "'"
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Tax,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE) VALUES ('" & Replace(xControlNo, "'", "''") & "','" & CurrDate & "','" & cVType & "','" & Replace(txtVoucherNo.Text, "'", "''") & "','" & vDate & "', '" & FinYear & "','" & Replace(txtCsCode.Text, "'", "''") & "'," & Val(txtGross.Text) & "," & 0 & "," & 0 & "," & 0 & "," & 0 & "," & Val(txtGross.Text) & "," & 0 & ",'" & Paymd & "','N','" & CompCode & "') "
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Rows with an empty name are skipped entirely. SrlNo is the grid position i + 1, so
            ' if grid rows 0 and 2 are filled they are stored as 1 and 3.
            For i = 0 To ItemGrid.Rows.Count - 1
                xCode = ""
                If ItemGrid.Item(0, i).Value = "" Then
                Else
                    ArtName = ItemGrid.Item(0, i).Value
                    Unit = ItemGrid.Item(1, i).Value
                    MetalName = ItemGrid.Item(2, i).Value
                    xPcs = Val(ItemGrid.Item(3, i).Value)
                    Qty = Val(ItemGrid.Item(4, i).Value)
                    Purity = Val(ItemGrid.Item(5, i).Value)
                    xAlloy = Val(ItemGrid.Item(6, i).Value)
                    Rate = Val(ItemGrid.Item(7, i).Value)
                    ' CDbl throws on a non-numeric divisor cell, and that rolls back the entire
                    ' save in the Catch below.
                    DivBy = CDbl(ItemGrid.Item(8, i).Value)
                    Making = 0
                    MakingPer = "-"
                    Tax = 0
                    xPureWt = Val(ItemGrid.Item(9, i).Value)
                    ' Cost per unit is the column 10 amount divided by weight: 5000 / 20 = 250.
                    ' With Qty 0, the Double division gives infinity or NaN rather than an error,
                    ' and the row is then dropped by the next check before anything is written.
                    xCp = Math.Round(Val(ItemGrid.Item(10, i).Value) / Qty, 2)
                    xCode = ItemGrid.Item(11, i).Value
                    If Qty = 0 Then Continue For
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QRec,Tr_WRec,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_Tax,Tr_Dis,Tr_RatePer,MakingPer,Tr_Wiss,Tr_Qiss,Tr_PureWIss,Tr_PureWRec,SrlNo) VALUES ('" & CompCode & "','" & Replace(xControlNo, "'", "''") & "','" & CurrDate & "','" & cVType & "', '" & Replace(txtCsCode.Text, "'", "''") & "','" & Replace(txtVoucherNo.Text, "'", "''") & "','" & vDate & "','" & Replace(xCode, "'", "''") & "','" & Replace(Unit, "'", "''") & "', '" & Replace(MetalName, "'", "''") & "', " & xPcs & ", " & Qty & ", " & Purity & ", " & xAlloy & ", " & Rate & "," & Making & ", " & Tax & ",'0', " & DivBy & ", '" & MakingPer & "', " & 0 & ", " & 0 & "," & 0 & "," & xPureWt & "," & i + 1 & ")"
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code='" & Replace(xCode, "'", "''") & "' "
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        ' Adds this line's pieces, weight and pure weight onto the item master's
                        ' running balances, each rounded to 2 places. For example, a balance of 3
                        ' plus 2 pieces gives 5.
                        Dim xQtyBal As Double = Math.Round(Val(CurrDr("Itm_QBal").ToString) + xPcs, 2)
                        Dim xWtBal As Double = Math.Round(Val(CurrDr("Itm_WBal").ToString) + Qty, 2)
                        Dim xPureWtIss As Double = Math.Round(Val(CurrDr("Itm_PureWt").ToString) + xPureWt, 2)
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_QBal=" & xQtyBal & ", Itm_WBal=" & xWtBal & ",Itm_PureWt=" & xPureWtIss & " WHERE Itm_Code='" & Replace(xCode, "'", "''") & "' "
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    End If
                    ' The batch row is matched on item, party, voucher and SlNo. A match has the
                    ' line's quantities added onto it, otherwise a new batch row is inserted
                    ' carrying the line's own values.
                    CurrCmd.CommandText = "Select * FROM Batch_Trn Where Itm_Code='" & Replace(xCode, "'", "''") & "' And Pr_Code='" & Replace(txtCsCode.Text, "'", "''") & "' And VchrNo='" & Replace(txtVoucherNo.Text, "'", "''") & "' And SrlNo=" & SlNo & " "
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        Dim xQtyBal As Double = Math.Round(Val(CurrDr("Bt_QBal").ToString) + xPcs, 2)
                        Dim xWtBal As Double = Math.Round(Val(CurrDr("Bt_WBal").ToString) + Qty, 2)
                        Dim xPureWtBal As Double = Math.Round(Val(CurrDr("Bt_PureWt").ToString) + xPureWt, 2)
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandText = "UPDATE Batch_Trn SET Bt_QBal=" & xQtyBal & ", Bt_WBal=" & xWtBal & ",Bt_PureWt=" & xPureWtBal & " Where Itm_Code='" & Replace(xCode, "'", "''") & "' And Pr_Code='" & Replace(txtCsCode.Text, "'", "''") & "' And VchrNo='" & Replace(txtVoucherNo.Text, "'", "''") & "' And SrlNo=" & SlNo & " "
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    Else
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandText = "INSERT INTO Batch_Trn (Company_Code,Cno,Cdt,VType,Itm_Code,Pr_Code,VchrNo,VchrDt,Bt_Metal,Bt_QBal,Bt_WBal,Bt_PureWt,Bt_Purity,Bt_Wstg,Bt_Cp,SrlNo) VALUES ('" & CompCode & "','" & Replace(xControlNo, "'", "''") & "','" & CurrDate & "','" & cVType & "','" & Replace(xCode, "'", "''") & "', '" & Replace(txtCsCode.Text, "'", "''") & "','" & Replace(txtVoucherNo.Text, "'", "''") & "','" & vDate & "', '" & Replace(MetalName, "'", "''") & "', " & xPcs & ", " & Qty & "," & xPureWt & ", " & Purity & ", " & xAlloy & ", " & xCp & ", " & i + 1 & ")"
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    End If
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Next
            ' Flag is set to 3 after the commit, so a further click is refused.
            CurrTrans.Commit()
            Flag = 3
            MsgBox("The PURCHASE has been saved.")
            CurrConn.Close()
            cmdPrint.Focus()
        Catch ex As Exception
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Sets the shared ReportName and strSQL, selecting the Print_File rows for this voucher's
        ' control number, before rptViewer is opened as a child of the same MDI parent.
        ReportName = "OJP"
        strSQL = "Select * FROM Print_File WHERE Cno='" & Replace(xControlNo, "'", "''") & "' "

        With New rptViewer
            .MdiParent = MdiParent
            .Show()
        End With

    End Sub
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Edit mode makes the next save go through DeleteEntries and then rewrite the voucher.
        ' Enabling Save is needed because a saved voucher otherwise stays in Flag 3.
        Flag = 2
        txtCsCode.Focus()
        cmdSave.Enabled = True

    End Sub
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' The confirmation message is shown after DeleteEntries returns, with no check of what it
        ' did.
        DeleteEntries()
        MessageBox.Show("Records Delete!")
    End Sub
End Class
