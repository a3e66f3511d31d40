' Records a payment received against one bill. On load the form fills the bank list, proposes the
' next receipt number from ParamFile and, when the shared BillLedger flag is set, loads the bill
' named by LedgerCno. Save first looks up the chosen bank's code. Then, in one transaction, it
' writes or updates a consolidated receipt row, posts paired ledger rows for the cash part and for
' the cheque/card/wallet part, and adds the receipt total to the bill's paid amount. Every method
' reuses the shared CurrConn, CurrCmd, CurrDr and strSQL, so each reader is closed before the next
' command runs on the connection.
Imports System.Data
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip
Public Class trnBillWiseCashRecd
    ''' <summary>
    ''' Holds the receipt number while GetVchrNo works it out; no other method reads it.
    ''' </summary>
    Dim x As Integer
    ''' <summary>
    ''' The bill's Cno, copied from LedgerCno; cmdSave uses it to find the bill and raise its paid
    ''' amount. It is only set when BillLedger is True on load.
    ''' </summary>
    Dim xControlNo As String
    Private Sub trnBillWiseCashRecd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        dtpVchrDt.Format = DateTimePickerFormat.Custom
        dtpVchrDt.Value = Date.Now
        dtpVchrDt.CustomFormat = "dd/MM/yyyy"
        dtpInvDate.Format = DateTimePickerFormat.Custom
        dtpInvDate.Value = Date.Now
        dtpInvDate.CustomFormat = "dd/MM/yyyy"
        Call BindBank()
        Call GetVchrNo()
        ' When BillLedger is False, the invoice fields stay blank and xControlNo is never set.
        If BillLedger = True Then
            xControlNo = LedgerCno
            Call MoveFields()
        End If
        txtCash.Focus()
    End Sub
    Private Sub BindBank()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Dim BankAdp As OleDbDataAdapter
        Dim BankDs As DataSet
        ' Only parties in group '002' fill the bank list; the list shows Pr_Name, and cmdSave
        ' looks that name back up to get Pr_Code.
        BankAdp = New OleDbDataAdapter("SELECT Pr_Name FROM Party_Mas WHERE GRP_CODE='002' ORDER BY Pr_Name", CurrConn)
        BankDs = New DataSet
        BankAdp.Fill(BankDs, "Party_Mas")
        cmbBank.DataSource = BankDs.Tables("Party_Mas").DefaultView
        cmbBank.DisplayMember = "Pr_Name"
    End Sub
    Private Sub trnBillWiseCashRecd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clears the shared flag so a later opening of the form does not reload this bill unless
        ' the flag is set again.
        BillLedger = False
    End Sub
    Private Sub GetVchrNo()
        Try
            ' If ParamFile has no row for FinYear, x stays 1 and the proposed number becomes 2.
            x = 1
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDbCommand("SELECT CASH_RECNO as id from ParamFile WHERE Financial_Year='" & FinYear & "' ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                Try
                    ' A null CASH_RECNO counts as 0, and so does a value that fails to convert,
                    ' giving a first number of 000001.
                    x = IIf(IsDBNull(CurrDr("id")) = False, CurrDr("id"), 0)
                Catch ex As Exception
                    x = 0
                End Try
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            ' Worked example: a stored CASH_RECNO of 41 gives x = 42, shown as "000042".
            x = x + 1
            txtVchrNo.Text = x.ToString
            ' Prefixing six zeros and keeping the rightmost six pads the number to six digits; a
            ' number longer than six digits keeps only its last six.
            txtVchrNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVchrNo.Text), 6)
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub
    ''' <summary>
    ''' Reads the bill header from Cons_Party by Cno, then the phone from the first matching
    ''' Cash_Trn row. Each reader is closed before the next command because the shared connection
    ''' allows one open reader.
    ''' </summary>
    Private Sub MoveFields()
        xControlNo = LedgerCno
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        strSQL = "SELECT * FROM Cons_Party WHERE Cno=? "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", LedgerCno)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtInvoiceNo.Text = CurrDr("VchrNo").ToString
            ' DateValue keeps only the date part of the stored voucher date.
            dtpInvDate.Value = DateValue(CurrDr("Vchrdt"))
            txtInvAmount.Text = CurrDr("Cn_Net")
            txtPaidAmt.Text = CurrDr("Cn_AmtPay")
            txtCustomerName.Text = CurrDr("Cn_Person")
        End If
        CurrDr.Close()

        strSQL = "SELECT * FROM Cash_Trn WHERE Cno=? "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", LedgerCno)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtCustomerPhone.Text = CurrDr("PHONE")
        End If
        CurrDr.Close()
        ' Val turns non-numeric text into 0, so an invoice of 1500 with 600 paid shows a balance
        ' of 900.
        txtBalance.Text = Val(txtInvAmount.Text) - Val(txtPaidAmt.Text)
        txtCash.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim xDbAmount As Double
        Dim xCrAmount As Double
        Dim xSrNo As Integer
        Dim xVtype As String
        Dim XAmtPaid As Double
        Dim XCno As String
        Dim xCode As String = ""

        ' Worked example: 500 cash plus 250.5 card gives 750.5, rounded to two places. Val treats
        ' blank boxes as 0.
        Dim xTotAmt As Double = Math.Round(Val(txtCash.Text) + Val(txtCard.Text) + Val(txtChq.Text) + Val(txtWallet.Text), 2)

        ' A blank cheque number is stored as "-".
        If txtChqNo.Text = "" Then
            txtChqNo.Text = "-"
        End If
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' Turns the chosen bank name into its Pr_Code for CN_FORM; if no party matches, xCode
        ' stays empty.
        strSQL = "SELECT * FROM Party_Mas WHERE Pr_name=? "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cmbBank.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            xCode = CurrDr("Pr_Code")
        End If
        CurrDr.Close()
        ' Any cheque amount marks the whole voucher as CHEQUE RECEIVED, even when cash is also
        ' entered.
        If Val(txtChq.Text) > 0 Then
            xVtype = "CHEQUE RECEIVED"
        Else
            xVtype = "CASH RECEIVED"
        End If

        xSrNo = 1

        ' The control number is built from the year, company, "CS", the six-digit receipt number
        ' and "PAYOUT". Saving with a number that already exists therefore updates that row
        ' instead of inserting a new one.
        XCno = FinYear & CompCode & "CS" & txtVchrNo.Text & "PAYOUT"
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        ' The connection is closed and reopened so the transaction starts on a fresh connection.
        ' Each command after this carries CurrTrans, which OleDb requires while a transaction is
        ' pending.
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        Try
        ' CurrCmd is reused from the bank lookup. Parameters are cleared before each new text
        ' because OleDb binds "?" markers by position, not by name.
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        CurrCmd.Parameters.Clear()
        CurrCmd.CommandText = "Select * from Consolidate_trn Where Cno=?  And Fin_Yr='" & FinYear & "'"
        CurrCmd.Parameters.AddWithValue("?", XCno)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.Parameters.Clear()
            ' Parameter order must follow the "?" order: CN_FORM, CN_PERSON, CN_CHQNO, then Cno.
            CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE='" & CompCode & "',CDT='" & Date.Now & "',FIN_YR='" & FinYear & "',Vtype='" & xVtype & "',PR_CODE='CS',VCHRDT='" & dtpVchrDt.Value & "',CN_FORM=?,CN_NET=" & xTotAmt & ",Cn_Canc='N',CN_AMTPAY='" & xTotAmt & "',CN_NARR='bill wise payment receving',CN_PERSON=?,CN_CHQNO=?,Cn_Chqdt='" & dtpChqdt.Value & "',AuthorisedYN='Y',cn_dbcr='DR',Cn_CashRcv='N' Where Cno=? "
            CurrCmd.Parameters.AddWithValue("?", xCode)
            CurrCmd.Parameters.AddWithValue("?", cmbBank.Text)
            CurrCmd.Parameters.AddWithValue("?", txtChqNo.Text)
            CurrCmd.Parameters.AddWithValue("?", XCno)
            CurrCmd.ExecuteNonQuery()
        Else
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.Parameters.Clear()
            ' A new row is inserted with AuthorisedYN 'N', whereas the update path sets 'Y'.
            ' Parameters bind in order: CNO, VCHRNO, CN_FORM, CN_CHQNO, CN_PERSON.
            CurrCmd.CommandText = "insert Into Consolidate_Trn(COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,CN_CHQNO,CN_CHQDT,CN_PERSON,User_Id,AuthorisedYN,Cn_CashRcv) Values ('" & CompCode & "', ?, '" & Date.Now & "', '" & FinYear & "', '" & xVtype & "', 'CS', ?, '" & dtpVchrDt.Value & "', ?, '" & xTotAmt & "', 'DR','N', '" & xTotAmt & "', '-', ?, '" & dtpChqdt.Value & "', ?,'" & UserName & "','N','N')"
            CurrCmd.Parameters.AddWithValue("?", XCno)
            CurrCmd.Parameters.AddWithValue("?", txtVchrNo.Text)
            CurrCmd.Parameters.AddWithValue("?", xCode)
            CurrCmd.Parameters.AddWithValue("?", txtChqNo.Text)
            CurrCmd.Parameters.AddWithValue("?", cmbBank.Text)
            CurrCmd.ExecuteNonQuery()
            ' A new receipt's number goes back to CASH_RECNO, so the next receipt takes the one after it.
            CurrCmd.Parameters.Clear()
            ' The padded text, for example "000042", is stored; GetVchrNo reads it back and adds
            ' one.
            CurrCmd.CommandText = "Update ParamFile Set CASH_RECNO=? WHERE Company_Code=? And Financial_Year=?"
            CurrCmd.Parameters.AddWithValue("?", txtVchrNo.Text)
            CurrCmd.Parameters.AddWithValue("?", CompCode)
            CurrCmd.Parameters.AddWithValue("?", FinYear)
            CurrCmd.ExecuteNonQuery()
        End If

            'Cash
            If Val(txtCash.Text) > 0 Then
                ' The cash amount is posted as two rows: a credit to party 'CS' in group '005',
                ' then an equal debit to 'CASH' in group '001'. For example, 500 cash writes Cr
                ' 500 with Sr_No 1, then Dr 500 with Sr_No 2.
                xDbAmount = 0
                xCrAmount = Val(txtCash.Text)
                CurrCmd.Parameters.Clear()
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,AccNo,Ld_InvNo) VALUES ('" & CompCode & "', ?, '" & Date.Now.Date & "', '" & xVtype & "', '005', 'CS', ?, '" & dtpVchrDt.Value.Date & "', " & xDbAmount & ", " & xCrAmount & "," & xSrNo & ", 'CS','SALE INVOICE',?)"
                CurrCmd.Parameters.AddWithValue("?", XCno)
                CurrCmd.Parameters.AddWithValue("?", txtVchrNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtInvoiceNo.Text)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                ' xSrNo keeps counting into the next block, so cheque/card/wallet rows get Sr_No 3
                ' and 4 when cash was entered, otherwise 1 and 2.
                xSrNo = xSrNo + 1
                xDbAmount = Val(txtCash.Text)
                xCrAmount = 0
                CurrCmd.Parameters.Clear()
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,AccNo,Ld_InvNo) VALUES ('" & CompCode & "', ?, '" & Date.Now.Date & "', '" & xVtype & "', '001', 'CASH', ?, '" & dtpVchrDt.Value.Date & "', " & xDbAmount & ", " & xCrAmount & "," & xSrNo & ", 'CS','SALE INVOICE',? )"
                CurrCmd.Parameters.AddWithValue("?", XCno)
                CurrCmd.Parameters.AddWithValue("?", txtVchrNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtInvoiceNo.Text)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            End If

            'Cheque/card/wallet
            If Val(txtChq.Text) + Val(txtCard.Text) + Val(txtWallet.Text) > 0 Then
                xDbAmount = 0
                ' Cheque, card and wallet are summed into one pair of rows, with the debit posted
                ' to the same 'CASH' account as cash.
                xCrAmount = Val(txtChq.Text) + Val(txtCard.Text) + Val(txtWallet.Text)
                CurrCmd.Parameters.Clear()
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,AccNo,Ld_InvNo) VALUES ('" & CompCode & "', ?, '" & Date.Now.Date & "', '" & xVtype & "', '005', 'CS', ?, '" & dtpVchrDt.Value.Date & "', " & xDbAmount & ", " & xCrAmount & "," & xSrNo & ", 'CS','SALE INVOICE',?)"
                CurrCmd.Parameters.AddWithValue("?", XCno)
                CurrCmd.Parameters.AddWithValue("?", txtVchrNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtInvoiceNo.Text)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1

                xDbAmount = Val(txtChq.Text) + Val(txtCard.Text) + Val(txtWallet.Text)
                xCrAmount = 0
                CurrCmd.Parameters.Clear()
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,AccNo,Ld_InvNo) VALUES ('" & CompCode & "', ?, '" & Date.Now.Date & "', '" & xVtype & "', '001', 'CASH', ?, '" & dtpVchrDt.Value.Date & "', " & xDbAmount & ", " & xCrAmount & "," & xSrNo & ", 'CS','SALE INVOICE',? )"
                CurrCmd.Parameters.AddWithValue("?", XCno)
                CurrCmd.Parameters.AddWithValue("?", txtVchrNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtInvoiceNo.Text)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            End If

            CurrCmd.Parameters.Clear()
            strSQL = "SELECT * FROM Consolidate_Trn WHERE Cno=? "
            CurrCmd.CommandText = strSQL
            ' Uses the bill's xControlNo, not the receipt's XCno, so this step changes the bill
            ' being paid.
            CurrCmd.Parameters.AddWithValue("?", xControlNo)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' Worked example: a bill already paid 600, receiving 750.5, becomes 1350.5. If no
                ' bill row is found, XAmtPaid stays 0 and the update matches no row.
                XAmtPaid = Val(CurrDr("Cn_Amtpay").ToString)
                XAmtPaid = XAmtPaid + xTotAmt
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.Parameters.Clear()
            CurrCmd.CommandText = "Update Consolidate_Trn Set Cn_AmtPay=" & XAmtPaid & " WHERE Cno=?"
            CurrCmd.Parameters.AddWithValue("?", xControlNo)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Nothing is committed until every write succeeds; an exception anywhere rolls back
            ' all of them, including the ParamFile counter.
            CurrTrans.Commit()
            ' Save is disabled after a successful commit so the same receipt cannot be posted
            ' twice from this form.
            cmdSave.Enabled = False
            MsgBox("The Cash Recd has been saved.")
            CurrConn.Close()
        Catch ex As Exception
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
        ' The flag is cleared whether the save succeeded or failed.
        BillLedger = False
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        BillLedger = False
        Me.Close()
    End Sub

    Private Sub txtVchrNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVchrNo.KeyPress
        ' Enter moves focus through a fixed order: voucher no, date, cash, cheque, card, wallet,
        ' then the bank fields or Save.
        If e.KeyChar = Chr(13) Then
            dtpVchrDt.Focus()
        End If
    End Sub

    Private Sub dtpVchrDt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpVchrDt.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCash.Focus()
        End If
    End Sub

    Private Sub txtCash_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCash.KeyPress
        If e.KeyChar = Chr(13) Then
            txtChq.Focus()
        End If
    End Sub

    Private Sub txtChq_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChq.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCard.Focus()
        End If
    End Sub
    Private Sub txtCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress
        If e.KeyChar = Chr(13) Then
            txtWallet.Focus()
        End If
    End Sub

    Private Sub txtWallet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWallet.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The bank panel is shown only when a cheque amount is entered; otherwise Enter goes
            ' straight to Save.
            If Val(txtChq.Text) > 0 Then
                BankBox.Visible = True
                cmbBank.Focus()
            Else
                cmdSave.Focus()
            End If
        End If
    End Sub

    Private Sub cmbBank_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBank.KeyPress
        If e.KeyChar = Chr(13) Then
            txtChqNo.Focus()
        End If
    End Sub

    Private Sub txtChqNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChqNo.KeyPress
        If e.KeyChar = Chr(13) Then
            dtpChqdt.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the cheque date ends the bank fields and moves to Save.
    ''' </summary>
    Private Sub dtpChqdt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpChqdt.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub

End Class
