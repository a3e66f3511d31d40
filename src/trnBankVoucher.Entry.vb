' Handles entry and deletion of a bank cheque voucher on a form. Pressing Enter in each field
' checks it and moves focus on: party code, voucher date, amount, cheque number, cheque date,
' bank, paying bank, then the bill grid. A found party has its balance loaded by PartyValue, and
' ShowBill then lists that party's sale or purchase invoices. AmountChecking spreads the
' unallocated voucher amount over a grid row, and GenerateNarration builds the narration from rows
' given a current amount. DeleteData cancels a voucher and reverses its ledger and tag rows in one
' transaction. All methods share the form-level CurrConn, CurrCmd and CurrDr fields and reassign
' them freely.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Management
Partial Public Class trnBankVoucher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the bill grid for the party in txtLCode. Columns: 0 type, 1 bill number, 2 date, 3
    ''' net, 4 paid, 5 balance, 6 current amount, 7 discount, 8 running balance, 10 financial year,
    ''' 11 earlier tag plus discount, 12 Cno, 13 Vtype. Column 9 is filled later by AmountChecking.
    ''' </summary>
    Private Sub ShowBill()
        Grid.Rows.Clear()
        Try
            ' The connection may have been closed by DeleteData, so it is reopened here before any
            ' command runs.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            cRow = 0

            ' Receipts are matched against sale invoices for the current company only. Payments
            ' are matched against purchase invoices with no company filter. Cancelled invoices
            ' (Cn_Canc 'Y') are skipped in both cases.
            If cVtype = "CHEQUE RECEIVED" Then
                ' OleDb binds ? placeholders by position, so the order of the AddWithValue calls
                ' below must follow the order of the ? marks. The parameter names are ignored.
                CurrCmd = New OleDb.OleDbCommand("Select * from Consolidate_Trn Where Pr_Code=? And  Vtype='SALE INVOICE' And Cn_Canc<>'Y' And  Company_Code=?  Order by Vchrdt,VchrNo", CurrConn)
                CurrCmd.Parameters.AddWithValue("@PrCode", txtLCode.Text)
                ' Appending "" turns a Nothing CompCode into an empty string, so the parameter
                ' always gets a value.
                CurrCmd.Parameters.AddWithValue("@CompCode", CompCode & "")
            ElseIf cVtype = "CHEQUE PAYMENT" Then
                CurrCmd = New OleDb.OleDbCommand("Select * from Consolidate_Trn Where Pr_Code=? And  Vtype='PURCHASE INVOICE' And Cn_Canc<>'Y'  Order by Vchrdt,VchrNo", CurrConn)
                CurrCmd.Parameters.AddWithValue("@PrCode", txtLCode.Text)
            End If

            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows Then
                Dim NCnAmt, CnPay, PBal, NAmt As Double
                Dim SBal As Double = 0
                Do While CurrDr.Read()

                    CnPay = Val(CurrDr.Item("Cn_Net").ToString)
                    NCnAmt = Val(CurrDr.Item("Cn_Amtpay").ToString) 'Entry Amount
                    ' Balance still owed on the invoice, rounded to cents. For example, Cn_Net
                    ' 1000 and Cn_Amtpay 400 give 600.
                    PBal = Math.Round(CnPay - NCnAmt, 2) 'Party Balance

                    ' With Flag 1 only invoices that still owe something are listed. Flag 2 also
                    ' checks each invoice for a tag under this voucher number and type.
                    If Flag = 1 And PBal > 0 Then
                        Grid.Rows.Add()
                        OldCno = CurrDr.Item("Cno").ToString
                        Grid.Item(0, cRow).Value = CurrDr.Item("Invoice_type").ToString
                        Grid.Item(1, cRow).Value = CurrDr.Item("Vchrno")
                        Grid.Item(2, cRow).Value = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")

                        ' SBal sums the balances of the listed rows only, giving column 8 as a
                        ' running total. Balances 600 then 250 show as 600 and 850.
                        SBal = SBal + (CnPay - NCnAmt)
                        Grid.Item(3, cRow).Value = CurrDr.Item("Cn_net")
                        NAmt = Val(CurrDr.Item("Cn_Amtpay").ToString)
                        Grid.Item(4, cRow).Value = Math.Round(NAmt, 2)
                        ' Computed from the grid cells just written, so it equals PBal.
                        Grid.Item(5, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(4, cRow).Value), 2)
                        Grid.Item(6, cRow).Value = 0
                        Grid.Item(7, cRow).Value = 0
                        Grid.Item(8, cRow).Value = Math.Round(SBal, 2)
                        Grid.Item(10, cRow).Value = CurrDr.Item("Fin_yr").ToString
                        Grid.Item(12, cRow).Value = CurrDr("Cno").ToString
                        Grid.Item(13, cRow).Value = CurrDr("Vtype").ToString
                        cRow = cRow + 1
                    Else
                        If (Flag = 2) Then

                            OldCno = CurrDr.Item("Cno").ToString

                            ' CurrCmd is replaced while CurrDr is still reading. The open reader
                            ' keeps working because it was already created from the earlier
                            ' command.
                            CurrCmd = New OleDb.OleDbCommand("Select * from TagBills_Trn Where Tag_BillCno=? And  Vchrno=? And VType=? ", CurrConn)
                            CurrCmd.Parameters.AddWithValue("@TagBillCno", OldCno)
                            CurrCmd.Parameters.AddWithValue("@Vchrno", txtVoucherNo.Text)
                            CurrCmd.Parameters.AddWithValue("@VType", cVtype)
                            dr1 = CurrCmd.ExecuteReader

                            If dr1.HasRows Then
                                dr1.Read()
                                Grid.Rows.Add()
                                ' Adds this voucher's earlier tag back onto the balance, so the
                                ' row shows the position before this voucher. Example: net 1000,
                                ' Cn_Amtpay 700, tag 300 and discount 20 give PBal 300, OldTagAmt
                                ' 600, column 5 = 620 and column 4 = 380.
                                Dim OldTagAmt As Double = Val(dr1.Item("Tag_Amount").ToString) + PBal

                                Grid.Item(0, cRow).Value = CurrDr.Item("Invoice_type").ToString
                                Grid.Item(1, cRow).Value = CurrDr.Item("Vchrno")
                                Grid.Item(2, cRow).Value = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")

                                ' The running total still adds PBal, not the restored column 5
                                ' value, so column 8 excludes the added-back tag.
                                SBal = SBal + (CnPay - NCnAmt)
                                Grid.Item(3, cRow).Value = CurrDr.Item("Cn_net").ToString

                                Grid.Item(6, cRow).Value = Val(dr1.Item("Tag_Amount").ToString)
                                Grid.Item(7, cRow).Value = Val(dr1.Item("Tag_Discount").ToString)
                                Grid.Item(5, cRow).Value = Math.Round(OldTagAmt + Val(Grid.Item(7, cRow).Value), 2)
                                Grid.Item(4, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(5, cRow).Value), 2)
                                Grid.Item(8, cRow).Value = Math.Round(SBal, 2)
                                Grid.Item(10, cRow).Value = CurrDr.Item("Fin_yr").ToString
                                ' Keeps the earlier tag amount plus discount for this row, apart
                                ' from the editable columns 6 and 7.
                                Grid.Item(11, cRow).Value = Val(dr1.Item("Tag_Amount").ToString) + Val(dr1.Item("Tag_Discount").ToString)
                                Grid.Item(12, cRow).Value = CurrDr("Cno").ToString
                                Grid.Item(13, cRow).Value = CurrDr("Vtype").ToString
                                cRow = cRow + 1
                            ElseIf PBal > 0 Then
                                Grid.Rows.Add()
                                Grid.Item(0, cRow).Value = CurrDr.Item("Invoice_type").ToString
                                Grid.Item(1, cRow).Value = CurrDr.Item("Vchrno").ToString
                                Grid.Item(2, cRow).Value = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
                                SBal = SBal + (CnPay - NCnAmt)
                                Grid.Item(3, cRow).Value = CurrDr.Item("Cn_net").ToString
                                Grid.Item(4, cRow).Value = CurrDr.Item("Cn_Amtpay").ToString
                                Grid.Item(5, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(4, cRow).Value), 2)
                                Grid.Item(6, cRow).Value = 0
                                Grid.Item(7, cRow).Value = 0
                                Grid.Item(8, cRow).Value = Math.Round(SBal, 2)
                                Grid.Item(10, cRow).Value = CurrDr.Item("Fin_yr").ToString
                                Grid.Item(12, cRow).Value = CurrDr("Cno").ToString
                                Grid.Item(13, cRow).Value = CurrDr("Vtype").ToString
                                cRow = cRow + 1
                            End If
                            ' Only the Flag 2 path sets the grid read-only.
                            Grid.ReadOnly = True
                            If Not dr1.IsClosed Then dr1.Close()
                        End If
                    End If
                Loop
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        Finally
            ' Closes any reader left open when an exception skipped the normal Close calls.
            If dr1 IsNot Nothing AndAlso Not dr1.IsClosed Then dr1.Close()
            If CurrDr IsNot Nothing AndAlso Not CurrDr.IsClosed Then CurrDr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter with an empty code opens the masParty dialog with ProcedureName set to "PHELP", then
    ''' takes LCode as the party code. Escape clears the party labels and goes back to the voucher
    ''' number.
    ''' </summary>
    Private Sub txtLCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try
            If e.KeyChar = Chr(13) Then

                If txtLCode.Text = "" Then
                    ProcedureName = "PHELP"
                    Using l = New masParty
                        l.ShowDialog()
                    End Using
                    txtLCode.Text = LCode
                    ProcedureName = ""
                End If
                PartyValue()
                ' PartyValue sets BtoB to "Y" only when the party is found. For an unknown code,
                ' the value left from before decides whether bills are listed.
                If BtoB = "Y" Then
                    ShowBill()
                Else
                    Grid.Rows.Clear()
                End If
                txtVoucherDate.Focus()
            End If
            If Asc(e.KeyChar) = 27 Then
                txtLCode.Clear()
                LblPrName.Text = ""
                LblAddress.Text = ""
                txtVoucherNo.Focus()
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up txtLCode in Party_Detail and fills the name, address, group and closing-balance
    ''' label. An unknown code clears the box, sets SaveFlag to "NO" and returns focus for another
    ''' try.
    ''' </summary>
    Private Sub PartyValue()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Detail WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", txtLCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            txtLCode.Text = CurrDr("Pr_Code")
            LblPrName.Text = CurrDr("Pr_Name")
            LblAddress.Text = CurrDr("PR_Address")
            ' Empty or non-numeric balance fields read as 0 through Val, so they never add a DR or
            ' CR suffix.
            drBal = Math.Round(Val(CurrDr("Pr_CAmtDr").ToString), 2)
            CrBal = Math.Round(Val(CurrDr("Pr_CAmtCr").ToString), 2)
            GrpCode = CurrDr("Grp_Code").ToString
            ' When both balances are positive, CR wins because it is set last. When neither is
            ' positive, pCbal is blank.
            pCbal = ""
            If drBal > 0 Then pCbal = drBal.ToString + " DR"
            If CrBal > 0 Then pCbal = CrBal.ToString + " CR"

            lblCBal.Text = pCbal

            BtoB = "Y"
            If Not CurrDr.IsClosed Then CurrDr.Close()

        Else
            ' The reader is closed before the message box opens, so it is not left open while the
            ' dialog waits.
            If Not CurrDr.IsClosed Then CurrDr.Close()
            MessageBox.Show("No Code Exist")
            SaveFlag = "NO"
            txtLCode.Clear()
            txtLCode.Focus()
        End If
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Try

            ' An empty box becomes "0" and focus stays put. A second Enter then hits the zero
            ' check, so a positive amount is required before moving on to the cheque number.
            If e.KeyChar = Chr(13) Then
                If txtAmount.Text = "" Then
                    txtAmount.Text = 0
                ElseIf Val(txtAmount.Text) <= 0 Then
                    MessageBox.Show("Amount Can Not be Zero")
                    txtAmount.Clear()
                    txtAmount.Focus()
                Else
                    txtChqNo.Focus()
                End If
            End If
            ' Escape clears the amount and steps back to the voucher date.
            If Asc(e.KeyChar) = 27 Then
                txtAmount.Clear()
                txtVoucherDate.Focus()
            End If
        Catch Ex As Exception
        End Try


    End Sub
    Private Sub txtChqNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChqNo.KeyPress
        Try
            ' Enter moves on only when a cheque number has been typed; an empty box shows a prompt
            ' and keeps focus.
            If e.KeyChar = Chr(13) Then
                If txtChqNo.Text = "" Then
                    MessageBox.Show("Enter Cheque No.")
                    txtChqNo.Focus()
                    Exit Sub
                End If

                If txtChqNo.Text <> "" Then
                    txtChqDate.Focus()
                End If
            End If

            If Asc(e.KeyChar) = 27 Then
                txtChqNo.Clear()
                txtAmount.Focus()
            End If
        Catch Ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' ConvertDate is called for its effect on ReturnDate and xValidDate, which are read just after
    ''' it. The reformatted text goes back into the box, and only a valid date updates the picker
    ''' and moves on to the bank.
    ''' </summary>
    Private Sub txtChqDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChqDate.KeyPress

        If e.KeyChar = Chr(13) Then
            ConvertDate(txtChqDate.Text)
            txtChqDate.Text = ReturnDate

            If IsDate(xValidDate) Then dtpChqDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtChqDate.Focus() : Exit Sub
            cboBankName.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Looks up the typed bank name as a party and copies its code and name. OldBank also keeps the
    ''' name. An unmatched name leaves the earlier bank code in place, and focus still moves on.
    ''' </summary>
    Private Sub cboBankName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBankName.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Detail WHERE Pr_Name=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@PrName", cboBankName.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtBankCode.Text = CurrDr("Pr_Code").ToString
                    txtBankName.Text = CurrDr("Pr_Name").ToString
                    OldBank = CurrDr("Pr_Name").ToString
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()
                txtPBank.Focus()
            End If
            If Asc(e.KeyChar) = 27 Then
                txtChqDate.Focus()

            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' An empty paying-bank box is stored as "-". Focus then goes to the current-amount cell of the
    ''' first grid row; with an empty grid, Grid.Item(6, 0) throws and its message is shown.
    ''' </summary>
    Private Sub txtPBank_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPBank.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                If txtPBank.Text = "" Then txtPBank.Text = "-"
                Grid.Focus()
                Grid.CurrentCell = Grid.Item(6, 0)
            End If
            If Asc(e.KeyChar) = 27 Then
                txtPBank.Clear()
                cboBankName.Focus()
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same name lookup as in cboBankName_KeyPress, but without setting OldBank or moving focus.
    ''' </summary>
    Private Sub BankCode()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Detail WHERE Pr_Name=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrName", cboBankName.Text)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            txtBankCode.Text = CurrDr("Pr_Code")
            txtBankName.Text = CurrDr("Pr_Name")
            If Not CurrDr.IsClosed Then CurrDr.Close()
        End If
    End Sub


    ''' <summary>
    ''' "dd/MM/yyyy" text is exactly 10 characters long, so the picker is updated only once a full
    ''' date has been typed. The string is converted to a date when assigned.
    ''' </summary>
    Private Sub txtVoucherDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Len(txtVoucherDate.Text) = 10 Then
            dtpVoucherDate.Value = txtVoucherDate.Text
        End If
    End Sub

    ''' <summary>
    ''' Writes the picker value back as dd/MM/yyyy text. Together with the text handlers, this keeps
    ''' the text box and the picker in step.
    ''' </summary>
    Private Sub dtpInvDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub dtpchequedate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpChqDate.ValueChanged
        txtChqDate.Text = Format(dtpChqDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' The voucher date must fall between FinStart and FinEnd. An out-of-range date shows a warning
    ''' and keeps focus instead of moving on to the amount.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                ConvertDate(txtVoucherDate.Text)
                txtVoucherDate.Text = ReturnDate

                If IsDate(xValidDate) Then dtpVoucherDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtVoucherDate.Focus() : Exit Sub
                If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
                    MsgBox("Crossing Financial Year Limitations. Please Check?") : Exit Sub
                End If
                txtAmount.Focus()
            End If
            If Asc(e.KeyChar) = 27 Then
                txtLCode.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works on grid row cRow, a shared field, and fills column 6 when it is 0. AdjAmount is the
    ''' part of the voucher not yet allocated. Example: amount 5000, adjusted 3000 gives 2000. A row
    ''' balance of 1500 then gets 1500, while a balance of 2500 gets 2000.
    ''' </summary>
    Private Sub AmountChecking()
        Amount = 0
        TextAmount = 0
        Dim BilAmount As Double = 0
        Dim AdjAmount As Double
        If txtAdjustedAmt.Text = "" Then txtAdjustedAmt.Text = 0
        AdjAmount = Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)

        Dim Bal As Double
        Dim BillTotal As Double
        Dim CurAmt As Double
        Bal = Val(Grid.Item(5, cRow).Value)

        BillTotal = Val(Grid.Item(3, cRow).Value)
        CurAmt = Val(Grid.Item(6, cRow).Value)
        ' A current amount above the bill balance is rejected: the cell resets to 0 and becomes
        ' the current cell again.
        If CurAmt > Bal Then
            MsgBox("Current Amount is Greater Than Bill Balance", vbOKOnly)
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
        ' Column 9 holds what is left on the bill after this row's current amount and discount.
        ' For example, balance 1500, current 1000 and discount 50 leave 450.
        Grid.Item(9, cRow).Value = Val(Grid.Item(5, cRow).Value) - (Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value))
    End Sub

    ''' <summary>
    ''' Builds the narration from the voucher amount and the bill numbers of rows with a positive
    ''' current amount. Each number is preceded by a comma, so bills 12 and 15 add ",12,15".
    ''' </summary>
    Private Sub GenerateNarration()
        Narration1 = "Adst ChqNo-@" & txtAmount.Text & "AgstBNo- "
        TotalNarration = ""
        Dim I As Integer

        For I = 0 To Grid.RowCount - 1
            If Grid.Item(1, I).Value <> "" Then
                If Val(Grid.Item(6, I).Value) > 0 Then
                    ' For receipts the bill number goes through Val, which keeps only its leading
                    ' numeric part. Payments keep the text as it stands.
                    If cVtype = "CHEQUE RECEIVED" Then
                        Narration = Val(Grid.Item(1, I).Value)
                    Else
                        Narration = Grid.Item(1, I).Value
                    End If
                    TotalNarration = TotalNarration + "," & Narration
                End If
            End If
        Next
        txtNarration.Text = Narration1 + TotalNarration
    End Sub

    ''' <summary>
    ''' Reopens the connection from CurrString and works inside a ReadCommitted transaction. The
    ''' voucher's Consolidate_trn row is marked cancelled rather than deleted, which keeps it out of
    ''' ShowBill. Its ledger rows and bill tags are deleted, and each tagged invoice's paid amount
    ''' is reduced.
    ''' </summary>
    Private Sub DeleteData()
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try
            ' The single @Cno parameter serves every statement up to the tag updates, because each
            ' of them has just one ? for Cno.
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@Cno", txtControlNo.Text)
            CurrCmd.CommandText = "Select * from Consolidate_trn Where Cno=? "
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd.CommandText = "Update Consolidate_trn Set Cn_Canc='Y' Where Cno=? "
                CurrCmd.ExecuteNonQuery()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If

            Dim PCode As String
            Dim PCodes As New List(Of String)
            CurrCmd.CommandText = "Select * FROM Ledger_Trn WHERE Cno=? "
            CurrDr = CurrCmd.ExecuteReader
            If (CurrDr.HasRows = True) Then
                ' CorrectLedgerBalance runs once per ledger row, after the rows are deleted and the
                ' deletion committed. A party on two rows is passed twice.
                Do While CurrDr.Read

                    ' The party codes are collected before the ledger rows are deleted, since the
                    ' rows are gone once the delete runs.
                    PCodes.Add(CurrDr("Pr_Code"))
                Loop
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd.CommandText = "Delete FROM Ledger_Trn WHERE Cno=? "
                CurrCmd.ExecuteNonQuery()

            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If


            Dim DelgBillCno As String
            Dim DTagAmount As Double
            Dim DelgRow As Integer
            Dim DeleteGridCount As Integer
            DeleteGridCount = 0
            ' DelGrid holds the tag rows so the reader can be closed before the update commands
            ' reuse CurrCmd on the same connection.
            DelGrid.Rows.Clear()
            CurrCmd.CommandText = "Select * FROM TagBills_Trn WHERE Cno=? "
            CurrDr = CurrCmd.ExecuteReader
            If (CurrDr.HasRows = True) Then
                Do While CurrDr.Read
                    DelgBillCno = CurrDr("Tag_BillCno").ToString
                    DTagAmount = Val(CurrDr("Tag_Amount").ToString)
                    DelGrid.Rows.Add()
                    DelGrid.Item(0, DeleteGridCount).Value = DelgBillCno
                    DelGrid.Item(1, DeleteGridCount).Value = DTagAmount
                    DeleteGridCount = DeleteGridCount + 1
                Loop
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd.CommandText = "Delete FROM TagBills_Trn WHERE Cno=? "
                CurrCmd.ExecuteNonQuery()

            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If

            For DelgRow = 0 To DelGrid.Rows.Count - 1

                DelgBillCno = DelGrid.Item(0, DelgRow).Value
                DTagAmount = Val(DelGrid.Item(1, DelgRow).Value)
                ' Parameters are rebuilt for each bill, with the amount first and the Cno second,
                ' matching the order of the ? marks.
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@TagAmount", DTagAmount)
                CurrCmd.Parameters.AddWithValue("@BillCno", DelgBillCno & "")
                ' Lowers the invoice's Cn_Amtpay by the Tag_Amount, so ShowBill then reports that
                ' invoice's balance higher by the same amount.
                CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]-? Where Cno=?"
                CurrCmd.ExecuteNonQuery()

            Next

            CurrTrans.Commit()
            For Each PCode In PCodes
                CorrectLedgerBalance(PCode)
            Next

            CurrConn.Close()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
            Try
                ' Rollback undoes the uncommitted changes. If the error came after Commit, during
                ' CorrectLedgerBalance, Rollback itself throws and its message is shown as well.
                CurrTrans.Rollback()
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub

End Class
