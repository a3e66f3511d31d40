Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Public Class trnSaleIncomeExps
    Inherits Form

    ''' <summary>
    ''' Writes the voucher's tax, round-off and others amounts into Ledger_Trn, one row per nonzero
    ''' item. Each signed value goes into either the debit or the credit column as a positive
    ''' number. Rows follow a fixed order: the IGST slabs, then each SGST slab followed by its CGST
    ''' row, then the round-off from txtRoundOff, then the others amount from txtOthers. Every row
    ''' reuses the shared CurrCmd and the form-level header values (company, control number, dates,
    ''' voucher type, group, financial year, narration, user), and calls GotPaPa with its ledger
    ''' code before it is built. The form-level counter xSrNo is advanced after each insert, so rows
    ''' get consecutive Sr_No values that continue from wherever the caller left it.
    ''' </summary>
    Private Sub SavePLedger()
        ' DbAmount and CrAmount are reused by every block below; each block assigns both before
        ' building its INSERT, so a value left from an earlier row never reaches a later one.
        Dim DbAmount As Double = 0
        Dim CrAmount As Double = 0
        Dim LdAmount As Double = 0

        ' The gate tests the slab amount, but the value posted is the slab tax, so a row is
        ' written whenever the amount is nonzero even if its tax is zero; in that case the else
        ' branch puts zero in both debit and credit.
        If tIgstAmt_25 <> 0 Then
            ' A positive tax is a debit and a negative tax is stored as a positive credit:
            ' tIgstTax_25 = 12.5 gives DbAmount 12.5 and CrAmount 0, while -7.3 gives DbAmount 0
            ' and CrAmount 7.3.
            If tIgstTax_25 > 0 Then
                DbAmount = tIgstTax_25
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tIgstTax_25
            End If
            ' GotPaPa receives the same ledger code that is written into PR_CODE below and runs
            ' before the command text is built; if the code is ever changed, both literals must
            ' change together.
            GotPaPa("##IGSTPT_25")

            ' The VALUES list must stay aligned with the 22 listed columns. LD_FROM carries the
            ' party code, VCHRDT and LD_RECODT both take xVdt, CDT takes CurrDate, and the rest
            ' are fixed markers ('-', '0', 'N', empty Entry_Type). Voucher number and party code
            ' have single quotes doubled so a quote typed by the user stays inside its SQL
            ' literal; the voucher number is also upper-cased. DbAmount, CrAmount and xSrNo are
            ' concatenated without quotes, as numbers.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##IGSTPT_25', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            ' CurrCmd is one shared command object; its text and type are reset for every row, so
            ' nothing from an earlier statement is carried into this one.
            CurrCmd.CommandType = CommandType.Text
            ' There is no error handling here, so an exception from ExecuteNonQuery leaves the
            ' method at once: rows already executed are not undone by this method, and the blocks
            ' after it do not run.
            CurrCmd.ExecuteNonQuery()

            ' Advancing after each insert gives consecutive serials in execution order; starting
            ' at xSrNo = 7 with only the IGST 5 and SGST 12 slabs nonzero, the rows get 7 (IGST
            ' 5), 8 (SGST 12) and 9 (CGST 12), leaving xSrNo at 10.
            xSrNo = xSrNo + 1
        End If

        ' Same debit/credit rule for the IGST 3 slab: tIgstTax3 = 4.2 posts 4.2 as a debit, and
        ' -4.2 posts 4.2 as a credit. The row is skipped entirely when tIgstAmt3 is zero.
        If tIgstAmt3 <> 0 Then
            If tIgstTax3 > 0 Then
                DbAmount = tIgstTax3
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tIgstTax3
            End If
            ' This code appears twice in the block, as the GotPaPa argument and as the PR_CODE
            ' literal; edit both together.
            GotPaPa("##IGSTPT3")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##IGSTPT3', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' Visual Basic names are case-insensitive, so the capitalisation tIGST here versus tIgst
        ' above is only spelling and not a different set of fields.
        If tIGSTAmt5 <> 0 Then
            If tIGSTTax5 > 0 Then
                DbAmount = tIGSTTax5
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tIGSTTax5
            End If
            ' The ledger code is sent to GotPaPa before the INSERT, in the same order as every
            ' other slab.
            GotPaPa("##IGSTPT5")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##IGSTPT5', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If

        ' IGST 12 slab: for example, tIGSTAmt12 = 1000 with tIGSTTax12 = 120 writes a debit of 120
        ' and a credit of 0 under the 12 slab code.
        If tIGSTAmt12 <> 0 Then
            If tIGSTTax12 > 0 Then
                DbAmount = tIGSTTax12
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tIGSTTax12
            End If
            ' The PR_CODE literal in the INSERT below must match this argument.
            GotPaPa("##IGSTPT12")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##IGSTPT12', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' IGST 18 slab: a return-style negative tax such as tIGSTTax18 = -180 ends up as CrAmount
        ' 180 with DbAmount 0.
        If tIGSTAmt18 <> 0 Then
            If tIGSTTax18 > 0 Then
                DbAmount = tIGSTTax18
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tIGSTTax18
            End If
            GotPaPa("##IGSTPT18")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##IGSTPT18', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' IGST 28 slab: this is the last IGST row, so after it xSrNo is the next free serial for
        ' the SGST/CGST rows.
        If tIGSTAmt28 <> 0 Then
            If tIGSTTax28 > 0 Then
                DbAmount = tIGSTTax28
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tIGSTTax28
            End If
            GotPaPa("##IGSTPT28")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##IGSTPT28', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' Each SGST slab writes two rows under one gate: first SGST, then CGST. The CGST row
        ' depends only on tSGSTAmt_25 being nonzero, and no CGST amount field is tested at all.
        If tSGSTAmt_25 <> 0 Then
            If tSGSTTax_25 > 0 Then
                DbAmount = tSGSTTax_25
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tSGSTTax_25
            End If
            ' The SGST code goes to GotPaPa here, and the CGST code goes to it later before the
            ' second INSERT.
            GotPaPa("##SGSTPT_25")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##SGSTPT_25', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            ' The increment between the paired rows gives SGST and CGST adjacent serials, for
            ' example 12 and 13.
            xSrNo = xSrNo + 1

            ' The CGST sign is decided on its own, independently of the SGST branch: SGST tax 9
            ' and CGST tax 9 post two debits of 9. Both locals are reassigned here, so the SGST
            ' values do not leak into this row.
            If tCGSTTax_25 > 0 Then
                DbAmount = tCGSTTax_25
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tCGSTTax_25
            End If
            ' The CGST ledger code must match the PR_CODE literal in the INSERT just below.
            GotPaPa("##CGSTPT_25")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##CGSTPT_25', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' SGST/CGST 3 slab, using the same two-row pattern; with tSGSTAmt3 nonzero and taxes of
        ' 1.5 each, two debit rows of 1.5 are written.
        If tSGSTAmt3 <> 0 Then
            If tSGSTTax3 > 0 Then
                DbAmount = tSGSTTax3
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tSGSTTax3
            End If
            GotPaPa("##SGSTPT3")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##SGSTPT3', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1

            ' The sign test applies to the CGST 3 tax alone; a zero CGST tax still produces a row
            ' with both columns zero because the outer gate already passed.
            If tCGSTTax3 > 0 Then
                DbAmount = tCGSTTax3
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tCGSTTax3
            End If
            GotPaPa("##CGSTPT3")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##CGSTPT3', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' SGST/CGST 5 slab: for example, taxes of -2.5 and -2.5 give two credit rows of 2.5 each.
        If tSGSTAmt5 <> 0 Then
            If tSGSTTax5 > 0 Then
                DbAmount = tSGSTTax5
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tSGSTTax5
            End If
            GotPaPa("##SGSTPT5")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##SGSTPT5', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1

            ' CGST 5 row, written right after the SGST 5 row with the next serial.
            If tCGSTTax5 > 0 Then
                DbAmount = tCGSTTax5
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tCGSTTax5
            End If
            GotPaPa("##CGSTPT5")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##CGSTPT5', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' SGST/CGST 12 slab: when tSGSTAmt12 is zero, neither the SGST nor the CGST 12 row is
        ' written, whatever the CGST tax holds.
        If tSGSTAmt12 <> 0 Then
            If tSGSTTax12 > 0 Then
                DbAmount = tSGSTTax12
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tSGSTTax12
            End If
            GotPaPa("##SGSTPT12")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##SGSTPT12', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1

            ' CGST 12 row; DbAmount and CrAmount are both reassigned, as in every other block.
            If tCGSTTax12 > 0 Then
                DbAmount = tCGSTTax12
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tCGSTTax12
            End If
            GotPaPa("##CGSTPT12")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##CGSTPT12', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' SGST/CGST 18 slab: taxes of 90 and 90 produce debit rows of 90 under the SGST 18 code
        ' and the CGST 18 code.
        If tSGSTAmt18 <> 0 Then
            If tSGSTTax18 > 0 Then
                DbAmount = tSGSTTax18
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tSGSTTax18
            End If
            GotPaPa("##SGSTPT18")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##SGSTPT18', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1

            ' CGST 18 row, written with the serial that follows the SGST 18 row.
            If tCGSTTax18 > 0 Then
                DbAmount = tCGSTTax18
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tCGSTTax18
            End If
            GotPaPa("##CGSTPT18")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##CGSTPT18', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If


        ' SGST/CGST 28 slab, the last tax pair; whatever rows come after it continue from the
        ' xSrNo left here.
        If tSGSTAmt28 <> 0 Then
            If tSGSTTax28 > 0 Then
                DbAmount = tSGSTTax28
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tSGSTTax28
            End If
            GotPaPa("##SGSTPT28")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##SGSTPT28', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1

            ' CGST 28 row; after it xSrNo points to the next free serial for the round-off row.
            If tCGSTTax28 > 0 Then
                DbAmount = tCGSTTax28
                CrAmount = 0
            Else
                DbAmount = 0
                CrAmount = -tCGSTTax28
            End If
            GotPaPa("##CGSTPT28")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'##CGSTPT28', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            xSrNo = xSrNo + 1
        End If

        '*************************************************
        '   Round Off Entry
        '*************************************************
        Dim RoundVal As Double = System.Math.Round(Val(txtRoundOff.Text), 2)
        ' RoundVal comes from Val, which reads only the leading numeric part of the text and uses
        ' a period as the decimal point, so "0.456" becomes 0.46, while "" or "abc" becomes 0 and
        ' writes no row. Math.Round's default midpoint rule rounds to even, so 0.125 becomes 0.12.
        Dim RoundType As String
        ' A positive round-off is a debit and a negative one is stored as a positive credit: 0.46
        ' becomes DbAmount 0.46, and -0.3 becomes CrAmount 0.3. The RoundType text is set in both
        ' branches but is not written to the row.
        If RoundVal > 0 Then
            RoundType = "DR"
            DbAmount = RoundVal
            CrAmount = 0
            ' SHEX is the ledger code used for both directions, and it must match the PR_CODE
            ' literal in the INSERT below.
            GotPaPa("SHEX")      'Sales Round Off
        ElseIf RoundVal < 0 Then
            RoundType = "CR"
            DbAmount = 0
            CrAmount = -RoundVal
            GotPaPa("SHEX")      'Sales Round Off
        End If

        ' The INSERT runs only when the rounded value is nonzero, so an input such as "0.004"
        ' rounds to 0 and skips the row. DbAmount and CrAmount were set above only in that nonzero
        ' case.
        If Not RoundVal = 0 Then
            ' Same 22-column layout as the tax rows, with SHEX as PR_CODE.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'SHEX', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "','')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            ' The round-off row takes the serial after the last tax row.
            xSrNo = xSrNo + 1
        End If

        '*************************************************
        '   Others Entry
        '*************************************************
        Dim OthVal As Double = Val(txtOthers.Text)
        ' Unlike the round-off, the others value is not rounded: Val("12.345") posts 12.345, and
        ' "12abc" posts 12.
        Dim OthType As String
        Dim OthPrCode As String = "OTH"
        ' Both locals are reset to 0 first, so they hold zeros when txtOthers is empty or zero and
        ' no branch below runs.
        DbAmount = 0
        CrAmount = 0
        ' A negative others value is a credit and a positive one is a debit: -50 gives CrAmount
        ' 50, and 75 gives DbAmount 75. GotPaPa is called with "OTH" only when the value is
        ' nonzero.
        If OthVal < 0 Then
            OthType = "CR"
            CrAmount = -OthVal
            DbAmount = 0
            GotPaPa(OthPrCode)
        ElseIf OthVal > 0 Then
            OthType = "DR"
            CrAmount = 0
            DbAmount = OthVal
            GotPaPa(OthPrCode)
        End If


        ' The row is written only for a nonzero others value, the same rule as the round-off row.
        If Not OthVal = 0 Then
            ' This INSERT lists 21 columns and leaves out Entry_Type, so that column receives
            ' whatever the table supplies for an omitted column. The VALUES list likewise ends at
            ' UserName, and OthPrCode is quoted in as PR_CODE.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn" _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ," _
                & "LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id) " _
                & "VALUES ('" & CompCode & "', " _
                & "'" & xControlNo & "', " _
                & "'" & CurrDate & "', " _
                & "'" & cVtype & "', " _
                & "'" & GroupCode & "', " _
                & "'" & OthPrCode & "', " _
                & "'" & Replace(UCase(txtVoucherNo.Text), "'", "''") & "', " _
                & "'" & xVdt & "', " _
                & DbAmount & ", " _
                & CrAmount & " ,'" & Replace(txtPartyCode.Text, "'", "''") & "', " _
                & "'" & FinYear & "'," _
                & "'-','" & xNrr & "'," _
                & "'0','0'," _
                & "'" & xVdt & "'," _
                & "'N','-'," _
                & xSrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            ' This is the last increment, so xSrNo is left at one past the final row written by
            ' this method, ready for any posting the caller does next.
            xSrNo = xSrNo + 1
        End If

    End Sub
End Class
