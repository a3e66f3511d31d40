Partial Public Class trnSaleIncomeExps
    Inherits System.Windows.Forms.Form

#Region " Save ledger "


    ''' <summary>
    ''' Writes the tax, round-off and other-charge ledger rows for the current voucher into
    ''' Ledger_Trn, one INSERT per nonzero bucket, all through the shared command CurrCmd. Rows go
    ''' out in a fixed order: IGST by rate (2.5, 3, 5, 12, 18, 28), then an SGST row followed by a
    ''' CGST row for each of those rates, then round-off, then others. Each row takes the current
    ''' xSrNo as its Sr_No and then advances it, so the caller's starting xSrNo sets the numbering.
    ''' Nothing here catches errors, so a failing INSERT raises out of the method and later blocks
    ''' are skipped.
    ''' </summary>
    Private Sub SaveSLedger()

        ' v_Amount is only read for the round-off step near the end, where it is loaded from
        ' txtRoundOff.
        Dim v_Amount As Double
        ' db and cr are shared by every block below. Each tax block sets both of them before
        ' building its INSERT, so no debit or credit figure carries over from one tax row into the
        ' next.
        Dim db As Double = 0
        Dim cr As Double = 0
        Dim drcrVal As Double = 0

        v_Amount = 0
        '############## Insert IGST Extra(2.5 %) Ledger Entry 
        If tIgstAmt_25 <> 0 Then
            ' The block is gated on the 2.5% IGST amount, but the posted value comes from the
            ' matching tax figure. A positive tax is posted as a credit and a negative one as a
            ' debit of its magnitude: tIgstTax_25 = 12.5 gives cr = 12.5, db = 0, while -12.5
            ' gives cr = 0, db = 12.5. If the tax is exactly 0 while the amount is not, the Else
            ' branch runs and a row with 0 in both amount columns is still written.
            If tIgstTax_25 > 0 Then
                cr = tIgstTax_25
                db = 0

            Else
                cr = 0
                ' Negating here keeps LD_AMTDR positive, so every row carries a non-negative
                ' figure in one column and zero in the other.
                db = -tIgstTax_25
            End If
            ' GotPaPa is called with the same code that this row stores in PR_CODE, just before
            ' the statement is built; every later row repeats this pairing of call and code.
            GotPaPa("##IGSTST_25")


            ' The statement is built by concatenation. Text values are wrapped in single quotes,
            ' while db, cr and xSrNo go in unquoted as numbers. Only the voucher number, party
            ' code and narration have embedded quotes doubled, so AB'1 becomes 'AB''1' and stays
            ' one literal; the voucher number is also upper-cased, the party code is not. VCHRDT
            ' and LD_RECODT both get xVdt, LD_FROM gets the party code, and LD_CQ, LD_DISC, SLNO,
            ' LD_BOUNCE, Cons_Refno and Entry_Type get fixed constants.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##IGSTST_25" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                        "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                        "'" & "0" & "'," & _
                        "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            ' CommandType.Text makes ExecuteNonQuery send the concatenated SQL as a statement
            ' rather than treat it as a procedure name.
            CurrCmd.CommandType = CommandType.Text
            ' The INSERT runs at once on CurrCmd. Nothing in this method opens a connection or
            ' commits, so CurrCmd must already be ready to execute when SaveSLedger is called.
            CurrCmd.ExecuteNonQuery()
            ' Sr_No advances only after the INSERT returns, so a failing INSERT leaves xSrNo at
            ' the number it tried to use. Example: entering with xSrNo = 5 and only this bucket
            ' nonzero, the row gets Sr_No 5 and xSrNo leaves the method as 6.
            xSrNo = xSrNo + 1
        End If
        '############## Insert IGST Extra(3.0 %) Ledger Entry 
        If tIgstAmt3 <> 0 Then
            ' Same sign rule for the 3% IGST tax: tIgstTax3 = 7.2 posts a credit of 7.2, and -7.2
            ' posts a debit of 7.2.
            If tIgstTax3 > 0 Then
                cr = tIgstTax3
                db = 0

            Else
                cr = 0
                db = -tIgstTax3
            End If
            ' The code passed here, ##IGSTST3, must match the PR_CODE literal in the INSERT below.
            GotPaPa("##IGSTST3")


            ' This differs from the 2.5% statement only in PR_CODE. The method holds twenty copies
            ' of this INSERT, and any column change must be made in all of them, keeping the 22
            ' values in the same order as the column list.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##IGSTST3" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                        "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                        "'" & "0" & "'," & _
                        "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            ' If both the 2.5% and 3% buckets are nonzero, the 2.5% row took xSrNo and this row
            ' gets the next number, because the earlier increment has already run.
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If
        '############## Insert IGST Extra(5.0 %) Ledger Entry 
        If tIGSTAmt5 <> 0 Then
            ' 5% IGST follows the same rule: tIGSTTax5 = -40 falls to the Else branch and posts db
            ' = 40, cr = 0.
            If tIGSTTax5 > 0 Then
                cr = tIGSTTax5
                db = 0

            Else
                cr = 0
                db = -tIGSTTax5
            End If
            ' ##IGSTST5 is both the GotPaPa argument and the PR_CODE written below; keep the two
            ' strings identical.
            GotPaPa("##IGSTST5")


            ' Only PR_CODE distinguishes the 5% IGST row from the other IGST rows; voucher, party,
            ' dates and narration are the same for every row this method writes.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##IGSTST5" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                        "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                        "'" & "0" & "'," & _
                        "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            ' A zero tIGSTAmt5 skips this whole block, so no row is written and xSrNo is not
            ' consumed for this rate.
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If
        '############## Insert IGST Extra(12.0 %) Ledger Entry 
        If tIGSTAmt12 <> 0 Then
            ' 12% IGST: tIGSTTax12 = 120 posts cr = 120; a negative 120 posts db = 120.
            If tIGSTTax12 > 0 Then
                cr = tIGSTTax12
                db = 0

            Else
                cr = 0
                db = -tIGSTTax12
            End If
            ' ##IGSTST12 is the code for this bucket in both the GotPaPa call and PR_CODE.
            GotPaPa("##IGSTST12")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##IGSTST12" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                        "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                        "'" & "0" & "'," & _
                        "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Example: entering at xSrNo = 5 with the 5% and 12% IGST buckets nonzero, the 5% row
            ' gets 5, this row gets 6, and xSrNo moves on to 7.
            xSrNo = xSrNo + 1
        End If
        ' Gated on tIGSTAmt18 like the other IGST rates; a zero amount writes nothing for this
        ' rate.
        If tIGSTAmt18 <> 0 Then
            '############## Insert IGST Extra(18.0 %) Ledger Entry 
            If tIGSTTax18 > 0 Then
                ' tIGSTTax18 = 180 gives cr = 180, db = 0; -180 would give db = 180 through the
                ' Else branch.
                cr = tIGSTTax18
                db = 0

            Else
                cr = 0
                db = -tIGSTTax18
            End If
            ' ##IGSTST18 matches the PR_CODE literal in this block's INSERT.
            GotPaPa("##IGSTST18")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##IGSTST18" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                        "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                        "'" & "0" & "'," & _
                        "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Each IGST block adds at most one row, so after the 18% block xSrNo has moved by the
            ' number of nonzero IGST amounts so far.
            xSrNo = xSrNo + 1
        End If
        '############## Insert IGST Extra(28.0 %) Ledger Entry 
        If tIGSTAmt28 <> 0 Then
            ' 28% IGST: tIGSTTax28 = 280 posts cr = 280; -280 posts db = 280.
            If tIGSTTax28 > 0 Then
                cr = tIGSTTax28
                db = 0

            Else
                cr = 0
                db = -tIGSTTax28
            End If
            ' ##IGSTST28 is the last IGST code; the SGST and CGST codes below follow the same
            ' pattern with their own prefixes.
            GotPaPa("##IGSTST28")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##IGSTST28" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                        "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                        "'" & "0" & "'," & _
                        "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' At most six IGST rows, one per rate, have been written when this point is reached.
            xSrNo = xSrNo + 1
        End If
        '################################ SGST & CGST ###################
        '############## Insert SGST Extra(2.5 %) Ledger Entry 
        If tSGSTAmt_25 <> 0 Then
            ' The SGST 2.5% gate checks only tSGSTAmt_25, and the CGST row for the same rate is
            ' written inside this same If. A nonzero SGST amount therefore produces two rows, SGST
            ' then CGST, with consecutive Sr_No values. A zero SGST amount skips the CGST row as
            ' well, whatever tCGSTTax_25 holds.
            If tSGSTTax_25 > 0 Then
                cr = tSGSTTax_25
                db = 0

            Else
                cr = 0
                db = -tSGSTTax_25
            End If
            ' ##SGSTST_25 is paired with the PR_CODE in the SGST INSERT; the CGST row below uses
            ' ##CGSTST_25.
            GotPaPa("##SGSTST_25")


            ' Same layout as the IGST rows; only PR_CODE changes.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##SGSTST_25" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' The SGST row has taken its number; the CGST row below takes the next one.
            xSrNo = xSrNo + 1
            '############## Insert CGST Extra(2.5 %) Ledger Entry 

            If tCGSTTax_25 > 0 Then
                ' The CGST figure is read from tCGSTTax_25 on its own, apart from the SGST tax.
                ' SGST 9 and CGST 9 give two credit rows of 9 each, and a negative CGST tax
                ' becomes a debit even if the SGST row was a credit.
                cr = tCGSTTax_25
                db = 0

            Else
                cr = 0
                ' Negation turns a negative CGST tax into a positive debit, as in the other
                ' blocks.
                db = -tCGSTTax_25
            End If
            ' ##CGSTST_25 is the code for this row in both the GotPaPa call and PR_CODE.
            GotPaPa("##CGSTST_25")

            ' The CGST INSERT repeats the SGST one with only PR_CODE changed.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##CGSTST_25" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' The 2.5% SGST/CGST pair adds two to xSrNo: entering at 10, SGST gets 10, CGST gets
            ' 11, and xSrNo leaves the block as 12.
            xSrNo = xSrNo + 1
        End If
        '############## Insert SGST Extra(3.0 %) Ledger Entry 
        If tSGSTAmt3 <> 0 Then
            ' 3% SGST: tSGSTTax3 = 4.5 posts cr = 4.5; -4.5 posts db = 4.5.
            If tSGSTTax3 > 0 Then
                cr = tSGSTTax3
                db = 0

            Else
                cr = 0
                db = -tSGSTTax3
            End If
            ' ##SGSTST3 is paired with the SGST 3% INSERT below.
            GotPaPa("##SGSTST3")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##SGSTST3" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' The CGST 3% row below is written only because tSGSTAmt3 was nonzero; it has no gate
            ' of its own.
            xSrNo = xSrNo + 1
            '############## Insert CGST Extra(3.0 %) Ledger Entry 

            If tCGSTTax3 > 0 Then
                ' A positive tCGSTTax3 goes to LD_AMTCR; zero or negative takes the Else branch
                ' and is posted as a debit of its magnitude.
                cr = tCGSTTax3
                db = 0

            Else
                cr = 0
                db = -tCGSTTax3
            End If
            ' ##CGSTST3 is the code stored in PR_CODE for this row.
            GotPaPa("##CGSTST3")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##CGSTST3" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' The 3% pair leaves xSrNo two higher than it was on entry to the block.
            xSrNo = xSrNo + 1
        End If
        '############## Insert SGST Extra(5.0 %) Ledger Entry 
        If tSGSTAmt5 <> 0 Then
            ' 5% SGST: tSGSTTax5 = 25 posts cr = 25; -25 posts db = 25.
            If tSGSTTax5 > 0 Then
                cr = tSGSTTax5
                db = 0

            Else
                cr = 0
                db = -tSGSTTax5
            End If
            ' ##SGSTST5 matches the PR_CODE literal of the next INSERT.
            GotPaPa("##SGSTST5")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##SGSTST5" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
            '############## Insert CGST Extra(5.0 %) Ledger Entry 

            If tCGSTTax5 > 0 Then
                ' tCGSTTax5 is read apart from the SGST figure; its sign alone decides debit or
                ' credit for this row.
                cr = tCGSTTax5
                db = 0

            Else
                cr = 0
                db = -tCGSTTax5
            End If
            ' ##CGSTST5 is the code written to PR_CODE for the 5% CGST row.
            GotPaPa("##CGSTST5")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##CGSTST5" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                        "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Two Sr_No values are used by the 5% pair, SGST first.
            xSrNo = xSrNo + 1
        End If
        '############## Insert SGST Extra(12.0 %) Ledger Entry 
        If tSGSTAmt12 <> 0 Then
            ' 12% SGST: tSGSTTax12 = 60 posts cr = 60; -60 posts db = 60.
            If tSGSTTax12 > 0 Then
                cr = tSGSTTax12
                db = 0

            Else
                cr = 0
                db = -tSGSTTax12
            End If
            ' ##SGSTST12 pairs with this block's SGST INSERT.
            GotPaPa("##SGSTST12")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##SGSTST12" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
            '############## Insert CGST Extra(12.0 %) Ledger Entry 

            If tCGSTTax12 > 0 Then
                ' The 12% CGST row follows the 12% SGST row, and its sign comes from tCGSTTax12
                ' alone.
                cr = tCGSTTax12
                db = 0

            Else
                cr = 0
                db = -tCGSTTax12
            End If
            ' ##CGSTST12 is stored as PR_CODE for the 12% CGST row.
            GotPaPa("##CGSTST12")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##CGSTST12" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' After the 12% pair, xSrNo is two higher than on entry to this block.
            xSrNo = xSrNo + 1
        End If
        ' The 18% SGST gate also governs the 18% CGST row written later in this block.
        If tSGSTAmt18 <> 0 Then
            '############## Insert SGST Extra(18.0 %) Ledger Entry 
            If tSGSTTax18 > 0 Then
                ' tSGSTTax18 = 90 gives cr = 90, db = 0; -90 would give db = 90.
                cr = tSGSTTax18
                db = 0

            Else
                cr = 0
                db = -tSGSTTax18
            End If
            ' ##SGSTST18 is the GotPaPa code and the PR_CODE for the 18% SGST row.
            GotPaPa("##SGSTST18")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##SGSTST18" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
            '############## Insert CGST Extra(18.0 %) Ledger Entry 

            If tCGSTTax18 > 0 Then
                ' tCGSTTax18 is read on its own: 90 posts a credit of 90, and -90 posts a debit of
                ' 90.
                cr = tCGSTTax18
                db = 0

            Else
                cr = 0
                db = -tCGSTTax18
            End If
            ' ##CGSTST18 is stored as PR_CODE for the 18% CGST row.
            GotPaPa("##CGSTST18")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##CGSTST18" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If
        '############## Insert SGST Extra(28.0 %) Ledger Entry 
        If tSGSTAmt28 <> 0 Then
            ' 28% SGST: tSGSTTax28 = 140 posts cr = 140; -140 posts db = 140.
            If tSGSTTax28 > 0 Then
                cr = tSGSTTax28
                db = 0

            Else
                cr = 0
                db = -tSGSTTax28
            End If
            ' ##SGSTST28 pairs with the SGST 28% INSERT.
            GotPaPa("##SGSTST28")


            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##SGSTST28" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
            '############## Insert CGST Extra(28.0 %) Ledger Entry 

            If tCGSTTax28 > 0 Then
                ' The last CGST row takes its sign from tCGSTTax28 alone.
                cr = tCGSTTax28
                db = 0

            Else
                cr = 0
                db = -tCGSTTax28
            End If
            ' ##CGSTST28 is the final tax code written by this method.
            GotPaPa("##CGSTST28")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "##CGSTST28" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' With every tax bucket nonzero, the tax section writes eighteen rows in total: six
            ' IGST, six SGST and six CGST.
            xSrNo = xSrNo + 1
        End If


        ' Val reads the leading number from the text, skipping spaces and stopping at the first
        ' character it cannot parse. "0.456" reads as 0.456 and rounds to 0.46, while "1,2" reads
        ' as 1 because the comma stops it. Text with no leading number yields 0, and then no
        ' round-off row is written. Math.Round with two digits rounds a midpoint to the even
        ' neighbour by default.
        v_Amount = Math.Round(Val(txtRoundOff.Text), 2)

        '############## ROUND OFF
        Dim drcr As String
        ' A negative round-off becomes a debit of its magnitude and a positive one becomes a
        ' credit: -0.35 gives db = 0.35, cr = 0, and 0.40 gives db = 0, cr = 0.40. A zero
        ' round-off matches neither branch, so db and cr are not assigned for it.
        If v_Amount < 0 Then
            drcr = "DR"
            db = -v_Amount
            cr = 0
            ' GotPaPa is called with SHEX in both nonzero branches and not at all when the
            ' round-off is zero.
            GotPaPa("SHEX")
        ElseIf v_Amount > 0 Then
            drcr = "CR"
            db = 0
            cr = v_Amount
            GotPaPa("SHEX")
        End If

        ' Because db and cr are not assigned when the round-off is zero, this separate nonzero
        ' check is what stops such a case from writing a row.
        If v_Amount <> 0 Then

            ' The round-off row uses PR_CODE 'SHEX' with the same column layout as the tax rows.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "SHEX" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' The round-off row, when written, takes the next Sr_No after the last tax row.
            xSrNo = xSrNo + 1
        End If
        '########### Other
        Dim v_Others As Double = Math.Round(Val(txtOthers.Text), 2)
        ' Grpc is passed to GotPaPa, but the INSERT below writes the literal 'OTH' rather than
        ' Grpc, so the two must be changed together.
        Dim Grpc As String = "OTH"
        Dim drcrOthers As String
        ' Other charges follow the same sign rule as round-off, with the branches in the opposite
        ' order: txtOthers "25" gives cr = 25, and "-25" gives db = 25. Text that Val reads as 0
        ' matches neither branch.
        If v_Others > 0 Then
            drcrOthers = "CR"
            db = 0
            cr = v_Others
            GotPaPa(Grpc)
        ElseIf v_Others < 0 Then
            drcrOthers = "DR"
            db = -v_Others
            cr = 0
            GotPaPa(Grpc)
        End If
        ' As with round-off, the INSERT needs this nonzero check, because a zero value leaves db
        ' and cr unassigned.
        If v_Others <> 0 Then

            ' The other-charges row carries PR_CODE 'OTH' and is the last row this method can
            ' write.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn " & _
                        "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC," & _
                        "SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id,Entry_Type) VALUES (" & _
                        "'" & CompCode & "', " & _
                        "'" & xControlNo & "', " & _
                        "'" & CurrDate & "', " & _
                        "'" & cVtype & "', " & _
                        "'" & GroupCode & "', " & _
                        "'" & "OTH" & "', " & _
                        "'" & UCase(Replace(txtVoucherNo.Text, "'", "''")) & "', " & _
                        "'" & xVdt & "', " & _
                        "" & db & ", " & _
                        "" & cr & " " & _
                        ",'" & Replace(txtPartyCode.Text, "'", "''") & "', " & _
                        "'" & FinYear & "'," & _
                                "'" & "-" & "'," & _
                        "'" & Replace(xNrr, "'", "''") & "'," & _
                                "'" & "0" & "'," & _
                                "'" & "0" & "'," & _
                        "'" & xVdt & "'," & _
                        "'" & "N" & "'," & _
                                "'" & "-" & "'," & _
                        "" & xSrNo & ",'" & UserName & "'," & _
                        "'" & "" & "')"

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' On return, xSrNo is one past the last row written here, so numbering after this call
            ' continues from that value.
            xSrNo = xSrNo + 1
        End If
    End Sub

#End Region
End Class
