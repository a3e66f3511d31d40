' Handles the buttons, date and narration boxes and the adjustment grid of a cash voucher form,
' all through the shared connections, commands and readers (CurrConn, CurrCmd, CurrDr, CurrTrans,
' TCn, TCmd). The Top, Bottom, Previous and Next buttons only set txtVoucherNo (and sometimes
' txtLCode), then call MoveFields and AmountAdjustment in that order. Printing writes one row to
' Tempfile and opens rptViewer with ReportName chosen from cVtype. Deleting runs one transaction
' over Consolidate_trn, Ledger_Trn and TagBills_Trn. After the commit it calls
' CorrectLedgerBalance for each party that had postings. The grid handlers share cRow and cCol,
' which CellEnter records.
Imports System.Data.OleDb
Partial Public Class trnCashVoucher
    Inherits System.Windows.Forms.Form

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim rptV1 As rptViewer

        ' Tempfile is emptied first, so after the insert it holds only this voucher's row.
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        TCmd = New OleDbCommand("Delete from Tempfile", TCn)
        TCmd.ExecuteNonQuery()

        ' OleDb parameters are positional, so the AddWithValue calls must follow the column order
        ' here, with TN1 coming between TFLD7 and TFLD8; TFLD10 always gets the literal '-'.
        TCmd = New OleDbCommand("Insert Into Tempfile(TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TFLD6,TFLD7,TN1,TFLD8,TFLD9,TFLD10)Values(?,?,?,?,?,?,?,?,?,?,?,'-')", TCn)
        TCmd.Parameters.AddWithValue("@TFLD0", If(CompName, ""))
        TCmd.Parameters.AddWithValue("@TFLD1", If(CompAddress, ""))
        TCmd.Parameters.AddWithValue("@TFLD2", If(CompDlNo, ""))
        TCmd.Parameters.AddWithValue("@TFLD3", If(CompGstNo, ""))
        TCmd.Parameters.AddWithValue("@TFLD4", LblPrName.Text)
        TCmd.Parameters.AddWithValue("@TFLD5", LblAddress.Text)
        TCmd.Parameters.AddWithValue("@TFLD6", txtVoucherNo.Text)
        TCmd.Parameters.AddWithValue("@TFLD7", txtVoucherDate.Text)
        TCmd.Parameters.AddWithValue("@TN1", txtAmount.Text)
        TCmd.Parameters.AddWithValue("@TFLD8", If(cVtype, ""))
        TCmd.Parameters.AddWithValue("@TFLD9", txtNarration.Text)
        TCmd.ExecuteNonQuery()

        ' Any cVtype other than exactly "CASH PAYMENT", including Nothing, selects the
        ' CASHRECEIVED report.
        If cVtype = "CASH PAYMENT" Then
            ReportName = "CASHPAYMENT"
        Else
            ReportName = "CASHRECEIVED"
        End If

        rptV1 = New rptViewer()
        ' The viewer becomes an MDI child of MainForm only when ScreenResOK is set; otherwise it
        ' opens as its own window.
        If ScreenResOK Then
            rptV1.MdiParent = My.Forms.MainForm
        End If
        rptV1.Show()
        ' When the form was opened with xBillLedger set, the flag is reset and the form closes
        ' right after the report is shown.
        If xBillLedger = True Then
            xBillLedger = False
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' This handler clears BillLedger, while Print and Delete reset xBillLedger.
        BillLedger = False
        Me.Close()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Clear()
    End Sub

    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Ascending order on VchrNo makes the single row read the lowest voucher of this type.
        ' With no rows, the text boxes keep their values, but MoveFields and AmountAdjustment
        ' still run.
        CurrCmd = New OleDbCommand("SELECT Pr_Code,VchrNo,Cn_Purref FROM Consolidate_Trn WHERE VType= ?  ORDER BY VchrNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", If(cVtype, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtLCode.Text = CurrDr.Item("Pr_Code").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        MoveFields()
        AmountAdjustment()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Same steps as cmdTop, but the descending order makes the single row read the highest
        ' VchrNo.
        CurrCmd = New OleDbCommand("SELECT Pr_Code,VchrNo,Cn_Purref FROM Consolidate_Trn WHERE VType= ?  ORDER BY [VchrNo]DESC", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", If(cVtype, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtLCode.Text = CurrDr.Item("Pr_Code").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        MoveFields()
        AmountAdjustment()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Val takes the leading number of the text, so "15" becomes 14 and an empty box becomes
        ' -1; no bound is checked before MoveFields runs.
        txtVoucherNo.Text = Val(txtVoucherNo.Text) - 1
        MoveFields()
        AmountAdjustment()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = Val(txtVoucherNo.Text) + 1
        MoveFields()
        AmountAdjustment()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Only the exact value "Y" allows deletion.
        If CanDelete <> "Y" Then
            MsgBox("You do not have the rights to delete. Call Administrator")
            Exit Sub
        End If
        Try
            ' DeleteData runs only when a voucher number is shown, but Clear runs in every case.
            ' After that, either a new voucher is started through cmdAdd_Click or the form closes
            ' when xBillLedger is set.
            If txtVoucherNo.Text <> "" Then DeleteData()       'Deleting the current voucher
            Clear()
            If xBillLedger = False Then
                cmdAdd_Click(sender, e)                       'Starting a new voucher
            Else
                xBillLedger = False
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub DeleteData()
        Dim xAmount As Double
        Dim xLcode As String
        Dim xBillCno As String
        Dim xLcodes As New List(Of String)
        Dim xRow As Integer
        Dim iRow As Integer
        ' The connection is closed and reopened from CurrString so the transaction starts on a
        ' freshly opened connection.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        ' CurrCmd is reused for every step, and it carries CurrTrans so that each query and update
        ' runs inside the one transaction.
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            '------------CONSOLIDATE--------------------
            CurrCmd.CommandText = "Select * from Consolidate_trn Where Cno=? "
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@Cno", txtControlNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                If Not CurrDr.IsClosed Then CurrDr.Close()
                ' The voucher row is not removed, only marked with Cn_Canc='Y'. The update reuses
                ' the @Cno parameter added above, because Parameters is not cleared in between,
                ' and the reader is closed first because the same command and connection run the
                ' update.
                CurrCmd.CommandText = "Update Consolidate_trn Set Cn_Canc='Y' Where Cno=? "
                CurrCmd.ExecuteNonQuery()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If
            '---------------LEDGER TRN-----------------------
            CurrCmd.CommandText = "Select * FROM Ledger_Trn WHERE Cno=? "
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@Cno", txtControlNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                ' The posted parties are kept, and their ledger balances corrected once the
                ' postings are deleted and the deletion committed.
                Do While CurrDr.Read = True
                    ' Party codes are collected before the delete; a party posted twice appears
                    ' twice in the list, and CorrectLedgerBalance then runs once for each entry.
                    xLcodes.Add(CurrDr.Item("Pr_Code"))
                Loop
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd.CommandText = "Delete FROM Ledger_Trn WHERE Cno=? "
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@Cno", txtControlNo.Text)
                CurrCmd.ExecuteNonQuery()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If
            '-------------TAGBILLS-------------------------------
            DelGrid.Rows.Clear()
            xRow = 0
            CurrCmd.CommandText = "Select * FROM TagBills_Trn WHERE Cno=? "
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@Cno", txtControlNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                Do While CurrDr.Read = True
                    xBillCno = CurrDr.Item("Tag_BillCno").ToString
                    xAmount = Val(CurrDr.Item("Tag_Amount").ToString)
                    DelGrid.Rows.Add()
                    DelGrid.Item(0, xRow).Value = xBillCno
                    DelGrid.Item(1, xRow).Value = xAmount
                    xRow += 1
                Loop
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd.CommandText = "Delete FROM TagBills_Trn WHERE Cno=? "
                ' The @Cno parameter added for the select is reused here.
                CurrCmd.ExecuteNonQuery()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If
            '-------------CONSOLIDATE TRN-----------------------------------------
            For iRow = 0 To DelGrid.Rows.Count - 1
                xBillCno = DelGrid.Item(0, iRow).Value
                xAmount = Val(DelGrid.Item(1, iRow).Value)
                CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]-? Where Cno=?"
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@Amount", xAmount)
                CurrCmd.Parameters.AddWithValue("@Cno", If(xBillCno, ""))
                CurrCmd.ExecuteNonQuery()
            Next

            '-------------------------------------------
            CurrTrans.Commit()
            For Each xLcode In xLcodes
                CorrectLedgerBalance(xLcode)
            Next
            CurrConn.Close()
            MsgBox("Voucher Deleted.")

        Catch ex As Exception
            ' Any failure in the steps is shown to the user and then a rollback is tried. A failed
            ' rollback shows its own message instead of being raised to the caller.
            MessageBox.Show(ex.Message)
            Try
                CurrTrans.Rollback()
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        Try
            ' On Enter the text is converted through ConvertDate, and the box then shows
            ' ReturnDate. The date is accepted only when xValidDate is a date between FinStart and
            ' FinEnd inclusive; only then does focus move to txtAmount.
            If e.KeyChar = Chr(13) Then
                ConvertDate(txtVoucherDate.Text)
                txtVoucherDate.Text = ReturnDate
                ' In this single-line If, the message, the refocus and Exit Sub all belong to the
                ' Else part, so they run only for an invalid date.
                If IsDate(xValidDate) Then dtpVoucherDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtVoucherDate.Focus() : Exit Sub
                If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then MsgBox("Crossing Financial Year Limitations. Please Check?") : Exit Sub
                txtAmount.Focus()
            End If
            ' Esc sends focus back to the ledger code box.
            If e.KeyChar = Chr(27) Then txtLCode.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' cRow and cCol record the cell just entered; KeyPress and KeyUp read them later.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If e.KeyChar = Chr(13) Then
            ' cRow steps back to the row above the last entered cell (it stays 0 on the first
            ' row), and the rest of the handler treats that row as the edited one.
            If cRow > 0 Then cRow -= 1
            ' A check runs only for column 6 on a row whose column 2 is filled. If the adjusted
            ' total then exceeds the voucher amount, for example 1200 against 1000, that entry is
            ' set to 0 and the cursor stays on it.
            If cCol = 6 And Grid.Item(2, cRow).Value <> "" Then
                AmountChecking()
                Dim xOver As Boolean = Val(txtAdjustedAmt.Text) > Val(txtAmount.Text)
                If xOver Then
                    Grid.Item(6, cRow).Value = 0
                    Grid.CurrentCell = Grid.Item(6, cRow)
                End If
                AmountAdjustment()
                GenerateNarration()
                ' The cursor moves down to the next row's column 6 only when the entry was
                ' accepted and such a row exists.
                If Not xOver And cRow + 1 < Grid.RowCount Then Grid.CurrentCell = Grid.Item(6, cRow + 1)
            Else
                txtNarration.Focus()
            End If
            ' Column 9 is recalculated on every Enter as column 5 minus columns 6 and 7. For
            ' example, 1000 − (600 + 50) = 350.
            Grid.Item(9, cRow).Value = Val(Grid.Item(5, cRow).Value) - (Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value))
        End If
        If e.KeyChar = Chr(27) Then txtNarration.Focus()
    End Sub

    Private Sub txtNarration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNarration.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The narration is copied to the clipboard only when Flag is 1 and the text is not
            ' empty.
            If Flag = 1 And txtNarration.Text <> "" Then Clipboard.SetText(txtNarration.Text)
            cmdSave.Focus()
        End If
    End Sub

    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        Try
            ' Uses the same column 9 formula for the row above cRow. Errors are swallowed, which
            ' also covers cRow = 0, where index -1 fails.
            Grid.Item(9, cRow - 1).Value = Val(Grid.Item(5, cRow - 1).Value) - (Val(Grid.Item(6, cRow - 1).Value) + Val(Grid.Item(7, cRow - 1).Value))
        Catch ex As Exception
        End Try
        If e.KeyData = Keys.Tab Then txtNarration.Focus()
    End Sub

    Private Sub Grid_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellLeave
        ' Totals are recalculated each time any grid cell loses focus.
        AmountAdjustment()
    End Sub

    ''' <summary>
    ''' Rebuilds Cn_Amtpay for one party's sale and purchase invoices. It first sets them to zero,
    ''' then adds back every amount tagged to them in Tagbills_Trn. For example, tags of 300 and 200
    ''' on the same bill leave it at 500.
    ''' </summary>
    Private Sub CorrectPendingStat(ByVal xLedgerCode As String)
        Dim xInv As String
        Dim Tpay As Double
        Dim cCode As String
        Dim bCode As String
        Dim PName As String = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        cCode = xLedgerCode
        strSQL = "Select Pr_Code,Pr_Name,Pr_ObalDr,Pr_ObalCr From Party_Detail Where Pr_Code=? "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("@Pr_Code", If(cCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        Dim rw As Integer
        Dim xR As Double
        Dim td As Integer
        Try
            ' The code assumes the party row exists; if it does not, reading the item throws and
            ' the outer handler shows the message.
            CurrDr.Read()
            Dim OBalDr As Double = Val(CurrDr.Item("Pr_ObalDr").ToString)
            Dim OBalCr As Double = Val(CurrDr.Item("Pr_ObalCr").ToString)
            If Not CurrDr.IsClosed Then CurrDr.Close()
            If OBalDr = 0 Then
                xR = OBalCr
            Else
                xR = OBalDr
            End If

            ' All of this party's invoice paid amounts are reset to zero before the tags are added
            ' again.
            strSQL = "UPDATE Consolidate_Trn SET Cn_Amtpay=0 WHERE (VType='SALE INVOICE' OR VType='PURCHASE INVOICE') And Pr_Code=?"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", If(cCode, ""))
            CurrCmd.ExecuteNonQuery()

            Dim ds As New DataSet
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSQL, CurrConn)
            Dim cmd As OleDbCommandBuilder = New OleDbCommandBuilder(da)
            Dim xBs As BindingSource                'BindingSource Variable Declaration

            ' The tags are read in voucher date and then voucher number order and bound to dgv2,
            ' whose rows are then read back.
            strSQL = "Select Tag_BillCno,Tag_Amount FROM Tagbills_Trn Where Pr_Code=? Order By VchrDt,VchrNo"
            da = New OleDbDataAdapter(strSQL, CurrConn)
            da.SelectCommand.Parameters.AddWithValue("@Pr_Code", If(cCode, ""))
            ds = New DataSet
            cmd = New OleDbCommandBuilder(da)
            ds.Clear()
            da.FillSchema(ds, SchemaType.Source, "Tagbills_Trn")
            da.Fill(ds, "Tagbills_Trn")
            xBs = New BindingSource
            xBs.DataMember = "Tagbills_Trn"
            xBs.DataSource = ds
            dgv2.DataSource = xBs
            Try
                For rw = 0 To dgv2.RowCount - 1
                    ' Column 0 holds Tag_BillCno and column 1 holds Tag_Amount, following the
                    ' select list.
                    xInv = dgv2.Item(0, rw).Value
                    bCode = dgv2.Item(0, rw).Value
                    Tpay = Val(dgv2.Item(1, rw).Value)
                    strSQL = "UPDATE Consolidate_Trn SET [Cn_Amtpay]=[Cn_Amtpay] + ?  WHERE Cno=?"
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Amount", Tpay)
                    CurrCmd.Parameters.AddWithValue("@Cno", If(bCode, ""))
                    CurrCmd.ExecuteNonQuery()
                Next
            Catch ex As Exception
                ' An error in the update loop goes on to the outer handler, which closes the
                ' reader if it is still open and shows the message together with the party code.
                Throw
            End Try
        Catch ex As Exception
            If Not CurrDr.IsClosed Then CurrDr.Close()
            MessageBox.Show(ex.Message & "  " & cCode & "  " & PName & "  " & Str(td))
        End Try
    End Sub

    Private Sub txtNarration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.Leave
        Try
            ' Every time the narration box loses focus its text goes to the clipboard, and any
            ' clipboard failure is ignored.
            Clipboard.SetText(txtNarration.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtVoucherDate_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVoucherDate.TextChanged
        ' Conversion is tried only when the text is exactly 10 characters long, so partly typed
        ' dates are skipped.
        If Len(txtVoucherDate.Text) <> 10 Then Exit Sub
        Try
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            ' CDate throws when xValidDate is not a date; the handler then clears the box and sets
            ' focus on it for re-entry.
            dtpVoucherDate.Value = CDate(xValidDate)
        Catch ex As Exception
            MsgBox("Date not in correct format.")
            txtVoucherDate.Clear()
            txtVoucherDate.Focus()
        End Try
    End Sub

    Private Sub cboCashName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCashName.SelectedIndexChanged
        Dim xCrAmt As Double
        Dim xDrAmt As Double

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The cash account is looked up by its displayed name, and only the first matching row is
        ' used.
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas Where Pr_Name=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Pr_Name", cboCashName.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtCashCode.Text = CurrDr.Item("Pr_Code").ToString
            xDrAmt = Math.Round(Val(CurrDr.Item("Pr_CAmtDr").ToString), 2)
            xCrAmt = Math.Round(Val(CurrDr.Item("Pr_CAmtCr").ToString), 2)
            ' If both amounts are positive, CR wins. If both are 0, PCbal shows 0. For example,
            ' Dr 1234.567 shows as "1234.57 DR".
            PCbal = "0"
            If xDrAmt > 0 Then PCbal = xDrAmt.ToString & " DR"
            If xCrAmt > 0 Then PCbal = xCrAmt.ToString & " CR"
            lblCashBal.Text = PCbal
        End If
        ' The reader is closed whether or not a row was found; when none is found, txtCashCode and
        ' lblCashBal keep their old values.
        CurrDr.Close()
    End Sub

End Class
