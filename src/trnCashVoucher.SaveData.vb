Partial Public Class trnCashVoucher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the voucher on the form in one database transaction. Flag 1 is a new voucher and Flag
    ''' 2 is an edit of a loaded one. An edit first undoes the earlier save: it logs an audit row,
    ''' removes the old ledger and tag rows, and takes the old tagged amounts off each bill. Both
    ''' paths then write the voucher header, the cash and party ledger lines, an optional discount
    ''' pair and the bill tags. After the commit, balances are recomputed for every party in the new
    ''' ledger rows.
    ''' </summary>
    Private Sub SaveData()
        Dim TgAmt, Net, Adj, Disc, cAmt, cDisc As Double
        Dim TagBillDate As String
        Dim trans As String = ""
        ' This flag records whether the commit has happened, so the Catch block never rolls back a
        ' transaction that is already committed.
        Dim committed As Boolean = False
        ' The database strings use month-first order, while the form shows and parses day-first
        ' dd/MM/yyyy.
        VoucherDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        ' This is the part of the voucher not allocated to bills. For example, an amount of 1000
        ' with 750 adjusted gives 250.
        xTagedAmount = Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)
        ' Apostrophes are removed because the narration is placed inside single-quoted literals in
        ' the SQL text below, where an apostrophe would end the literal early.
        txtNarration.Text = Replace(txtNarration.Text, "'", "")
        ' Only a new voucher takes the next number. GetVchrNo reads the counter before the
        ' transaction starts, and the new value is written back to ParamFile later, inside the
        ' transaction.
        If Flag = 1 Then
            GetVchrNo()
        End If
        ' The connection is closed and reopened with CurrString, so the transaction begins on a
        ' fresh connection whatever state earlier readers left it in.
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If

        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        ' Every statement up to the Commit runs through CurrCmd on this transaction. One failure
        ' rolls back the audit row, the ledger lines, the tags and the counter update together.
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        ' CurrCmd must already exist, because it is the command last created on this form. Here it
        ' is only moved onto the new connection and transaction, and each later step reuses it by
        ' changing CommandText.
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        ' AT becomes AuthorisedYN on the header. A new voucher keeps "Y". An edit gets "N" only
        ' when ReqAutho is "Y".
        Dim AT As String = "Y"

        Dim Tcno, ContraName, ModifiedDate, ModifiedTime, Modifiedtime12, BillCno As String
        Dim TotalAmount, creditAmount As Double

        Dim CashCard As String

        ' The IPD mode, which the Load handler sets up for IPD cash receipts, is stored as "IPD"
        ' in Cash_Card. Every other entry is stored as "CASH".
        If ProcedureName = "IPD" Then
            CashCard = "IPD"
        Else
            CashCard = "CASH"
        End If

        If Flag = 2 Then
            If ReqAutho = "Y" Then
                AT = "N"
            Else
                AT = "Y"
            End If
        End If

        Try
            If Flag = 2 Then
                ' For example, a TimeOfDay string of "14:07:33.1234567" gives the ModifiedTime
                ' "14:07", the first five characters.
                ModifiedDate = String.Format("{0:MM/dd/yyyy}", DateTime.Today)
                Modifiedtime12 = DateTime.Now.TimeOfDay.ToString
                ModifiedTime = Modifiedtime12.Substring(0, 5)

                ' The audit row pairs xOldVAmt, the amount that MoveFields loaded, with the amount
                ' as typed now. Together they give the before and after of the edit.
                CurrCmd.CommandText = "INSERT INTO ModifyCons (Cno,Vtype,VDate,VchrNo,OldAmount,NewAmount,Modification_Date,Modification_Time,Modified_By) VALUES (?,?,?,?,?,?,?,?,?)"
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@Cno", txtControlNo.Text)
                CurrCmd.Parameters.AddWithValue("@Vtype", cVtype)
                CurrCmd.Parameters.AddWithValue("@VDate", VoucherDate)
                CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("@OldAmount", xOldVAmt)
                CurrCmd.Parameters.AddWithValue("@NewAmount", txtAmount.Text)
                CurrCmd.Parameters.AddWithValue("@ModDate", ModifiedDate)
                CurrCmd.Parameters.AddWithValue("@ModTime", ModifiedTime)
                CurrCmd.Parameters.AddWithValue("@ModBy", UserName)
                CurrCmd.ExecuteNonQuery()
                CurrCmd.Parameters.Clear()

                ' Each party that had a ledger line under this control number gets its balance
                ' recomputed first, and then all of that voucher's ledger rows are deleted. The
                ' new lines are inserted further down.
                CurrCmd.CommandText = "Select * FROM Ledger_Trn WHERE Cno='" & txtControlNo.Text & "' "

                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    Do While CurrDr.Read()
                        ContraName = CurrDr("Pr_Code").ToString
                        CorrectLedgerBalance(ContraName)
                    Loop
                    If CurrDr.IsClosed = False Then
                        CurrDr.Close()
                    End If

                    CurrCmd.CommandText = "Delete FROM Ledger_Trn WHERE Cno='" & txtControlNo.Text & "' "
                    CurrCmd.ExecuteNonQuery()
                Else
                    If CurrDr.IsClosed = False Then
                        CurrDr.Close()
                    End If
                End If
                ' The old tags are copied into DelGrid (bill control number, amount, discount)
                ' before they are deleted. Their amounts are still needed afterwards to reduce
                ' each bill's paid total.
                DelGrid.Rows.Clear()
                Dim Delgridcount As Integer = 0
                CurrCmd.CommandText = "Select * FROM TagBills_Trn WHERE Cno='" & txtControlNo.Text & "' "
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    Do While CurrDr.Read()
                        Tcno = CurrDr("Tag_BillCno").ToString
                        TotalAmount = Val(CurrDr("Tag_Amount").ToString)
                        cDisc = Val(CurrDr("Tag_Discount").ToString)
                        DelGrid.Rows.Add()
                        DelGrid.Item(0, Delgridcount).Value = Tcno
                        DelGrid.Item(1, Delgridcount).Value = TotalAmount
                        DelGrid.Item(2, Delgridcount).Value = cDisc
                        Delgridcount = Delgridcount + 1

                    Loop
                    If CurrDr.IsClosed = False Then
                        CurrDr.Close()
                    End If
                    CurrCmd.CommandText = "Delete FROM TagBills_Trn WHERE Cno='" & txtControlNo.Text & "' "
                    CurrCmd.ExecuteNonQuery()
                Else
                    If CurrDr.IsClosed = False Then
                        CurrDr.Close()
                    End If
                End If

                ' The cash account code is looked up again from the name in the combo box, so an
                ' edit that switched cash accounts posts to the newly chosen one.
                CurrCmd.CommandText = "SELECT Pr_Code From Party_Detail Where Pr_Name=?"
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@PrName", cboCashName.Text)
                CurrDr = CurrCmd.ExecuteReader()
                CurrCmd.Parameters.Clear()
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtCashCode.Text = CurrDr("Pr_Code").ToString
                End If
                If CurrDr.IsClosed = False Then
                    CurrDr.Close()
                End If

                ' Each old tag is reversed on its bill. For example, a tag of 300 with a discount
                ' of 20 lowers the bill's Cn_Amtpay by 320.
                For cnt As Integer = 0 To DelGrid.Rows.Count - 2
                    Tcno = DelGrid.Item(0, cnt).Value
                    cAmt = Val(DelGrid.Item(1, cnt).Value)
                    cDisc = Val(DelGrid.Item(2, cnt).Value)
                    TotalAmount = cAmt + cDisc
                    CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]-'" & TotalAmount & "' Where Cno='" & Tcno & "'"
                    CurrCmd.ExecuteNonQuery()

                    'check if bill is tagged completely
                    CurrCmd.CommandText = "SELECT Cn_Net,Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & Tcno & "'"
                    CurrDr = CurrCmd.ExecuteReader()
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        ' A bill that still has a balance after the reversal is marked untagged. A
                        ' bill that stays fully paid keeps its flag.
                        If CurrDr("Cn_Net") - CurrDr("Cn_Amtpay") > 0 Then
                            If CurrDr.IsClosed = False Then
                                CurrDr.Close()
                            End If

                            CurrCmd.CommandText = "Update Consolidate_Trn set Tagged='N' Where Cno='" & Tcno & "'"
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                    If CurrDr.IsClosed = False Then
                        CurrDr.Close()
                    End If
                Next
            End If

            ' The number is padded to six digits again, saved in OVno, and written back as the
            ' ParamFile counter for this company and year. The next GetVchrNo then continues from
            ' it.
            If Flag = 1 Then
                txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
                OVno = txtVoucherNo.Text
                If cVtype = "CASH PAYMENT" Then
                    CurrCmd.CommandText = "Update ParamFile Set CASH_PAYNO='" & txtVoucherNo.Text & "' WHERE Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                    ' The control number joins the year, company, party code, voucher number and a
                    ' type suffix. For example, party "CS" and voucher "000042" end with
                    ' "CS000042CASHPAY". An edit keeps the control number it loaded, even if the
                    ' party has changed since.
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "CASHPAY"
                ElseIf cVtype = "CASH RECEIVED" Then
                    CurrCmd.CommandText = "Update ParamFile Set CASH_RECNO='" & txtVoucherNo.Text & "' WHERE Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "CASHREC"
                End If
            End If

            ' A voucher that reaches this point without a control number gets one built in the
            ' same way as a new voucher.
            If txtControlNo.Text = "" Then
                If cVtype = "CASH PAYMENT" Then
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "CASHPAY"
                ElseIf cVtype = "CASH RECEIVED" Then
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "CASHREC"
                End If
            End If
            ' trans names the current stage, and the Catch block adds it to the error message.
            trans = "Consolidate Trn"
            ' The header is updated if a row with this control number and year already exists, and
            ' inserted otherwise. The update leaves User_Id alone, so the creator recorded on
            ' insert is kept.
            CurrCmd.CommandText = "Select * from Consolidate_trn Where Cno='" & txtControlNo.Text & "'  And Fin_Yr='" & FinYear & "'"
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then

                If CurrDr.IsClosed = False Then
                    CurrDr.Close()
                End If

                If cVtype = "CASH PAYMENT" Then
                    ' A payment header is stored with cn_dbcr 'DR' and a receipt header with 'CR'.
                    ' Cn_Amtpay holds the amount allocated to bills, and Cn_Canc is reset to 'N'.
                    CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE='" & CompCode & "',CDT='" & CurrDate & "',FIN_YR='" & FinYear & "',Vtype='" & cVtype & "',PR_CODE='" & txtLCode.Text & "',VCHRDT='" & VoucherDate & "',CN_FORM='" & txtCashCode.Text & "',CN_NET='" & txtAmount.Text & "',Cn_Canc='N',CN_AMTPAY='" & Val(txtAdjustedAmt.Text) & "',CN_NARR='" & txtNarration.Text & "',Cn_Grno='-',Cn_Grdt='" & VoucherDate & "',AuthorisedYN='" & AT & "',Cash_Card='" & CashCard & "',cn_dbcr='DR',Cn_CashRcv='N' Where Cno='" & txtControlNo.Text & "' And Vchrno='" & txtVoucherNo.Text & "' And Fin_Yr='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                ElseIf cVtype = "CASH RECEIVED" Then
                    CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE='" & CompCode & "',CDT='" & CurrDate & "',FIN_YR='" & FinYear & "',Vtype='" & cVtype & "',PR_CODE='" & txtLCode.Text & "',VCHRDT='" & VoucherDate & "',CN_FORM='" & txtCashCode.Text & "',CN_NET='" & txtAmount.Text & "',Cn_Canc='N',CN_AMTPAY='" & Val(txtAdjustedAmt.Text) & "',CN_NARR='" & txtNarration.Text & "',Cn_Grno='-',Cn_Grdt='" & VoucherDate & "',AuthorisedYN='" & AT & "',Cash_Card='" & CashCard & "',cn_dbcr='CR',Cn_CashRcv='N' Where Cno='" & txtControlNo.Text & "' And Vchrno='" & txtVoucherNo.Text & "' And Fin_Yr='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                End If
            Else
                If CurrDr.IsClosed = False Then
                    CurrDr.Close()
                End If

                If cVtype = "CASH PAYMENT" Then
                    CurrCmd.CommandText = "insert Into Consolidate_Trn(COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,CN_GRNO,CN_GRDT,User_Id,AuthorisedYN,Cash_Card,Cn_CashRcv) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & FinYear & "', '" & cVtype & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & txtCashCode.Text & "', '" & txtAmount.Text & "', 'DR','N', '" & Val(txtAdjustedAmt.Text) & "', '" & txtNarration.Text & "', '-', '" & VoucherDate & "','" & UserName & "','" & AT & "','" & CashCard & "','N')"
                    CurrCmd.ExecuteNonQuery()
                ElseIf cVtype = "CASH RECEIVED" Then
                    CurrCmd.CommandText = "insert Into Consolidate_Trn(COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,CN_GRNO,CN_GRDT,User_Id,AuthorisedYN,Cash_Card,Cn_CashRcv) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & FinYear & "', '" & cVtype & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & txtCashCode.Text & "', '" & txtAmount.Text & "', 'CR','N', '" & Val(txtAdjustedAmt.Text) & "', '" & txtNarration.Text & "', '-', '" & VoucherDate & "','" & UserName & "','" & AT & "','" & CashCard & "','N')"
                    CurrCmd.ExecuteNonQuery()
                End If
            End If

            trans = "Ledger Balances"
            ' The cash line sits on the opposite side from the party line. A receipt debits cash
            ' and a payment credits cash. LD_FROM on each line holds the other account's code.
            CreditAmount = Val(txtAmount.Text)
            If cVtype = "CASH RECEIVED" Then
                'Code for Cash entry
                GotPaPa(txtCashCode.Text)
                ' Sr_No '2' marks the cash line, '1' the party line and '3' the discount lines.
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtCashCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & CreditAmount.ToString & "', '0', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'2','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            ElseIf cVtype = "CASH PAYMENT" Then
                'Code for Cash entry
                GotPaPa(txtCashCode.Text)
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtCashCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '0', '" & CreditAmount.ToString & "', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'2','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            End If
            CreditAmount = Val(txtAmount.Text)
            If cVtype = "CASH RECEIVED" Then
                'Code for Party entry
                GotPaPa(txtLCode.Text)
                ' In a receipt the party is credited with the full amount. In a payment it is
                ' debited.
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '0', '" & CreditAmount.ToString & "', '" & txtCashCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'1','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            ElseIf cVtype = "CASH PAYMENT" Then
                'Code for Party entry
                GotPaPa(txtLCode.Text)
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & CreditAmount.ToString & "', '0', '" & txtCashCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'1','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            End If
            ''discount party insertion
            Dim D As Double = Val(txtDiscount.Text)
            If D <> 0 Then
                If cVtype = "CASH RECEIVED" Then
                    ' VB names are not case-sensitive, so creditAmount here is the same variable
                    ' as CreditAmount above. In a receipt, a discount of 20 debits TRDDIS by 20
                    ' and credits the party by 20. A discount of -15 credits TRDDIS by 15 and
                    ' debits the party by 15.
                    If D < 0 Then
                        creditAmount = 0
                        TotalAmount = D * -1
                    Else
                        creditAmount = D
                        TotalAmount = 0
                    End If
                    GotPaPa("TRDDIS")
                    ' In the TRDDIS line creditAmount fills LD_AMTDR. In the party line below, the
                    ' two values swap columns, so the pair always balances.
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" + "TRDDIS" + "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & creditAmount & "', '" & TotalAmount & "', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"
                    CurrCmd.ExecuteNonQuery()


                    GotPaPa(txtLCode.Text)
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "','" & txtLCode.Text & "' , '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & TotalAmount & "', '" & creditAmount & "', '" + "TRDDIS" + "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"
                    CurrCmd.ExecuteNonQuery()

                ElseIf cVtype = "CASH PAYMENT" Then
                    ' A payment works the other way round. A discount of 20 credits TRDDIS by 20
                    ' and debits the party by 20. A negative discount debits TRDDIS instead.
                    If D < 0 Then
                        creditAmount = D * -1
                        TotalAmount = 0
                    Else
                        creditAmount = 0
                        TotalAmount = D
                    End If
                    GotPaPa("TRDDIS")
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" + "TRDDIS" + "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & creditAmount & "', '" & TotalAmount & "', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"
                    CurrCmd.ExecuteNonQuery()

                    GotPaPa(txtLCode.Text)
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,LD_BANKDT,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "','" & txtLCode.Text & "' , '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & TotalAmount & "', '" & creditAmount & "', '" + "TRDDIS" + "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','-','" & VoucherDate & "','0','0','" & VoucherDate & "','N','" & VoucherDate & "','" + PaPaLedger + "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"
                    CurrCmd.ExecuteNonQuery()
                End If
            End If

            trans = "Tagging Trn"
            'tagging part

            For cnt As Integer = 0 To Grid.RowCount - 1
                TgAmt = 0
                CurrAmount = 0
                Adj = 0
                Net = 0
                TagBillDate = Grid.Item(2, cnt).Value
                ' Mid rearranges the grid's dd/MM/yyyy text into MM/dd/yyyy by taking characters
                ' 4–5, then 1–2, then 7–10. A value that is not in that form gives a malformed
                ' date.
                TagBillDate = Mid(TagBillDate, 4, 2) & "/" & Mid(TagBillDate, 1, 2) & "/" & Mid(TagBillDate, 7, 4)
                TgAmt = Val(Grid.Item(4, cnt).Value)
                CurrAmount = Val(Grid.Item(6, cnt).Value)
                Disc = Val(Grid.Item(11, cnt).Value)
                BillCno = Grid.Item(12, cnt).Value

                ' For example, a tagged amount of 500, a current amount of 300 and a discount of
                ' 20 give a Net of 780.
                Net = TgAmt + CurrAmount - Disc


                ' Only rows that carry an amount or a discount become tags. Bills left at zero get
                ' no tag row, and their paid totals are not changed.
                If Val(Grid.Item(6, cnt).Value) + Val(Grid.Item(7, cnt).Value) <> 0 Then
                    ' A payment row with an empty suffix is given "PB" in the grid itself, before
                    ' that value is stored in Tag_BillSufix.
                    If Grid.Item(0, cnt).Value = "" And cVtype = "CASH PAYMENT" Then
                        Grid.Item(0, cnt).Value = "PB"
                    End If
                    ' SLNO is the grid row index, so skipped rows leave gaps in the numbering.
                    ' Column 6 is the tagged amount, 7 the discount, 1 the bill number, 3 the bill
                    ' amount, 10 the bill's year, 12 its control number and 13 its type.
                    CurrCmd.CommandText = "insert Into TagBills_Trn(COMPANY_CODE,CNO,VType,Vchrno,VchrDt,PR_CODE,TAG_AMOUNT,TAG_BILLNO,TAG_BILLAMT,TAG_BILLDT,TAG_BILLFinYr,TAG_BILLCNO,TAG_BILLTYPE,SLNO,Tag_BillSufix,Tag_Discount) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & cVtype & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & txtLCode.Text & "', " & Val(Grid.Item(6, cnt).Value) & ", '" & Grid.Item(1, cnt).Value & "', " & Val(Grid.Item(3, cnt).Value) & ", '" & TagBillDate & "', '" & Grid.Item(10, cnt).Value & "', '" & Grid.Item(12, cnt).Value & "', '" & Grid.Item(13, cnt).Value & "', '" & cnt.ToString & "', '" & Grid.Item(0, cnt).Value & "'," & Val(Grid.Item(7, cnt).Value) & ")"
                    CurrCmd.ExecuteNonQuery()

                    ' Both voucher types add the amount plus the discount to the bill, mirroring
                    ' the subtraction in the edit reversal. So an edit that re-tags the same
                    ' values leaves the bill's paid total unchanged.
                    If cVtype = "CASH RECEIVED" Then
                        'updating Consolidate Trn
                        CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]+'" & Val(Grid.Item(6, cnt).Value) + Val(Grid.Item(7, cnt).Value) & "' Where Cno='" & BillCno & "'"
                        CurrCmd.ExecuteNonQuery()
                    ElseIf cVtype = "CASH PAYMENT" Then
                        CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]+'" & Val(Grid.Item(6, cnt).Value) + Val(Grid.Item(7, cnt).Value) & "' Where Cno='" & BillCno & "'"
                        CurrCmd.ExecuteNonQuery()
                    End If

                    'check if bill is tagged completely
                    CurrCmd.CommandText = "SELECT Cn_Net,Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & BillCno & "'"
                    CurrDr = CurrCmd.ExecuteReader()
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        ' A bill is marked tagged only when its net minus paid is exactly zero. An
                        ' overpaid or still-open bill is not changed here.
                        If Val(CurrDr("Cn_Net").ToString) - Val(CurrDr("Cn_Amtpay").ToString) = 0 Then
                            If CurrDr.IsClosed = False Then
                                CurrDr.Close()
                            End If

                            CurrCmd.CommandText = "Update Consolidate_Trn set Tagged='Y' Where Cno='" & BillCno & "'"
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                    If CurrDr.IsClosed = False Then
                        CurrDr.Close()
                    End If
                End If
            Next

            ' The voucher's own header is marked tagged when the adjusted amount stored in
            ' Cn_Amtpay equals Cn_Net. For example, an amount of 1000 with 1000 allocated to bills
            ' is marked tagged.
            CurrCmd.CommandText = "SELECT Cn_Net,Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & txtControlNo.Text & "'"
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                If Val(CurrDr("Cn_Net").ToString) - Val(CurrDr("Cn_Amtpay").ToString) = 0 Then
                    If CurrDr.IsClosed = False Then
                        CurrDr.Close()
                    End If
                    CurrCmd.CommandText = "Update Consolidate_Trn set Tagged='Y' Where Cno='" & txtControlNo.Text & "'"
                    CurrCmd.ExecuteNonQuery()
                End If
            End If
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If
            ' committed is set straight after the commit, so a later failure in the balance step
            ' is reported without a rollback being attempted.
            CurrTrans.Commit()
            committed = True
            CurrConn.Close()

            ' Flag 3 marks the voucher as saved, and PanelSaved shows this on the form.
            Flag = 3
            PanelSaved.Visible = True

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            ' Balances are recomputed on a new command outside the transaction, once for each
            ' ledger row written under this control number. A party with several lines is
            ' therefore processed more than once.
            CurrCmd = New OleDb.OleDbCommand("SELECT Cno,Pr_Code FROM Ledger_Trn WHERE Cno ='" & txtControlNo.Text & "' ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            While CurrDr.Read()
                CorrectLedgerBalance(CurrDr("Pr_Code").ToString)
            End While
            CurrDr.Close()
            MsgBox("Voucher Saved.")
        Catch ex As Exception
            ' The rollback runs only before the commit. After it, the saved rows stay, and only
            ' the error and the stage name are shown.
            If Not committed Then
                CurrTrans.Rollback()
            End If
            CurrConn.Close()
            MessageBox.Show(ex.Message & "  " & trans)
        End Try
    End Sub
End Class
