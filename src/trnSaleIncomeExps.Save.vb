' Saves a sale-income or purchase-expense voucher from the form in one database transaction. It
' writes a header row to Consolidate_Trn, then a Ledger_Trn and an Item_Trn row for each grid line
' with a non-zero amount, then one party-side ledger row and a Cash_Trn row. SaveSLedger or
' SavePLedger then runs, and the transaction commits. After the commit, the ledger balance of
' every party posted under the control number is recomputed. All SQL goes through the shared
' CurrConn/CurrCmd/CurrTrans objects, whose parameters are refilled before each statement by
' SetSaveParams.
Imports System.Data.OleDb
Partial Public Class trnSaleIncomeExps
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills CurrCmd's parameters in the order given. OleDb binds "?" markers by position only,
    ''' so the order of the values must match the order of the markers in CommandText. Nothing
    ''' becomes an empty string, and parameters left from the previous statement are cleared first.
    ''' </summary>
    Private Sub SetSaveParams(ByVal ParamArray values() As Object)
        CurrCmd.Parameters.Clear()
        For Each v As Object In values
            CurrCmd.Parameters.AddWithValue("?", If(v, ""))
        Next
    End Sub

    ''' <summary>
    ''' Runs the whole save. Any exception shows its message, rolls back if the transaction is still
    ''' live, and leaves the form as it was.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim bVal, TVal, xDrAmt, xCrAmt As Double
        Dim tval0, tval25, TIgstVal25 As Double
        Dim tval3, tIgstVal3 As Double
        Dim tval5, tIgstVal5 As Double
        Dim tval12, tIgstVal12 As Double
        Dim tval18, tIgstVal18 As Double
        Dim tval28, tIgstVal28 As Double
        Dim xItem, xTin, xHsn As String
        Dim xTaxPer, xTaxAmt, xLessPer As Double
        Dim POrdDt As String
        ' Per-rate taxable totals add the IGST-side and CGST-side taxable amounts, rounded to 2
        ' places. For example, 100.004 and 0 give 100.00. These sums read the rate fields as they
        ' stand on entry, because TaxValue and CalFinaltotals are called only afterwards.
        tval0 = Math.Round(tIGSTAmt0 + tCGSTAmt0, 2)
        tval25 = Math.Round(tIgstAmt_25 + tCGSTAmt_25, 2)
        tval3 = Math.Round(tIgstAmt3 + tCGSTAmt3, 2)
        tval5 = Math.Round(tIGSTAmt5 + tCGSTAmt5, 2)
        tval12 = Math.Round(tIGSTAmt12 + tCGSTAmt12, 2)
        tval18 = Math.Round(tIGSTAmt18 + tCGSTAmt18, 2)
        tval28 = Math.Round(tIGSTAmt28 + tCGSTAmt28, 2)

        ' Per-rate tax totals add the IGST, CGST and SGST tax for that rate, rounded to 2 places.
        TIgstVal25 = Math.Round(tIgstTax_25 + tCGSTTax_25 + tSGSTTax_25, 2)
        tIgstVal3 = Math.Round(tIgstTax3 + tCGSTTax3 + tSGSTTax3, 2)
        tIgstVal5 = Math.Round(tIGSTTax5 + tCGSTTax5 + tSGSTTax5, 2)
        tIgstVal12 = Math.Round(tIGSTTax12 + tCGSTTax12 + tSGSTTax12, 2)
        tIgstVal18 = Math.Round(tIGSTTax18 + tCGSTTax18 + tSGSTTax18, 2)
        tIgstVal28 = Math.Round(tIGSTTax28 + tCGSTTax28 + tSGSTTax28, 2)

        bVal = 0
        xSrNo = 0
        SaveErrMsg = ""
        xHsn = ""
        ' Dates are formatted as MM/dd/yyyy text because they are joined into the SQL strings as
        ' quoted literals, not bound as parameters.
        xVdt = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        xCdt = Format(DateTime.Now.Date, "MM/dd/yyyy")
        ' An empty purchase-order date field stores a fixed placeholder date instead of the
        ' picker's value.
        If txtPOrdDt.Text = "" Then
            POrdDt = "01/01/1900"
        Else
            POrdDt = Format(dtpPOrdDt.Value.Date, "MM/dd/yyyy")
        End If
        CurrDate = xCdt
        TaxValue()
        CalFinaltotals()
        xLC = TaxType
        Try
            SaveFlag = "YES"
            ' A voucher date outside FinStart..FinEnd stops the save before any connection or
            ' transaction is opened.
            If DateValue(dtpVoucherDate.Value) < FinStart Or DateValue(dtpVoucherDate.Value) > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            If SaveFlag = "NO" Then
                MsgBox("Nothing to Save Here")
                Exit Sub
            End If
            ' New vouchers (Flag 1) get their number from GetVchrNo before the transaction starts.
            If Flag = 1 Then
                GetVchrNo()
            End If
            ' Any open connection is closed and reopened with CurrString so that a fresh
            ' ReadCommitted transaction can be attached. Every statement until the commit runs
            ' inside that transaction.
            If CurrConn.State = ConnectionState.Open Then
                CurrConn.Close()
            End If
            CurrConn.ConnectionString = CurrString
            CurrConn.Open()
            CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
            CurrCmd.Connection = CurrConn
            CurrCmd.Transaction = CurrTrans
            If Flag = 1 Then
                If ProcName = "INCOME" Then
                    ' Pads the voucher number to six digits on the left: "42" becomes "000042". A
                    ' longer value keeps only its last six characters, so "1234567" becomes
                    ' "234567". Only INCOME writes the number back to ParamFile.IncomeInvNo for
                    ' this company and year.
                    txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
                    CurrCmd.CommandText = "Update ParamFile Set IncomeInvNo=? WHERE Company_Code=? And Financial_Year=?"
                    SetSaveParams(txtVoucherNo.Text, CompCode, FinYear)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If
                ' The control number joins year, company, party, voucher number and "INEX". For
                ' example, "F1", "C1", "P9" and "000042" give "F1C1P9000042INEX". It keys every
                ' row written below.
                xControlNo = FinYear & CompCode & txtPartyCode.Text & txtVoucherNo.Text & "INEX"
            End If

            '------------------------
            '---- Main Ledger Entry
            '------------------
            If ProcName = "INCOME" Then cVtype = "SALE INVOICE"
            If ProcName = "EXPENSES" Then cVtype = "PURCHASE INVOICE"
            If xControlNo = "" Then xControlNo = FinYear & CompCode & txtPartyCode.Text & txtVoucherNo.Text & "INEX"
            ' An existing header row with this control number and year is updated; otherwise a new
            ' one is inserted.
            CurrCmd.CommandText = "Select * from Consolidate_trn Where Cno=?  And Fin_Yr=?"
            SetSaveParams(xControlNo, FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                If CurrDr.IsClosed = False Then CurrDr.Close()
                If ProcName = "INCOME" Then
                    ' Binds 18 values to 18 markers; amounts, rates, dates and per-rate totals are
                    ' joined into the text. Cn_Gross is gross minus discount, for example 1000 −
                    ' 50 = 950. Cn_Tax is IGST + CGST + SGST. INCOME marks the header DR, EXPENSES
                    ' marks it CR.
                    CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE=?,CDT='" & xCdt & "',FIN_YR=?,Vtype=?,VchrNo=?,PR_CODE=?,VCHRDT='" & xVdt & "',CN_FORM=?,CN_NET=?,Cn_Canc='N',CN_AMTPAY='" & 0 & "',CN_NARR='-',CN_CHQNO='-',Cn_Chqdt='" & xCdt & "',AuthorisedYN=?,cn_dbcr='" & "DR" & "',Cn_CashRcv='" & "N" & "',Cn_IgstAmt=" & Val(txtIGST.Text) & ",Cn_SgstAmt=" & Val(txtSGST.Text) & ",Cn_CgstAmt=" & Val(txtCGST.Text) & ",CN_IGSTTaxableAmt=" & tTaxableIGST & ",CN_SGSTTaxableAmt=" & tTaxableSGST & ",CN_CGSTTaxableAmt=" & tTaxableCGST & ",CN_IGSTper=" & xIgstPer & ",CN_SGSTper=" & xSgstPer & ",CN_CGSTper=" & xCgstPer & ",Invoice_Type=?,Bill_Type='" & "INEX" & "',Bill_Series=?,Cn_LC=?,Cn_POrdNo=?,Cn_POrdDt='" & POrdDt & "',Taxable0=" & tval0 & ",Taxable_25=" & tval25 & ",Tax_25=" & TIgstVal25 & ",Taxable3=" & tval3 & ",Tax3=" & tIgstVal3 & ",Taxable5=" & tval5 & ",Tax5=" & tIgstVal5 & ",Taxable12=" & tval12 & ",Tax12=" & tIgstVal12 & ",Taxable18=" & tval18 & ",Tax18=" & tIgstVal18 & ",Taxable28=" & tval28 & ",Tax28=" & tIgstVal28 & ",Cn_SE=" & Val(txtRoundOff.Text) & ",TCSApply='" & "Y" & "',Cn_Dis=" & Val(txtDisAmt.Text) & ",Cn_Gross=" & Val(txtGrossAmt.Text) - Val(txtDisAmt.Text) & ",Cn_Tax=" & Val(txtIGST.Text) + Val(txtCGST.Text) + Val(txtSGST.Text) & ",Cn_Doctor=?,Cn_Person=?,Cn_PAdd=? Where Cno=? And Vchrno=? And Fin_Yr=?"
                    ' xInvType fills both Invoice_Type and Bill_Series, and Cn_Doctor receives the
                    ' phone text.
                    SetSaveParams(CompCode, FinYear, cVtype, txtVoucherNo.Text, txtPartyCode.Text, TrnCode, txtInvAmt.Text, Autho, xInvType, xInvType, xLC, txtPOrdNo.Text, txtCsPhone.Text, txtCsName.Text, txtCsAddress.Text, xControlNo, txtVoucherNo.Text, FinYear)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                ElseIf ProcName = "EXPENSES" Then
                    CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE=?,CDT='" & xCdt & "',FIN_YR=?,Vtype=?,VchrNo=?,PR_CODE=?,VCHRDT='" & xVdt & "',CN_FORM=?,CN_NET=?,Cn_Canc='N',CN_AMTPAY='" & 0 & "',CN_NARR='-',CN_CHQNO='-',Cn_Chqdt='" & xCdt & "',AuthorisedYN=?,cn_dbcr='" & "CR" & "',Cn_CashRcv='" & "N" & "',Cn_IgstAmt=" & Val(txtIGST.Text) & ",Cn_SgstAmt=" & Val(txtSGST.Text) & ",Cn_CgstAmt=" & Val(txtCGST.Text) & ",CN_IGSTTaxableAmt=" & tTaxableIGST & ",CN_SGSTTaxableAmt=" & tTaxableSGST & ",CN_CGSTTaxableAmt=" & tTaxableCGST & ",CN_IGSTper=" & xIgstPer & ",CN_SGSTper=" & xSgstPer & ",CN_CGSTper=" & xCgstPer & ",Invoice_Type=?,Bill_Type='" & "INEX" & "',Bill_Series=?,Cn_LC=?,Cn_POrdNo=?,Cn_POrdDt='" & POrdDt & "',Taxable0=" & tval0 & ",Taxable_25=" & tval25 & ",Tax_25=" & TIgstVal25 & ",Taxable3=" & tval3 & ",Tax3=" & tIgstVal3 & ",Taxable5=" & tval5 & ",Tax5=" & tIgstVal5 & ",Taxable12=" & tval12 & ",Tax12=" & tIgstVal12 & ",Taxable18=" & tval18 & ",Tax18=" & tIgstVal18 & ",Taxable28=" & tval28 & ",Tax28=" & tIgstVal28 & ",Cn_SE=" & Val(txtRoundOff.Text) & ",TCSApply='" & "Y" & "',Cn_Dis=" & Val(txtDisAmt.Text) & ",Cn_Gross=" & Val(txtGrossAmt.Text) - Val(txtDisAmt.Text) & ",Cn_Tax=" & Val(txtIGST.Text) + Val(txtCGST.Text) + Val(txtSGST.Text) & ",Cn_Doctor=?,Cn_Person=?,Cn_PAdd=? Where Cno=? And Vchrno=? And Fin_Yr=?"
                    SetSaveParams(CompCode, FinYear, cVtype, txtVoucherNo.Text, txtPartyCode.Text, TrnCode, txtInvAmt.Text, Autho, xInvType, xInvType, xLC, txtPOrdNo.Text, txtCsPhone.Text, txtCsName.Text, txtCsAddress.Text, xControlNo, txtVoucherNo.Text, FinYear)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If

            Else
                If ProcName = "INCOME" Then
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    ' The insert binds 17 markers, adds CNO and User_Id, and writes TCSApply as
                    ' 'N'. The other columns match the update above.
                    CurrCmd.CommandText = "insert Into Consolidate_Trn(COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,CN_CHQNO,CN_CHQDT,User_Id,AuthorisedYN,Cn_CashRcv,Cn_IgstAmt,Cn_SgstAmt,Cn_CgstAmt,CN_IGSTTaxableAmt,CN_SGSTTaxableAmt,CN_CGSTTaxableAmt,CN_IGSTper,CN_SGSTper,CN_CGSTper,Invoice_Type,Bill_Type,Bill_Series,Cn_LC,Taxable0,Taxable_25,Tax_25,Taxable3,Tax3,Taxable5,Tax5,Taxable12,Tax12,Taxable18,Tax18,Taxable28,Tax28,Cn_POrdNo,Cn_POrdDt,Cn_SE,TCSApply,Cn_Dis,Cn_Gross,Cn_Tax,Cn_Doctor,Cn_Person,Cn_PAdd) Values (?, ?, '" & xCdt & "', ?, ?, ?, ?, '" & xVdt & "', ?, ?, 'DR','N', '" & 0 & "', '-', '-', '" & xCdt & "',?,?,'" & "N" & "'," & Val(txtIGST.Text) & "," & Val(txtSGST.Text) & "," & Val(txtCGST.Text) & "," & tTaxableIGST & "," & tTaxableSGST & "," & tTaxableCGST & "," & xIgstPer & "," & xSgstPer & "," & xCgstPer & ",?,'" & "INEX" & "',?,?," & tval0 & "," & tval25 & "," & TIgstVal25 & "," & tval3 & "," & tIgstVal3 & "," & tval5 & "," & tIgstVal5 & "," & tval12 & "," & tIgstVal12 & "," & tval18 & "," & tIgstVal18 & "," & tval28 & "," & tIgstVal28 & ",?,'" & POrdDt & "'," & Val(txtRoundOff.Text) & ",'" & "N" & "'," & Val(txtDisAmt.Text) & "," & Val(txtGrossAmt.Text) - Val(txtDisAmt.Text) & "," & Val(txtIGST.Text) + Val(txtCGST.Text) + Val(txtSGST.Text) & ",?,?,? )"
                    SetSaveParams(CompCode, xControlNo, FinYear, cVtype, txtPartyCode.Text, txtVoucherNo.Text, TrnCode, txtInvAmt.Text, UserName, Autho, xInvType, xInvType, xLC, txtPOrdNo.Text, txtCsPhone.Text, txtCsName.Text, txtCsAddress.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                ElseIf ProcName = "EXPENSES" Then
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd.CommandText = "insert Into Consolidate_Trn(COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,CN_CHQNO,CN_CHQDT,User_Id,AuthorisedYN,Cn_CashRcv,Cn_IgstAmt,Cn_SgstAmt,Cn_CgstAmt,CN_IGSTTaxableAmt,CN_SGSTTaxableAmt,CN_CGSTTaxableAmt,CN_IGSTper,CN_SGSTper,CN_CGSTper,Invoice_Type,Bill_Type,Bill_Series,Cn_LC,Taxable0,Taxable_25,Tax_25,Taxable3,Tax3,Taxable5,Tax5,Taxable12,Tax12,Taxable18,Tax18,Taxable28,Tax28,Cn_POrdNo,Cn_POrdDt,Cn_SE,TCSApply,Cn_Dis,Cn_Gross,Cn_Tax,Cn_Doctor,Cn_Person,Cn_PAdd) Values (?, ?, '" & xCdt & "', ?, ?, ?, ?, '" & xVdt & "', ?, ?, 'CR','N', '" & 0 & "', '-', '-', '" & xCdt & "',?,?,'" & "N" & "'," & Val(txtIGST.Text) & "," & Val(txtSGST.Text) & "," & Val(txtCGST.Text) & "," & tTaxableIGST & "," & tTaxableSGST & "," & tTaxableCGST & "," & xIgstPer & "," & xSgstPer & "," & xCgstPer & ",?,'" & "INEX" & "',?,?," & tval0 & "," & tval25 & "," & TIgstVal25 & "," & tval3 & "," & tIgstVal3 & "," & tval5 & "," & tIgstVal5 & "," & tval12 & "," & tIgstVal12 & "," & tval18 & "," & tIgstVal18 & "," & tval28 & "," & tIgstVal28 & ",?,'" & POrdDt & "'," & Val(txtRoundOff.Text) & ",'" & "N" & "'," & Val(txtDisAmt.Text) & "," & Val(txtGrossAmt.Text) - Val(txtDisAmt.Text) & "," & Val(txtIGST.Text) + Val(txtCGST.Text) + Val(txtSGST.Text) & ",?,?,? )"
                    SetSaveParams(CompCode, xControlNo, FinYear, cVtype, txtPartyCode.Text, txtVoucherNo.Text, TrnCode, txtInvAmt.Text, UserName, Autho, xInvType, xInvType, xLC, txtPOrdNo.Text, txtCsPhone.Text, txtCsName.Text, txtCsAddress.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If

            End If
            ' When an existing voucher is saved (Flag 2), its old ledger and item rows are deleted
            ' so the loop below writes the grid afresh instead of adding to it.
            If Flag = 2 Then
                CurrCmd.CommandText = "Delete from Ledger_Trn WHERE Cno=? "
                SetSaveParams(xControlNo)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrCmd.CommandText = "Delete from Item_Trn WHERE Cno=? "
                SetSaveParams(xControlNo)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
            End If
            If xControlNo = "" Then
                xControlNo = CStr(xControlNo = FinYear & CompCode & txtPartyCode.Text & txtVoucherNo.Text & "INEX")
            End If
            ' Grid columns are read by position: 0 code, 1 the value stored as StoneName, 2 HSN, 3
            ' amount, 4 narration, 5 tax percent, 6 less percent.
            For i = 0 To Grid.Rows.Count - 1
                DrAmt = 0
                CrAmt = 0
                Amt = 0
                TVal = 0
                xItem = Grid.Item(0, i).Value
                xTin = Grid.Item(1, i).Value
                xHsn = Grid.Item(2, i).Value
                Amt = Val(Grid.Item(3, i).Value)
                xTaxPer = Val(Grid.Item(5, i).Value)
                xLessPer = Val(Grid.Item(6, i).Value)
                ' Taxable value is the amount less its percentage, and tax is charged on that. For
                ' example, amount 1000 with 10% less gives 900, and 18% tax on it gives 162.
                TVal = Math.Round(Amt - (Amt * xLessPer / 100), 2)
                xTaxAmt = Math.Round((TVal * xTaxPer) / 100, 2)
                ' Closes any open reader first, because the connection cannot run another command
                ' while a reader is open.
                If CurrDr.IsClosed = False Then CurrDr.Close()
                ' Rows with a zero or blank amount, such as the grid's empty new row, write
                ' nothing.
                If Amt <> 0 Then
                    ' Narration is cut to 100 characters and apostrophes are removed.
                    xNrr = Mid(Grid.Item(4, i).Value, 1, 100)
                    xNrr = Replace(xNrr, "'", "")
                    ' INCOME credits the line's code with the taxable value, and EXPENSES debits
                    ' it. The tax is not part of this ledger amount.
                    If ProcName = "INCOME" Then
                        DrAmt = 0
                        CrAmt = TVal
                    End If
                    If ProcName = "EXPENSES" Then
                        DrAmt = TVal
                        CrAmt = 0
                    End If
                    ' Looks up the code's group in Party_Mas. If no row is found, GroupCode keeps
                    ' whatever value it already had.
                    CurrCmd.CommandText = "Select Grp_Code FROM Party_Mas Where Pr_Code=?"
                    SetSaveParams(xItem)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrDr = CurrCmd.ExecuteReader()
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        GroupCode = CurrDr("Grp_Code").ToString
                    End If
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    ' Sr_No takes xSrNo, which goes up after both the ledger insert and the item
                    ' insert. Ledger rows therefore get 0, 2, 4 and so on.
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type,Invoice_Type) VALUES (?, ?, '" & CurrDate & "', ?, ?, ?, ?, '" & xVdt & "', " & DrAmt & ", " & CrAmt & " ,?, ?,'-',?,'0','0','" & xVdt & "','N','-'," & xSrNo & ",?,'STAG',?)"
                    SetSaveParams(CompCode, xControlNo, cVtype, GroupCode, xItem, UCase(txtVoucherNo.Text), TrnCode, FinYear, xNrr, UserName, xInvType)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    xSrNo = xSrNo + 1
                    '-------

                    If ProcName = "INCOME" Then
                        ' Item row for INCOME sets Tr_Qiss=1 and Tr_Qrec=0; the EXPENSES branch
                        ' swaps these. Tr_TrdCp and Tr_Sp both take the amount, SlNo takes the
                        ' grid index i, and 10 markers are bound.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,VTYPE,PR_CODE,VCHRNO,VCHRDT,Itm_Code,Tr_TrdCp,Tr_HsnCode,Tr_Nrr,SlNo,Tr_Igst,Tr_Qiss,Tr_Qrec,Tr_RecFree,Tr_IssFree,Tr_Sp,Tr_TaxableAmt,Tr_TaxAmt,StoneName,Tr_Canc,Tr_Dis,Invoice_Type) VALUES (?, ?, '" & xCdt & "', ?, ?, ?, '" & xVdt & "', ?, " & Amt & ",?,?," & i & "," & xTaxPer & "," & 1 & "," & 0 & "," & 0 & "," & 0 & "," & Amt & "," & TVal & "," & xTaxAmt & ",?,'" & "N" & "'," & xLessPer & ",?)"
                        SetSaveParams(CompCode, xControlNo, cVtype, txtPartyCode.Text, txtVoucherNo.Text, xItem, xHsn, xNrr, xTin, xInvType)
                    ElseIf ProcName = "EXPENSES" Then
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,VTYPE,PR_CODE,VCHRNO,VCHRDT,Itm_Code,Tr_TrdCp,Tr_HsnCode,Tr_Nrr,SlNo,Tr_Igst,Tr_Qiss,Tr_Qrec,Tr_RecFree,Tr_IssFree,Tr_Sp,Tr_TaxableAmt,Tr_TaxAmt,StoneName,Tr_Canc,Tr_Dis,Invoice_Type) VALUES (?, ?, '" & xCdt & "', ?, ?, ?, '" & xVdt & "', ?, " & Amt & ",?,?," & i & "," & xTaxPer & "," & 0 & "," & 1 & "," & 0 & "," & 0 & "," & Amt & "," & TVal & "," & xTaxAmt & ",?,'" & "N" & "'," & xLessPer & ",?)"
                        SetSaveParams(CompCode, xControlNo, cVtype, txtPartyCode.Text, txtVoucherNo.Text, xItem, xHsn, xNrr, xTin, xInvType)
                    End If
                    '------------------------------
                    '     Item Details Save
                    '-----------------------------
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    xSrNo = xSrNo + 1
                    '-------
                End If
            Next

            ' ---- Additional Ledgers 
            If ProcName = "INCOME" Then
                ' The party side of an INCOME voucher takes the invoice amount. A positive amount
                ' is a debit; a negative one is credited at its absolute value, so −250 gives
                ' CrAmt 250. A zero amount writes no row.
                bVal = Val(txtInvAmt.Text)
                If bVal <> 0 Then
                    If bVal > 0 Then
                        xDrAmt = bVal
                        xCrAmt = 0
                    Else
                        xDrAmt = 0
                        xCrAmt = -bVal
                    End If
                    CurrCmd.Parameters.Clear()
                    GotPaPa(txtPartyCode.Text)
                    ' LD_NRTN reuses xNrr as left by the last grid row with a non-zero amount.
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type,Invoice_Type) VALUES (?, ?, '" & CurrDate & "', ?, ?, ?, ?, '" & xVdt & "', " & xDrAmt & ", " & xCrAmt & " ,?, ?,'-',?,'0','0','" & xVdt & "','N','-'," & xSrNo & ",?,'STAG',?)"
                    SetSaveParams(CompCode, xControlNo, cVtype, GroupCode, txtPartyCode.Text, UCase(txtVoucherNo.Text), TrnCode, FinYear, xNrr, UserName, xInvType)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    xSrNo = xSrNo + 1
                End If
            End If
            If ProcName = "EXPENSES" Then
                ' EXPENSES mirrors INCOME: a positive invoice amount credits the party, and a
                ' negative one debits it by its absolute value.
                bVal = Val(txtInvAmt.Text)
                If bVal <> 0 Then
                    If bVal > 0 Then
                        xDrAmt = 0
                        xCrAmt = bVal
                    Else
                        xDrAmt = -bVal
                        xCrAmt = 0
                    End If
                    CurrCmd.Parameters.Clear()
                    GotPaPa(txtPartyCode.Text)
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type,Invoice_Type) VALUES (?, ?, '" & CurrDate & "', ?, ?, ?, ?, '" & xVdt & "', " & xDrAmt & ", " & xCrAmt & " ,?, ?,'-',?,'0','0','" & xVdt & "','N','-'," & xSrNo & ",?,'STAG',?)"
                    SetSaveParams(CompCode, xControlNo, cVtype, GroupCode, txtPartyCode.Text, UCase(txtVoucherNo.Text), TrnCode, FinYear, xNrr, UserName, xInvType)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    xSrNo = xSrNo + 1
                End If
            End If

            '------------------------
            '  Save Cash Header details
            '-----------------------
            ' 
            SaveErrMsg = "Cash_Trn"
            ' Cash_Trn is updated or inserted by control number. Name, address and city have their
            ' apostrophes removed.
            CurrCmd.CommandText = "Select Cno FROM Cash_Trn Where Cno=?"
            SetSaveParams(xControlNo)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrCmd.CommandText = "UPDATE Cash_Trn SET COMPANY_CODE=?,CNO=?,FIN_YR=?,VCHRNO=?,VCHRDT='" & xVdt & "',NAME=?,ADDRESS=?,CITY=?,PIN=?,PHONE=? WHERE CNO=?"
                SetSaveParams(CompCode, xControlNo, FinYear, txtVoucherNo.Text, Replace(txtCsName.Text, "'", ""), Replace(txtCsAddress.Text, "'", ""), Replace(txtCsCity.Text, "'", ""), txtCsPin.Text, txtCsPhone.Text, xControlNo)
            Else
                CurrCmd.CommandText = "INSERT INTO Cash_Trn (COMPANY_CODE,CNO,FIN_YR,VCHRNO,VCHRDT,NAME,ADDRESS,CITY,PIN,PHONE) VALUES (?, ?, ?, ?,'" & xVdt & "', ?, ?,?, ?,?)"
                SetSaveParams(CompCode, xControlNo, FinYear, txtVoucherNo.Text, Replace(txtCsName.Text, "'", ""), Replace(txtCsAddress.Text, "'", ""), Replace(txtCsCity.Text, "'", ""), txtCsPin.Text, txtCsPhone.Text)
            End If
            ' The existence-check reader must be closed before the chosen update or insert can run
            ' on the same connection.
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()

            ' The sales or purchase ledger routine runs on the still-open transaction. A failure
            ' inside it reaches the Catch and rolls back everything written above.
            If ProcName = "INCOME" Then SaveSLedger()
            If ProcName = "EXPENSES" Then SavePLedger()
            ' After Commit the transaction's Connection becomes Nothing, so the Catch will not try
            ' to roll it back if a later step fails.
            CurrTrans.Commit()
            CurrConn.Close()

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' A new command is bound to the reopened connection with no transaction. The balance
            ' corrections that follow take place outside the committed unit of work.
            CurrCmd = New OleDbCommand("SELECT Cno,Pr_Code FROM Ledger_Trn WHERE Cno =? ", CurrConn)
            SetSaveParams(xControlNo)
            CurrDr = CurrCmd.ExecuteReader
            CurrCmd.Parameters.Clear()
            ' CorrectLedgerBalance runs once for each ledger row of this voucher. A party posted
            ' on several rows is corrected once per row.
            Do While CurrDr.Read 'cash party --- correcting ledger balance
                CorrectLedgerBalance(CurrDr("Pr_Code").ToString)
            Loop
            CurrDr.Close()
            LedgerCno = xControlNo
            ' Normally the form is reset through cmdAdd_Click for the next entry. When xBillLedger
            ' is set, the flag is cleared and the form closes.
            If xBillLedger = False Then
                cmdAdd_Click(sender, e)
            Else
                xBillLedger = False
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            CurrCmd.Parameters.Clear()
            ' Rolls back only while the transaction still has a connection, meaning it was begun
            ' and not yet committed or rolled back.
            If CurrTrans IsNot Nothing AndAlso CurrTrans.Connection IsNot Nothing Then CurrTrans.Rollback()
            CurrConn.Close()
            Exit Sub
        End Try
    End Sub

End Class
