Imports System.Data.OleDb


Partial Public Class trnBankVoucher
    Inherits Form

    ''' <summary>
    ''' Saves the bank voucher on screen inside one ReadCommitted transaction. In edit mode (Flag 2)
    ''' it first logs the change and removes the voucher's old ledger and bill-tag rows, taking
    ''' their amounts back off the tagged bills. It then writes the Consolidate_Trn header, the bank
    ''' and party ledger rows, any discount rows and fresh bill tags, and commits. After the commit
    ''' it recalculates each posted party's balance. Success sets Flag to 3; any exception rolls
    ''' back an uncommitted transaction and shows the stage held in Dmode.
    ''' </summary>
    Private Sub SaveData()

        ' Dmode names the stage that is running, so the error message at the end says which group
        ' of statements failed.
        Dim Dmode As String = ""

        ' Dates go into the SQL text as MM/dd/yyyy strings, whatever format the pickers display.
        VoucherDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        ChequeDate = Format(dtpChqDate.Value.Date, "MM/dd/yyyy")
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        ' xTagedAmount is the part of the voucher not yet adjusted against bills, e.g. amount 5000
        ' with 3000 adjusted gives 2000.
        xTagedAmount = Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)

        ' Single quotes are removed, not doubled as SqlText does, because the narration is pasted
        ' unescaped into quoted literals in every insert and update below.
        txtNarration.Text = Replace(txtNarration.Text, "'", "") ''' FOR VOUCHER NARRATION SAVING CURRECTLY ''''

        ' A new voucher (Flag 1) gets its number before the transaction opens; that number is
        ' written back to ParamFile inside the transaction further down.
        If Flag = 1 Then
            GetVchrNo()
        End If

        ' The shared connection is closed and reopened on CurrString so the transaction starts on
        ' a fresh connection. CurrCmd must be tied to both the connection and the transaction
        ' before any statement runs through it.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        ' ConsoAutho stays "Y" except in an edit while ReqAutho is "Y"; there the header is saved
        ' as needing authorisation again.
        Dim ConsoAutho As String = "Y"
        If Flag = 2 Then
            If ReqAutho = "Y" Then
                ConsoAutho = "N"
            Else
                ConsoAutho = "Y"
            End If
        End If


        Dim xParty As String, xBill As String, xBillCno As String
        Dim CurrBalance As Double
        Dim xBnoDate As String, xRecoDate As Date
        ' xRecoDate starts as the voucher date. In edit mode it ends as the reconciliation date of
        ' the last old ledger row read, and only the receipt discount rows store it.
        xRecoDate = dtpVoucherDate.Value.Date
        ' Committed keeps the catch block from rolling back a transaction that has already
        ' committed, e.g. when the balance recalculation after the commit throws.
        Dim Committed As Boolean = False

        Try
            ' Edit mode undoes the old voucher completely so that the code below can rewrite it as
            ' if it were new.
            If Flag = 2 Then
                Dim TDATE As String
                Dim TTIME As String
                Dim ZTIM As String
                ' The time is kept as HH:mm, the first five characters of the time of day, e.g.
                ' 14:07:33.12 gives 14:07.
                TDATE = String.Format("{0:MM/dd/yyyy}", DateTime.Today)
                TTIME = DateTime.Now.TimeOfDay.ToString
                ZTIM = TTIME.Substring(0, 5)
                ' xOldVAmt holds the amount from before the edit, stored beside the new amount.
                CurrCmd.CommandText = "INSERT INTO ModifyCons (Cno,Vtype,VDate,VchrNo,OldAmount,NewAmount,Modification_Date,Modification_Time,Modified_By) VALUES ('" & txtControlNo.Text & "','" & cVtype & "','" & VoucherDate & "','" & txtVoucherNo.Text & "','" & xOldVAmt & "','" & txtAmount.Text & "','" & TDATE & "','" & ZTIM & "','" & UserName & "')"
                CurrCmd.ExecuteNonQuery()

                ' Each old ledger row's party has its balance recalculated while the rows still
                ' exist; the rows are deleted only after the loop.
                CurrCmd.CommandText = "Select * FROM Ledger_Trn WHERE Cno='" & txtControlNo.Text & "' "
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    Do While CurrDr.Read
                        xParty = CurrDr.Item("Pr_Code").ToString
                        Try
                            ' A reconciliation date that cannot be read as a Date, such as a null,
                            ' falls back to the voucher date.
                            xRecoDate = CurrDr.Item("Ld_RecoDt")
                        Catch ex As Exception
                            xRecoDate = VoucherDate
                        End Try
                        CorrectLedgerBalance(xParty)
                    Loop
                    ' The reader must be closed before the delete can run on the same command. The
                    ' close after End If covers the case with no rows.
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                    CurrCmd.CommandText = "Delete FROM Ledger_Trn WHERE Cno='" & txtControlNo.Text & "' "
                    CurrCmd.ExecuteNonQuery()
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()

                ' The old tags (bill control number, amount, discount) are copied into DelGrid
                ' before they are deleted, because the reversal below needs them after the rows
                ' are gone.
                DelGrid.Rows.Clear()
                Dim tagcnt As Integer = 0
                CurrCmd.CommandText = "Select * FROM TagBills_Trn WHERE Cno='" & txtControlNo.Text & "' "
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    Do While CurrDr.Read
                        xBill = CurrDr.Item("Tag_BillCno").ToString
                        CurrBalance = Val(CurrDr.Item("Tag_Amount").ToString)
                        DelGrid.Rows.Add()
                        DelGrid.Item(0, tagcnt).Value = xBill
                        DelGrid.Item(1, tagcnt).Value = CurrBalance
                        DelGrid.Item(2, tagcnt).Value = Val(CurrDr.Item("Tag_Discount").ToString)
                        tagcnt = tagcnt + 1
                    Loop
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                    CurrCmd.CommandText = "Delete FROM TagBills_Trn WHERE Cno='" & txtControlNo.Text & "' "
                    CurrCmd.ExecuteNonQuery()
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()

                For i = 0 To DelGrid.Rows.Count - 2
                    xBill = DelGrid.Item(0, i).Value
                    ' The amount taken back from a bill is the tag amount plus its discount, e.g.
                    ' 900 and 100 give 1000.
                    CurrBalance = Val(DelGrid.Item(1, i).Value) + Val(DelGrid.Item(2, i).Value)

                    CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]-'" & CurrBalance & "' Where Cno='" & xBill & "'"
                    CurrCmd.ExecuteNonQuery()

                    CurrCmd.CommandText = "SELECT Cn_Net,Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & xBill & "'"
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        ' A bill with a balance left after the reversal is marked Tagged N again.
                        ' A bill that is still fully paid keeps its flag.
                        If (Val(CurrDr.Item("Cn_Net").ToString) - Val(CurrDr.Item("Cn_Amtpay").ToString)) > 0 Then
                            If Not CurrDr.IsClosed Then CurrDr.Close()
                            CurrCmd.CommandText = "Update Consolidate_Trn set Tagged='N' Where Cno='" & xBill & "'"
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                Next
            End If

            ' A new voucher number is padded to six digits, e.g. "42" becomes "000042". It is then
            ' stored as the last used number for this company and year, in the ParamFile column
            ' for the voucher type.
            If Flag = 1 Then
                txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
                OVno = txtVoucherNo.Text
                If cVtype = "CHEQUE PAYMENT" Then
                    CurrCmd.CommandText = "Update ParamFile Set BANK_PAYNO='" & txtVoucherNo.Text & "' WHERE Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                    ' The control number joins year, company, party code, voucher number and a
                    ' type suffix. It is the key that links this voucher's header, ledger and tag
                    ' rows.
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "BANKPAY"
                ElseIf cVtype = "CHEQUE RECEIVED" Then
                    CurrCmd.CommandText = "Update ParamFile Set BANK_RECNO='" & txtVoucherNo.Text & "' WHERE Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "BANKREC"
                End If
            End If

            ' When no control number is loaded, one is rebuilt the same way. A cVtype other than
            ' the two bank types leaves it empty.
            If txtControlNo.Text = "" Then
                If cVtype = "CHEQUE PAYMENT" Then
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "BANKPAY"
                ElseIf cVtype = "CHEQUE RECEIVED" Then
                    txtControlNo.Text = FinYear & CompCode & txtLCode.Text & txtVoucherNo.Text & "BANKREC"
                End If
            End If

            Dmode = "Consolidate Trn"
            ' The header row is updated if one exists for this control number and year, otherwise
            ' inserted. Payments store DR and receipts CR in Cn_DbCr.
            CurrCmd.CommandText = "Select * from Consolidate_trn Where Cno='" & txtControlNo.Text & "'  And Fin_Yr='" & FinYear & "'"
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                If Not CurrDr.IsClosed Then CurrDr.Close()
                If cVtype = "CHEQUE PAYMENT" Then
                    ' The update resets Cn_Canc to N and sets CN_AMTPAY to the adjusted amount now
                    ' on the form.
                    CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE='" & CompCode & "',CDT='" & CurrDate & "',FIN_YR='" & FinYear & "',Vtype='" & cVtype & "',PR_CODE='" & txtLCode.Text & "',VCHRDT='" & VoucherDate & "',CN_FORM='" & txtBankCode.Text & "',CN_NET='" & SqlText(txtAmount.Text) & "',Cn_Canc='N',CN_AMTPAY='" & Val(txtAdjustedAmt.Text) & "',CN_NARR='" & txtNarration.Text & "',CN_PERSON='" & SqlText(txtPBank.Text) & "',CN_CHQNO='" & SqlText(txtChqNo.Text) & "',Cn_Chqdt='" & ChequeDate & "',AuthorisedYN='" & ConsoAutho & "',cn_dbcr='DR',Cn_CashRcv='N' Where Cno='" & txtControlNo.Text & "' And Vchrno='" & txtVoucherNo.Text & "' And Fin_Yr='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                ElseIf cVtype = "CHEQUE RECEIVED" Then
                    CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE='" & CompCode & "',CDT='" & CurrDate & "',FIN_YR='" & FinYear & "',Vtype='" & cVtype & "',PR_CODE='" & txtLCode.Text & "',VCHRDT='" & VoucherDate & "',CN_FORM='" & txtBankCode.Text & "',CN_NET='" & SqlText(txtAmount.Text) & "',Cn_Canc='N',CN_AMTPAY='" & Val(txtAdjustedAmt.Text) & "',CN_NARR='" & txtNarration.Text & "',CN_PERSON='" & SqlText(txtPBank.Text) & "',CN_CHQNO='" & SqlText(txtChqNo.Text) & "',Cn_Chqdt='" & ChequeDate & "',AuthorisedYN='" & ConsoAutho & "',cn_dbcr='CR',Cn_CashRcv='N' Where Cno='" & txtControlNo.Text & "' And Vchrno='" & txtVoucherNo.Text & "' And Fin_Yr='" & FinYear & "'"
                    CurrCmd.ExecuteNonQuery()
                End If
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                If cVtype = "CHEQUE PAYMENT" Then
                    CurrCmd.CommandText = "insert Into Consolidate_Trn(COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,CN_CHQNO,CN_CHQDT,CN_PERSON,User_Id,AuthorisedYN,Cn_CashRcv) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & FinYear & "', '" & cVtype & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & txtBankCode.Text & "', '" & SqlText(txtAmount.Text) & "', 'DR','N', '" & Val(txtAdjustedAmt.Text) & "', '" & txtNarration.Text & "', '" & SqlText(txtChqNo.Text) & "', '" & ChequeDate & "', '" & SqlText(txtPBank.Text) & "','" & UserName & "','" & ConsoAutho & "','N')"
                    CurrCmd.ExecuteNonQuery()
                ElseIf cVtype = "CHEQUE RECEIVED" Then
                    CurrCmd.CommandText = "insert Into Consolidate_Trn(COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,CN_CHQNO,CN_CHQDT,CN_PERSON,User_Id,AuthorisedYN,Cn_CashRcv) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & FinYear & "', '" & cVtype & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & txtBankCode.Text & "', '" & SqlText(txtAmount.Text) & "', 'CR','N', '" & Val(txtAdjustedAmt.Text) & "', '" & txtNarration.Text & "', '" & SqlText(txtChqNo.Text) & "', '" & ChequeDate & "', '" & SqlText(txtPBank.Text) & "','" & UserName & "','" & ConsoAutho & "','N')"
                    CurrCmd.ExecuteNonQuery()
                End If
            End If

            ' The full amount is posted twice: once to the bank and once to the party. Each row
            ' names the other account in Ld_From.
            Dmode = "Ledger Balances"
            Dim DAmount As Double, CrAmount As Double

            DAmount = Val(txtAmount.Text)

            ' The bank code and name are looked up from the name selected in the combo. If no row
            ' matches, the code already in txtBankCode is kept.
            CurrCmd.CommandText = "Select * FROM Party_Detail WHERE Pr_Name='" & SqlText(cboBankName.Text) & "'"
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()

                txtBankCode.Text = CurrDr.Item("Pr_Code").ToString
                txtBankName.Text = CurrDr.Item("Pr_Name").ToString
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If

            ' GroupCode keeps its previous value if the bank has no Party_Mas row.
            CurrCmd.CommandText = "Select Grp_Code FROM Party_Mas Where Pr_Code='" & txtBankCode.Text & "'"
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                GroupCode = CurrDr.Item("Grp_Code").ToString
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If

            ' A receipt debits the bank and a payment credits it. Sr_No 2 marks the bank row.
            If cVtype = "CHEQUE RECEIVED" Then
                ' PaPaLedger and PartyCBAL are read into the insert right after GotPaPa runs for
                ' the same code. The call is therefore repeated before each ledger insert, with
                ' that row's account code.
                GotPaPa(txtBankCode.Text)
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtBankCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & DAmount.ToString & "', '0', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'2','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            ElseIf cVtype = "CHEQUE PAYMENT" Then
                GotPaPa(txtBankCode.Text)
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtBankCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '0', '" & DAmount.ToString & "', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'2','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            End If

            CurrCmd.CommandText = "Select Grp_Code FROM Party_Mas Where Pr_Code='" & txtLCode.Text & "'"
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' From here GroupCode holds the party's group. The discount rows below also reuse
                ' it, TRDDIS included.
                GroupCode = CurrDr.Item("Grp_Code")
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If

            DAmount = Val(txtAmount.Text)

            ' The party row mirrors the bank row: it is credited on a receipt and debited on a
            ' payment, with Sr_No 1.
            If cVtype = "CHEQUE RECEIVED" Then
                GotPaPa(txtLCode.Text)
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '0', '" & DAmount.ToString & "', '" & txtBankCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'1','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            ElseIf cVtype = "CHEQUE PAYMENT" Then
                GotPaPa(txtLCode.Text)
                CurrCmd.CommandText = "insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', '" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & DAmount.ToString & "', '0', '" & txtBankCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'1','" & UserName & "','STAG')"
                CurrCmd.ExecuteNonQuery()
            End If

            ' A nonzero discount adds a pair of rows between the TRDDIS account and the party,
            ' both with Sr_No 3. A zero discount adds nothing.
            DAmount = Val(txtDiscount.Text)

            If Not DAmount = 0 Then
                If cVtype = "CHEQUE RECEIVED" Then
                    ' Receipt: a discount of 50 debits TRDDIS 50 and credits the party 50. A
                    ' discount of -50 is turned round: TRDDIS is credited 50 and the party is
                    ' debited 50.
                    If DAmount < 0 Then
                        CrAmount = 0
                        DAmount = -(DAmount)
                    Else
                        CrAmount = DAmount
                        DAmount = 0
                    End If
                    GotPaPa("TRDDIS")
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', 'TRDDIS', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & CrAmount & "', '" & DAmount & "', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','" & xRecoDate & "','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"

                    CurrCmd.ExecuteNonQuery()

                    GotPaPa(txtLCode.Text)
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "','" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & DAmount & "', '" & CrAmount & "', 'TRDDIS', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','" & xRecoDate & "','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"
                    CurrCmd.ExecuteNonQuery()
                ElseIf cVtype = "CHEQUE PAYMENT" Then
                    ' Payment is the opposite of a receipt: 50 credits TRDDIS and debits the
                    ' party, while -50 debits TRDDIS 50 and credits the party 50.
                    If DAmount < 0 Then
                        CrAmount = -(DAmount)
                        DAmount = 0
                    Else
                        CrAmount = 0
                    End If
                    GotPaPa("TRDDIS")
                    ' The payment discount rows store the voucher date as the reconciliation date;
                    ' the receipt rows store xRecoDate.
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "', 'TRDDIS', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & CrAmount & "', '" & DAmount & "', '" & txtLCode.Text & "', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','" & VoucherDate & "','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"
                    CurrCmd.ExecuteNonQuery()

                    GotPaPa(txtLCode.Text)
                    CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Sr_No,User_Id) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & CurrDate & "', '" & cVtype & "', '" & GroupCode & "','" & txtLCode.Text & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & DAmount & "', '" & CrAmount & "', 'TRDDIS', '" & txtNarration.Text & "', '" & FinYear & "','-','-','" & VoucherDate & "','" & SqlText(txtChqNo.Text) & "','" & ChequeDate & "','0','0','" & VoucherDate & "','N','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'3','" & UserName & "')"
                    CurrCmd.ExecuteNonQuery()
                End If
            End If

            ' Each grid row with a nonzero current amount (column 6) plus discount (column 7)
            ' becomes a TagBills_Trn row and raises that bill's Cn_Amtpay.
            Dmode = "Tagging Trn"
            Dim xBillAmt As Double
            Dim xDiscAMt As Double, xPartyAdj As Double, CAmt As Double
            For i As Integer = 0 To Grid.RowCount - 1

                xBillAmt = 0 : CurrAmount = 0 : xDiscAMt = 0 : CurrBalance = 0

                xBnoDate = Grid.Item(2, i).Value
                ' The grid shows dates as dd/MM/yyyy. Swapping the first two parts turns the text
                ' into MM/dd/yyyy to match the other date strings.
                xBnoDate = Mid(xBnoDate, 4, 2) & "/" & Mid(xBnoDate, 1, 2) & "/" & Mid(xBnoDate, 7, 4)
                xBillAmt = Val(Grid.Item(4, i).Value) : CurrAmount = Val(Grid.Item(6, i).Value) + Val(Grid.Item(7, i).Value) : xDiscAMt = Val(Grid.Item(11, i).Value)
                xBillCno = Grid.Item(12, i).Value
                CurrBalance = xBillAmt + CurrAmount - xDiscAMt
                If Not Val(Grid.Item(6, i).Value) + Val(Grid.Item(7, i).Value) = 0 Then
                    ' xPartyAdj is the amount adjusted against the bill and CAmt its discount.
                    ' They go into Tag_Amount and Tag_Discount.
                    xPartyAdj = Val(Grid.Item(6, i).Value) : CAmt = Val(Grid.Item(7, i).Value)

                    ' A payment row with no suffix in column 0 is given "PB" before it is written
                    ' as Tag_BillSufix.
                    If Grid.Item(0, i).Value = "" And cVtype = "CHEQUE PAYMENT" Then Grid.Item(0, i).Value = "PB"

                    ' SlNo is the grid row index, so rows skipped for a zero amount leave gaps in
                    ' the numbering.
                    CurrCmd.CommandText = "insert Into TagBills_Trn (COMPANY_CODE,CNO,VType,Vchrno,VchrDt,PR_CODE,TAG_AMOUNT,TAG_BILLNO,TAG_BILLAMT,TAG_BILLDT,TAG_BILLFinYr,TAG_BILLCNO,TAG_BILLTYPE,SLNO,Tag_BillSufix,Tag_Discount) Values ('" & CompCode & "', '" & txtControlNo.Text & "', '" & cVtype & "', '" & txtVoucherNo.Text & "', '" & VoucherDate & "', '" & txtLCode.Text & "', " & xPartyAdj & ", '" & Grid.Item(1, i).Value & "', " & Val(Grid.Item(3, i).Value) & ", '" & xBnoDate & "', '" & Grid.Item(10, i).Value & "', '" & Grid.Item(12, i).Value & "', '" & Grid.Item(13, i).Value & "', '" & i.ToString & "', '" & Grid.Item(0, i).Value & "'," & CAmt & ")"
                    CurrCmd.ExecuteNonQuery()
                    If cVtype = "CHEQUE RECEIVED" Then
                        CurrCmd.CommandText = "SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & xBillCno & "' "
                        dr1 = CurrCmd.ExecuteReader
                        If dr1.HasRows Then
                            dr1.Read()
                            CurrBalance = Val(dr1.Item("Cn_Amtpay").ToString)
                            CurrBalance = CurrBalance + xPartyAdj + CAmt
                        End If
                        dr1.Close()

                        ' Cn_Amtpay grows by amount plus discount, e.g. 900 plus 100 raises 4000
                        ' paid to 5000. The edit-mode reversal earlier takes off the same sum.
                        CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]+" & xPartyAdj + CAmt & " Where Cno='" & xBillCno & "' "
                        CurrCmd.ExecuteNonQuery()

                    ElseIf cVtype = "CHEQUE PAYMENT" Then

                        ' The payment branch raises Cn_Amtpay by the same amount-plus-discount sum
                        ' as a receipt.
                        CurrCmd.CommandText = "SELECT Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & xBillCno & "' "
                        dr1 = CurrCmd.ExecuteReader
                        If dr1.HasRows Then
                            dr1.Read()
                            CurrBalance = Val(dr1.Item("Cn_Amtpay").ToString)
                            CurrBalance = CurrBalance + CurrAmount
                        End If
                        dr1.Close()

                        CurrCmd.CommandText = "Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]+" & xPartyAdj + CAmt & " Where Cno='" & xBillCno & "' "
                        CurrCmd.ExecuteNonQuery()
                    End If

                    ' A bill is marked Tagged Y only when net minus paid comes to exactly zero; a
                    ' bill still 0.5 short stays as it was.
                    CurrCmd.CommandText = "SELECT Cn_Net,Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & xBillCno & "'"
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        If (Val(CurrDr.Item("Cn_Net").ToString) - Val(CurrDr.Item("Cn_Amtpay").ToString)) = 0 Then
                            If Not CurrDr.IsClosed Then CurrDr.Close()
                            CurrCmd.CommandText = "Update Consolidate_Trn set Tagged='Y' Where Cno='" & xBillCno & "'"
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                End If
            Next i

            ' The voucher's own header is marked Tagged Y when its net equals its CN_AMTPAY, i.e.
            ' when the whole amount was adjusted.
            CurrCmd.CommandText = "SELECT Cn_Net,Cn_Amtpay FROM Consolidate_Trn WHERE Cno='" & txtControlNo.Text & "'"
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                If (CurrDr.Item("Cn_Net") - CurrDr.Item("Cn_Amtpay")) = 0 Then
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                    CurrCmd.CommandText = "Update Consolidate_Trn set Tagged='Y' Where Cno='" & txtControlNo.Text & "'"
                    CurrCmd.ExecuteNonQuery()
                End If
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()

            ' Nothing written above is kept unless this commit is reached; any earlier exception
            ' rolls all of it back.
            CurrTrans.Commit()
            Committed = True
            CurrConn.Close()

            ' Flag 3 marks the voucher as saved. The recalculation that follows runs outside the
            ' transaction.
            Flag = 3
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' CurrCmd is replaced by a command with no transaction. Balances are recalculated
            ' again for every account with a ledger row under this control number: the party, the
            ' bank and TRDDIS when a discount was posted.
            CurrCmd = New OleDbCommand("SELECT Cno,Pr_Code FROM Ledger_Trn WHERE Cno ='" & txtControlNo.Text & "' ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            Do While CurrDr.Read
                CorrectLedgerBalance(CurrDr.Item("Pr_Code").ToString)
            Loop
            CurrDr.Close()

            ' The message appears only once both the commit and the recalculation have succeeded.
            MsgBox("Voucher Saved.", MsgBoxStyle.OkOnly)
            cmdPrint.Focus()
        Catch ex As Exception
            ' Rollback runs only before the commit. The connection is closed in both cases.
            If Not Committed Then CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message & "  " & Dmode)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. it's becomes
    ''' it''s. Other characters pass through unchanged.
    ''' </summary>
    Private Function SqlText(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function

End Class
