' Loads a party's open sale or purchase invoices into the grid of a cash received or cash payment
' voucher, fills in how much of the voucher goes to each bill, builds the narration from the bills
' used, and checks the entry before it is saved. Flag carries the mode (1 after Add, 2 after Edit,
' 3 once saved) and decides both how ShowBill fills the grid and what cmdSave does next. The grid
' row cursor cRow, the shared connection, command and the readers CurrDr and dr1, and SaveFlag are
' fields used across these methods. cmdSave sets SaveFlag to YES, lets CheckDataEntry turn it to
' NO, and only then calls SaveData.
Partial Public Class trnCashVoucher
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Grid columns used here: 0 type, 1 bill no, 2 date, 3 net, 4 paid, 5 balance, 6 current
    ''' amount, 7 discount, 8 running balance, 10 financial year, 11 tagged total, 12 Cno, 13
    ''' voucher type.
    ''' </summary>
    Private Sub ShowBill()

        Grid.Rows.Clear()

        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' cRow is a shared field, so it is reset to match the cleared grid before rows are
            ' written from index 0.
            cRow = 0

            If cVtype = "CASH RECEIVED" Then
                ' Sale invoices are limited to the current company; cancelled bills are left out,
                ' and ordering by date then number makes the running balance in column 8 build up
                ' in date order.
                CurrCmd = New OleDb.OleDbCommand("Select * from Consolidate_Trn Where Pr_Code=? And  Vtype='SALE INVOICE'And Cn_Canc<>'Y' And  Company_Code=?  Order by Vchrdt,VchrNo", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
                CurrCmd.Parameters.AddWithValue("?", CompCode & "")

            ElseIf cVtype = "CASH PAYMENT" Then
                CurrCmd = New OleDb.OleDbCommand("Select * from Consolidate_Trn Where Pr_Code=? And  Vtype='PURCHASE INVOICE' And Cn_Canc<>'Y'   Order by Vchrdt,VchrNo", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
            End If
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then

                Dim BillAmt As Double
                Dim Amt_Pay As Double
                Dim CurBalAmt As Double
                Dim CumulBal As Double

                Dim TagBillAmount As Double
                CumulBal = 0

                Do While CurrDr.Read


                    BillAmt = Val(CurrDr("Cn_Net").ToString)
                    Amt_Pay = Val(CurrDr("Cn_Amtpay").ToString)
                    ' Outstanding amount of the bill, for example net 1000 less paid 400 gives
                    ' 600.
                    CurBalAmt = Math.Round(BillAmt - Amt_Pay, 2)


                    ' In add mode only bills with a positive balance are listed; fully paid bills
                    ' are skipped and add nothing to the running balance.
                    If Flag = 1 And CurBalAmt > 0 Then


                        Grid.Rows.Add()
                        OldCno = CurrDr("Cno").ToString

                        Grid.Item(0, cRow).Value = CurrDr("Invoice_type").ToString
                        Grid.Item(1, cRow).Value = (CurrDr("Vchrno"))
                        Grid.Item(2, cRow).Value = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
                        ' Running total of open balances, for example bills of 600 and 250 give
                        ' 600 on the first row and 850 on the second.
                        CumulBal = CumulBal + BillAmt - Amt_Pay
                        Grid.Item(3, cRow).Value = (CurrDr("Cn_net"))
                        Grid.Item(4, cRow).Value = Math.Round(Val(CurrDr("Cn_Amtpay").ToString), 2)
                        Grid.Item(5, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(4, cRow).Value), 2)
                        ' Current amount and discount start at zero for a new voucher;
                        ' AmountChecking fills column 6 later.
                        Grid.Item(6, cRow).Value = 0
                        Grid.Item(7, cRow).Value = 0
                        Grid.Item(8, cRow).Value = Math.Round(CumulBal, 2)
                        Grid.Item(10, cRow).Value = CurrDr("Fin_yr").ToString                     'Fin_year
                        ' Cno in column 12 is used again by CheckDataEntry to find the bill in
                        ' Consolidate_Trn.
                        Grid.Item(12, cRow).Value = CurrDr("Cno").ToString         'Cno
                        Grid.Item(13, cRow).Value = CurrDr("Vtype").ToString

                        cRow = cRow + 1

                    ElseIf Flag = 2 Then


                        OldCno = CurrDr("Cno").ToString

                        ' Edit mode: looks for a tag row that links this bill to the voucher being
                        ' edited, matched on bill Cno, voucher number and voucher type.
                        CurrCmd = New OleDb.OleDbCommand("Select * from TagBills_Trn Where Tag_BillCno=? And  Vchrno=? And VType=? ", CurrConn)
                        CurrCmd.Parameters.AddWithValue("?", OldCno)
                        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                        CurrCmd.Parameters.AddWithValue("?", cVtype & "")
                        dr1 = CurrCmd.ExecuteReader
                        If dr1.HasRows Then

                            dr1.Read()
                            Grid.Rows.Add()
                            TagBillAmount = Val(dr1("Tag_Amount").ToString) + CurBalAmt

                            Grid.Item(0, cRow).Value = CurrDr("Invoice_type").ToString
                            Grid.Item(1, cRow).Value = CurrDr("Vchrno").ToString
                            Grid.Item(2, cRow).Value = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
                            CumulBal = CumulBal + BillAmt - Amt_Pay
                            Grid.Item(3, cRow).Value = CurrDr("Cn_net").ToString
                            Grid.Item(6, cRow).Value = Val(dr1("Tag_Amount").ToString)
                            Grid.Item(7, cRow).Value = Val(dr1("Tag_Discount").ToString)
                            ' The stored paid amount already includes this voucher's tag, so its
                            ' amount and discount are added back to the balance, and column 4
                            ' shows what was paid by other entries. For example net 1000, paid 700
                            ' of which 300 is this tag gives balance 600 and paid 400.
                            Grid.Item(5, cRow).Value = Math.Round(CurBalAmt + (Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value)), 2)
                            Grid.Item(4, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(5, cRow).Value), 2)
                            Grid.Item(8, cRow).Value = Math.Round(CumulBal, 2)
                            Grid.Item(10, cRow).Value = CurrDr("Fin_yr")                         'Fin_year
                            ' Column 11 keeps the tag's original amount plus discount for the
                            ' edited voucher.
                            Grid.Item(11, cRow).Value = Val(dr1("Tag_Amount").ToString) + Val(dr1("Tag_Discount").ToString)
                            Grid.Item(12, cRow).Value = CurrDr("Cno").ToString
                            Grid.Item(13, cRow).Value = CurrDr("Vtype").ToString
                            cRow = cRow + 1

                        Else

                            ' A bill with no tag for this voucher is shown only if it still has a
                            ' balance, as in add mode.
                            If CurBalAmt > 0 Then

                                Grid.Rows.Add()

                                Grid.Item(0, cRow).Value = CurrDr("Invoice_type").ToString
                                Grid.Item(1, cRow).Value = CurrDr("Vchrno").ToString
                                Grid.Item(2, cRow).Value = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
                                CumulBal = CumulBal + BillAmt - Amt_Pay
                                Grid.Item(3, cRow).Value = CurrDr("Cn_net").ToString
                                Grid.Item(4, cRow).Value = CurrDr("Cn_Amtpay").ToString
                                Grid.Item(5, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(4, cRow).Value), 2)
                                Grid.Item(6, cRow).Value = 0
                                Grid.Item(7, cRow).Value = 0
                                Grid.Item(8, cRow).Value = Math.Round(CumulBal, 2)
                                Grid.Item(10, cRow).Value = CurrDr("Fin_yr").ToString   'Fin_year
                                Grid.Item(12, cRow).Value = CurrDr("Cno").ToString 'cno
                                Grid.Item(13, cRow).Value = CurrDr("Vtype").ToString

                                cRow = cRow + 1
                            End If

                        End If

                        ' dr1 is closed for each bill so the next bill's tag lookup can open a new
                        ' reader.
                        If dr1.IsClosed = False Then dr1.Close()

                    End If

                Loop

                If CurrDr.IsClosed = False Then CurrDr.Close()

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            ' Readers are closed here even when an error stopped the loop; the grid then keeps the
            ' rows added so far.
            If CurrDr IsNot Nothing AndAlso CurrDr.IsClosed = False Then CurrDr.Close()
            If dr1 IsNot Nothing AndAlso dr1.IsClosed = False Then dr1.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Checks the current amount typed in row cRow against that bill's balance and, when it is
    ''' zero, fills it from the part of the voucher amount not yet adjusted.
    ''' </summary>
    Private Sub AmountChecking()

        Amount = 0
        TextAmount = 0

        Dim BillTotal As Double
        Dim Bal As Double
        Dim CurAmt As Double
        Dim AdjAmount As Double
        Dim CumulBal As Double
        CumulBal = 0

        ' An empty adjusted amount is treated as zero so the subtraction below works.
        If txtAdjustedAmt.Text = "" Then txtAdjustedAmt.Text = 0

        ' Voucher amount still free to adjust, for example amount 1000 with 600 already adjusted
        ' leaves 400.
        AdjAmount = (Val(txtAmount.Text) - Val(txtAdjustedAmt.Text))

        Bal = Val(Grid.Item(5, cRow).Value)
        BillTotal = Val(Grid.Item(3, cRow).Value)

        CurAmt = Val(Grid.Item(6, cRow).Value)

        ' An amount above the bill balance is rejected and reset to zero, for example 500 against
        ' a balance of 300.
        If CurAmt > Bal Then

            MsgBox("Current Amount is Greater Than Bill Balance")
            Grid.Item(6, cRow).Value = 0
            Grid.CurrentCell = Grid.Item(6, cRow)

        ElseIf CurAmt = 0 Then
            If AdjAmount > Bal Then
                Grid.Item(6, cRow).Value = Bal
            Else
                Grid.Item(6, cRow).Value = AdjAmount
            End If

        ElseIf Bal > AdjAmount And CurAmt = 0 Then

            Grid.Item(6, cRow).Value = AdjAmount
        End If

        ' Column 9 is the balance left after this voucher, for example 500 less current 400 and
        ' discount 0 gives 100.
        Grid.Item(9, cRow).Value = Val(Grid.Item(5, cRow).Value) - (Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value))

    End Sub

    ''' <summary>
    ''' Builds the narration from the fixed prefix and the bill numbers of every row that has a
    ''' positive current amount.
    ''' </summary>
    Private Sub GenerateNarration()


        Narration1 = "Adst Agst BNo- "
        TotalNarration = ""

        Dim i As Integer

        For i = 0 To Grid.RowCount - 1

            ' Rows without a bill number are skipped.
            If Grid.Item(1, i).Value <> "" Then

                If Val(Grid.Item(6, i).Value) > 0 Then
                    If cVtype = "CASH RECEIVED" Then
                        ' For receipts Val turns the bill number into a number, so leading zeros
                        ' are dropped, for example 000123 becomes 123.
                        Narration = Val(Grid.Item(1, i).Value)
                    Else
                        Narration = Grid.Item(1, i).Value
                    End If

                    ' Each number is added with a comma before it, so bills 12 and 15 give "Adst
                    ' Agst BNo- ,12,15".
                    TotalNarration = TotalNarration & "," & Narration

                Else
                End If

            Else

            End If
        Next

        txtNarration.Text = Narration1 & TotalNarration

    End Sub

    ''' <summary>
    ''' Starts a new voucher: Flag 1 makes ShowBill list only open bills.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        UserPower()
        PartyType = ""
        FilterCode = ""

        Flag = 1

        Clear()
        GetVchrNo()

        ' Today's date in dd/MM/yyyy is ten characters, which meets the length check in
        ' CheckDataEntry.
        If txtVoucherDate.Text = "" Then
            txtVoucherDate.Text = Now.ToString("dd/MM/yyyy")
        End If

        ' If the generated number equals OVno it is raised by one and padded to six digits, for
        ' example 000041 becomes 000042.
        If Val(OVno) = Val(txtVoucherNo.Text) Then
            txtVoucherNo.Text = Val(txtVoucherNo.Text) + 1

            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)

        End If

        ' The grid is editable while adding, and Edit stays disabled until the next add or save.
        Grid.ReadOnly = False
        cmdEdit.Enabled = False
        txtVoucherNo.Focus()

    End Sub

    Private Sub cmdAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdAdd.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Editing needs the CanModify right; Flag 2 makes ShowBill load the tags already saved for
    ''' this voucher.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        If CanModify <> "Y" Then
            MsgBox("You do not have the rights to modify. Call Administrator")
            Exit Sub

        End If

        Flag = 2

        txtAmount.ReadOnly = False
        txtLCode.Focus()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click


        ' Flag 3 marks a saved voucher, so a second save is refused.
        If Flag = 3 Then
            MsgBox("This Voucher is already been saved.")
            Exit Sub
        End If

        Try
            ' SaveFlag starts as YES; each failed check in CheckDataEntry can only set it to NO.
            SaveFlag = "YES"
            CheckDataEntry()

            If SaveFlag = "YES" Then
                SaveData()

                ' Only a save that leaves Flag at 3 goes on; otherwise focus stays on Save and the
                ' rest is skipped.
                If Flag = 3 Then
                    Clear()
                Else
                    cmdSave.Focus()
                    Exit Sub
                End If

            Else
                MsgBox("Nothing to Save Here")
                Exit Sub
            End If

            ' When the form was opened from the bill ledger it closes after one save and the flag
            ' is reset.
            If xBillLedger = True Then
                xBillLedger = False
                Me.Close()
                Exit Sub
            End If

            ' Otherwise the next voucher number is fetched and a new add starts at once.
            If Flag = 3 Then
                GetVchrNo()
                cmdAdd_Click(sender, e)
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub


    ''' <summary>
    ''' Runs every check without stopping early, so several messages can appear in one save; any
    ''' failure sets SaveFlag to NO.
    ''' </summary>
    Private Sub CheckDataEntry()

        Try


            If txtVoucherNo.Text = "" Then
                SaveFlag = "NO"
            End If

            If txtLCode.Text = "" Then
                SaveFlag = "NO"
            End If

            ' A blank amount blocks the save without a message; text that is not numeric shows
            ' one.
            If txtAmount.Text = "" Then
                SaveFlag = "NO"

            ElseIf IsNumeric(txtAmount.Text) Then

            Else
                MsgBox("Amount is Not in Correct Format")
                SaveFlag = "NO"
            End If

            ' This catches only the exact text 0.
            If txtAmount.Text = "0" Then
                SaveFlag = "NO"
            End If

            If txtVoucherDate.Text = "" Then
                SaveFlag = "NO"
            End If

            ' The date text must be at least ten characters, the length of dd/MM/yyyy.
            If txtVoucherDate.Text.Length < 10 Then
                SaveFlag = "NO"

            End If

            ' The date is taken from the date picker, not the text box, and must lie between
            ' FinStart and FinEnd.
            If DateValue(dtpVoucherDate.Value) < FinStart Or DateValue(dtpVoucherDate.Value) > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                SaveFlag = "NO"
            End If

            ' Keeps only the last 100 characters of the narration.
            txtNarration.Text = Microsoft.VisualBasic.Right(txtNarration.Text, 100)

            PartyValue()
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

            ' The cash account is looked up by its name to get its code into txtCashCode; an
            ' unknown name blocks the save.
            CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas Where Pr_Name=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", cboCashName.Text)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                txtCashCode.Text = CurrDr("Pr_Code").ToString

            Else
                MsgBox("Cash Name is Not Available")
                SaveFlag = "NO"
            End If
            CurrDr.Close()

            Dim i As Integer
            Dim BCode As String


            ' Every row with a nonzero current amount is checked against its invoice, found by
            ' bill number and Cno, and the invoice's party must match txtLCode. A row whose
            ' invoice is not found raises no message.
            For i = 0 To Grid.RowCount - 1

                If Val(Grid.Item(6, i).Value) = 0 Then
                Else

                    If cVtype = "CASH RECEIVED" Then

                        CurrCmd = New OleDb.OleDbCommand("Select * from Consolidate_Trn Where Vchrno=? And Vtype='SALE INVOICE'  And Cno=?", CurrConn)
                    Else
                        CurrCmd = New OleDb.OleDbCommand("Select * from Consolidate_Trn Where Vchrno=? And Vtype='PURCHASE INVOICE'  and cno=? ", CurrConn)

                    End If
                    CurrCmd.Parameters.AddWithValue("?", Convert.ToString(Grid.Item(1, i).Value))
                    CurrCmd.Parameters.AddWithValue("?", Convert.ToString(Grid.Item(12, i).Value))

                    dr1 = CurrCmd.ExecuteReader()

                    If dr1.HasRows Then
                        dr1.Read()

                        BCode = dr1("Pr_Code")
                        If txtLCode.Text = BCode Then
                        Else
                            MsgBox("BillNo " & Grid.Item(1, i).Value & " Not Matched for Party Bill")
                            SaveFlag = "NO"
                        End If
                    End If
                    dr1.Close()
                End If
            Next

            ' AmountAdjustment runs even when an earlier check has already set SaveFlag to NO.
            Call AmountAdjustment()

            ' After the adjustment step the narration is cut to its first 200 characters.
            If txtNarration.Text.Length > 200 Then
                txtNarration.Text = txtNarration.Text.Substring(0, 200)

            End If

        Catch ex As Exception
            ' Any error during the checks blocks the save and its message is shown.
            MessageBox.Show(ex.Message)
            SaveFlag = "NO"

        End Try

    End Sub

End Class
