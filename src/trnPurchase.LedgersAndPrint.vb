Partial Public Class trnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts one purchase voucher to Ledger_Trn by running one INSERT per leg through the shared
    ''' CurrCmd. Every row carries the same CompCode, xControlNo, CurrDate, cVType, GroupCode,
    ''' voucher number, vDate and FinYear, so all legs of the voucher share a CNO. Amounts come from
    ''' the form's text boxes through Val, which gives 0 for blank or non-numeric text, so an empty
    ''' box just skips its leg. In every row at most one of LD_AMTDR and LD_AMTCR is non-zero.
    ''' </summary>
    Private Sub SaveLedgers()
        Dim xLedAmt As Double
        Dim xTaxableAmt As Double
        Dim xDrAmt As Double
        Dim xCrAmt As Double
        Dim xINVAmt As Double
        Dim xRoundOffAMT As Double
        Dim xDRCR As String
        ' Sr_No counter. It starts at 1 and is raised after each executed INSERT, so the rows get
        ' consecutive numbers in the order they are written: supplier, taxable, tax, TCS, round
        ' off, others, then the paid pair.
        Dim xSrNo As Integer

        xSrNo = 1
        xDrAmt = 0
        xCrAmt = 0
        xTaxableAmt = 0
        xINVAmt = 0

        'Supplier A/c
        xLedAmt = Val(txtInvAmt.Text)
        ' Supplier leg, posted only when the invoice total is non-zero. A positive total credits
        ' the supplier and a negative total debits it with the sign removed. For example, 1180
        ' gives LD_AMTCR 1180 and LD_AMTDR 0, while -200 gives LD_AMTDR 200 and LD_AMTCR 0.
        If xLedAmt <> 0 Then
            If xLedAmt > 0 Then
                xCrAmt = xLedAmt
                xDrAmt = 0
            Else
                xCrAmt = 0
                xDrAmt = -xLedAmt
            End If
            ' GotPaPa is called with the same account code the INSERT posts to, just before the
            ' statement is built, because the statement then writes PaPaLedger into MainLedger.
            ' Each leg below keeps this call-then-insert order.
            GotPaPa(txtCsCode.Text)
            ' Only this row sets Entry_Type ('STAG') and puts TrnCode in LD_FROM. Every later leg
            ' writes the supplier code txtCsCode into LD_FROM instead.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Entry_Type) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '" & txtCsCode.Text & "', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & TrnCode & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','STAG')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If

        ' The tax layout is chosen by the first test that matches. A non-zero IGST posts to the
        ' IGST ledgers. Otherwise a non-zero CGST+SGST sum posts to the local ledgers. Otherwise a
        ' single #GST-P row is written. IGST wins even when CGST or SGST also hold values, and
        ' those values are then not posted. Example: CGST 90 with SGST -90 sums to 0, so the third
        ' branch runs.
        If Val(txtIGSTAmt.Text) <> 0 Then

            GotPaPa("##IGSTP3")
            ' The metal test uses case-sensitive Contains, so "Gold" or "GOLD" matches but "gold"
            ' does not. Gold is tested before Silver, and any other name is tagged OTHERS. The
            ' three branches differ only in the Ld_Metal value written; the amounts are worked out
            ' the same way.
            If xMetalName.Contains("Gold") Or xMetalName.Contains("GOLD") Then
                ' A positive taxable amount is debited. A zero or negative amount goes to the
                ' credit column negated, so -500 gives LD_AMTCR 500. A zero amount still writes a
                ' row with 0 in both columns.
                If Val(txtTaxableAmt.Text) > 0 Then
                    xDrAmt = Val(txtTaxableAmt.Text)
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -Val(txtTaxableAmt.Text)
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##IGSTP3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','GOLD')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            ElseIf xMetalName.Contains("Silver") Or xMetalName.Contains("SILVER") Then
                If Val(txtTaxableAmt.Text) > 0 Then
                    xDrAmt = Val(txtTaxableAmt.Text)
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -Val(txtTaxableAmt.Text)
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##IGSTP3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','SILVER')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            Else
                If Val(txtTaxableAmt.Text) > 0 Then
                    xDrAmt = Val(txtTaxableAmt.Text)
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -Val(txtTaxableAmt.Text)
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##IGSTP3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','OTHERS')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            End If

            ' The IGST amount is split by sign onto ##IGSTPT3. For example, 90 gives LD_AMTDR 90,
            ' and -90 gives LD_AMTCR 90.
            If Val(txtIGSTAmt.Text) > 0 Then
                xDrAmt = Val(txtIGSTAmt.Text)
                xCrAmt = 0
            Else
                xDrAmt = 0
                xCrAmt = -Val(txtIGSTAmt.Text)
            End If

            GotPaPa("##IGSTPT3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##IGSTPT3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1

        ElseIf Val(txtCGSTAmt.Text) + Val(txtSGSTAmt.Text) <> 0 Then

            ' This branch is reached only when IGST is zero and CGST+SGST is non-zero. The taxable
            ' amount goes to ##LGSTP3 with the same metal tagging and the same sign handling as
            ' the IGST branch.
            GotPaPa("##LGSTP3")
            If xMetalName.Contains("Gold") Or xMetalName.Contains("GOLD") Then
                If Val(txtTaxableAmt.Text) > 0 Then
                    xDrAmt = Val(txtTaxableAmt.Text)
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -Val(txtTaxableAmt.Text)
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##LGSTP3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','GOLD')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            ElseIf xMetalName.Contains("Silver") Or xMetalName.Contains("SILVER") Then
                If Val(txtTaxableAmt.Text) > 0 Then
                    xDrAmt = Val(txtTaxableAmt.Text)
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -Val(txtTaxableAmt.Text)
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##LGSTP3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','SILVER')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            Else
                If Val(txtTaxableAmt.Text) > 0 Then
                    xDrAmt = Val(txtTaxableAmt.Text)
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -Val(txtTaxableAmt.Text)
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##LGSTP3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','OTHERS')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            End If

            ' SGST and CGST each get their own row, because the branch test looked only at their
            ' sum. With SGST 0 and CGST 30, a 0/0 row is written on ##SGSTPT3 and a 30 debit on
            ' ##CGSTPT3.
            If Val(txtSGSTAmt.Text) > 0 Then
                xDrAmt = Val(txtSGSTAmt.Text)
                xCrAmt = 0
            Else
                xDrAmt = 0
                xCrAmt = -Val(txtSGSTAmt.Text)
            End If

            GotPaPa("##SGSTPT3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##SGSTPT3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1

            ' CGST follows SGST, so its row takes the next Sr_No after the SGST row.
            If Val(txtCGSTAmt.Text) > 0 Then
                xDrAmt = Val(txtCGSTAmt.Text)
                xCrAmt = 0
            Else
                xDrAmt = 0
                xCrAmt = -Val(txtCGSTAmt.Text)
            End If

            GotPaPa("##CGSTPT3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##CGSTPT3', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1

        Else

            'GST Ledger
            GotPaPa("#GST-P")
            ' No tax amount was entered, so one #GST-P row is written instead of taxable and tax
            ' rows. Its amount comes from xLedGold, xLedSilver or xLedOther, picked by the same
            ' metal test. These fields are not set in this method, so the row uses whatever values
            ' they hold when SaveLedgers runs.
            If xMetalName.Contains("Gold") Or xMetalName.Contains("GOLD") Then
                If xLedGold > 0 Then
                    xDrAmt = xLedGold
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -xLedGold
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '#GST-P', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','GOLD')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            ElseIf xMetalName.Contains("Silver") Or xMetalName.Contains("SILVER") Then
                ' Silver takes the same sign split as gold, using xLedSilver. For example, -75
                ' gives LD_AMTCR 75.
                If xLedSilver > 0 Then
                    xDrAmt = xLedSilver
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -xLedSilver
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '#GST-P', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','SILVER')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            Else
                ' Names that match neither metal use xLedOther. A zero value still writes a 0/0
                ' row here, because nothing in this branch tests for zero.
                If xLedOther > 0 Then
                    xDrAmt = xLedOther
                    xCrAmt = 0
                Else
                    xDrAmt = 0
                    xCrAmt = -xLedOther
                End If
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '#GST-P', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "','OTHERS')"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                xSrNo = xSrNo + 1
            End If

        End If

        'TCS A/c
        If Val(txtTCSAmt.Text) <> 0 Then
            ' The TCS amount is placed in xCrAmt, but the VALUES list puts xCrAmt in the LD_AMTDR
            ' position and xDrAmt in LD_AMTCR. So a TCS of 25 lands as LD_AMTDR 25 and LD_AMTCR 0,
            ' and a negative TCS stays negative in LD_AMTDR. This row omits MainLedger. It fills
            ' LD_DISC, SLNO, LD_RECODT, LD_BOUNCE and Invoice_Type instead.
            xCrAmt = Val(txtTCSAmt.Text)
            xDrAmt = 0
            GotPaPa("##TCSP")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Invoice_Type,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##TCSP', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xCrAmt & ", " & xDrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','0','0','" & vDate & "','N','-'," & xSrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If

        'RoundOff A/c
        xRoundOffAMT = Val(txtRoundOff.Text)
        ' Round-off sign split. A negative value becomes a positive credit, and a positive value
        ' becomes a debit. For example, -0.40 gives LD_AMTCR 0.40, and 0.60 gives LD_AMTDR 0.60.
        ' When the value is zero, neither variable is touched and they still hold the TCS figures,
        ' but the guard below then skips the insert.
        If xRoundOffAMT < 0 Then
            xDRCR = "DR"
            xCrAmt = -xRoundOffAMT
            xDrAmt = 0
        ElseIf xRoundOffAMT > 0 Then
            xDRCR = "CR"
            xCrAmt = 0
            xDrAmt = xRoundOffAMT
        End If

        ' The round-off row is posted to SHEX only when a non-zero amount was entered.
        If xRoundOffAMT <> 0 Then
            GotPaPa("SHEX")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'SHEX', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "'," & xSrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If

        'Other A/c
        Dim xOtherAmt As Double
        Dim xOtherDR As String
        Dim xOtherPCode As String

        xOtherAmt = Val(txtOthers.Text)
        xOtherPCode = "OTH"

        ' Both amounts are reset first, so a zero entry cannot carry over figures from the
        ' round-off leg. A positive "others" amount debits OTH, and a negative one credits it. For
        ' example, -15 gives LD_AMTCR 15.
        xDrAmt = 0
        xCrAmt = 0
        If xOtherAmt < 0 Then
            xOtherDR = "CR"
            xCrAmt = -xOtherAmt
            xDrAmt = 0
        ElseIf xOtherAmt > 0 Then
            xOtherDR = "DR"
            xCrAmt = 0
            xDrAmt = xOtherAmt
        End If

        If xOtherAmt <> 0 Then
            GotPaPa(xOtherPCode)
            ' This is the only row that upper-cases the voucher number with UCase. It also stores
            ' txtRefNo in Cons_Refno and fixed placeholder values in the LD_DISC, SLNO, LD_RECODT
            ' and LD_BOUNCE columns.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VchrNo,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,Cons_Refno,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '" & xOtherPCode & "', '" & UCase(txtVoucherNo.Text) & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & " ,'" & txtCsCode.Text & "', '" & FinYear & "','-','" & txtRemark.Text & "','0','0','" & vDate & "','N','" & txtRefNo.Text & "'," & xSrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If

        ' Only a positive paid amount is posted, as a pair of rows for the same amount: the
        ' supplier is debited and CASH is credited. For example, 500 gives the supplier LD_AMTDR
        ' 500 and CASH LD_AMTCR 500, on consecutive Sr_No values.
        If Val(txtPaidAmt.Text) > 0 Then
            xDrAmt = Val(txtPaidAmt.Text)
            xCrAmt = 0

            GotPaPa(txtCsCode.Text)
            ' In these two rows Ld_From holds the supplier code and AccNo holds the literal
            ' 'PURCHASE INVOICE', whatever cVType is. Neither row sets Ld_Metal or Entry_Type.
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,AccNo,FIN_YR,LD_CQ,LD_NRTN,MainLedger,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '" & txtCsCode.Text & "', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & "," & xSrNo & ",'" & txtCsCode.Text & "','PURCHASE INVOICE', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "','" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1

            xDrAmt = 0
            xCrAmt = Val(txtPaidAmt.Text)

            ' GotPaPa is called again with "CASH" before the second row, so this INSERT reads
            ' PaPaLedger after that call rather than after the supplier call.
            GotPaPa("CASH")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,AccNo,FIN_YR,LD_CQ,LD_NRTN,MainLedger,User_Id) VALUES ('" & CompCode & "', '" & xControlNo & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'CASH', '" & txtVoucherNo.Text & "', '" & vDate & "', " & xDrAmt & ", " & xCrAmt & "," & xSrNo & ",'" & txtCsCode.Text & "','PURCHASE INVOICE', '" & FinYear & "','-','" & txtRemark.Text & "','" & PaPaLedger & "','" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            xSrNo = xSrNo + 1
        End If

    End Sub

    ''' <summary>
    ''' Prints the voucher by setting LedgerCno, ReportName and strSQL, which are declared outside
    ''' this method, and then opening rptViewer as a child of this form's MdiParent. The viewer is
    ''' created only after all three are assigned.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        LedgerCno = xControlNo
        ReportName = "PURCHASE INVOICE"
        ' The report name switches only on an exact match of "PURCHASE CHALLAN". Any other cVType
        ' prints as PURCHASE INVOICE.
        If cVType = "PURCHASE CHALLAN" Then
            ReportName = cVType
        End If
        ' The query selects the Print_File rows whose CNo equals xControlNo. This is the same
        ' control number SaveLedgers writes into CNO on the ledger rows.
        strSQL = "Select * FROM Print_File WHERE CNo='" & xControlNo & "' "
        Dim frmView As New rptViewer
        frmView.MdiParent = MdiParent
        frmView.Show()
    End Sub
End Class
