' Posts a sale bill's accounting entries to Ledger_Trn and runs the form's print, edit, delete and
' first-voucher buttons. SaveLedgers writes, in order, the party row, the per-metal taxable rows
' and tax rows (IGST, or SGST plus CGST), the round-off row, then paired cash and
' cheque/card/wallet settlement rows, numbering each written row with a running Sr_No. Every query
' goes through the shared CurrCmd, CurrConn and CurrDr, with values bound by position through
' SetParameters, and the button handlers open the connection when they find it closed. The control
' number in xControlNo ties a bill together: ledger rows are stamped with it, DeleteEntries
' removes rows from four tables by it before returning stock from DeleteGrid, and printing selects
' Print_File rows by it.
Imports System.Data.OleDb

Partial Public Class trnSaleBarcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Voucher type written to each ledger row's VTYPE. cmdPrint_Click switches the report name
    ''' when it equals "SALE CHALLAN", and cmdTop_Click filters Consolidate_Trn by it.
    ''' </summary>
    Dim cVType As String
    ''' <summary>
    ''' Control number (Cno) linking a bill's rows across Item_Trn, Ledger_Trn, CONSOLIDATE_TRN and
    ''' Cash_Trn. The ledger inserts write it, DeleteEntries deletes by it, and cmdDelete_Click
    ''' clears it afterwards so a second delete exits early.
    ''' </summary>
    Dim xControlNo As String
    Dim SlNo As Integer
    ''' <summary>
    ''' Voucher date bound to VCHRDT in every ledger row, while CurrDate goes to CDT.
    ''' </summary>
    Dim vDate As String
    ''' <summary>
    ''' Working value for DeleteEntries: each grid row's pure weight is stored here before being
    ''' added back to Item_Mas.Itm_PureWt.
    ''' </summary>
    Dim xPureWt As Double
    ''' <summary>
    ''' Written as LD_FROM only on the party row. The tax and round-off rows put the party code in
    ''' LD_FROM instead.
    ''' </summary>
    Dim TrnCode As String
    ''' <summary>
    ''' Filled from Setup_Box by cmdPrint_Click. As a field, it keeps its last value when the
    ''' company has no Setup_Box row.
    ''' </summary>
    Dim BillFormatno As String

    Friend WithEvents chkIGST As System.Windows.Forms.CheckBox
    Friend WithEvents txtWallet As System.Windows.Forms.TextBox
    Friend WithEvents txtChq As System.Windows.Forms.TextBox
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents txtPCode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds the bill's items for stock reversal. DeleteEntries reads columns 0 to 5 as item code,
    ''' quantity, weight, pure weight, serial number and gem weight.
    ''' </summary>
    Friend WithEvents DeleteGrid As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' OleDb binds '?' placeholders by position, not by name, so values must be passed in the exact
    ''' order the placeholders appear, and literals inside the SQL take no slot. Clearing first lets
    ''' the one shared command be reused.
    ''' </summary>
    Private Sub SetParameters(ByVal cmd As OleDbCommand, ByVal ParamArray values() As Object)
        cmd.Parameters.Clear()
        For Each value As Object In values
            ' A Nothing value is bound as an empty string; numbers and other values pass through
            ' as they are.
            cmd.Parameters.AddWithValue("?", If(value, ""))
        Next
    End Sub

    ''' <summary>
    ''' Writes the bill's double-entry rows through the shared CurrCmd, so that command must already
    ''' be usable when this runs. SrNo starts at 1 and rises only when a row is written, so skipped
    ''' rows leave no gaps: with a zero invoice amount, the first metal row gets Sr_No 1.
    ''' </summary>
    Private Sub SaveLedgers()
        Dim SrNo As Integer = 1
        Dim xDrAmt, xCrAmt, xVAmt, xRndOff, xTotGrossWt As Double
        Dim xDrcr As String

        xDrAmt = 0 : xCrAmt = 0 : xTotGrossWt = 0 : xRndOff = 0
        ' Val reads the leading number of the text and gives 0 for blank or non-numeric input, so
        ' an empty invoice box writes no party row.
        xVAmt = Val(txtInvoiceAmt.Text)
        tIgstAmt3 = Val(txtIGSTAmt.Text) : tCGSTTax3 = Val(txtCGSTAmt.Text) : tSGSTTax3 = Val(txtSGSTAmt.Text)

        If xVAmt <> 0 Then
            ' The party is debited for a positive total and credited for a negative one; an
            ' invoice of -250 becomes LD_AMTCR 250 and LD_AMTDR 0.
            If xVAmt > 0 Then
                xDrAmt = xVAmt : xCrAmt = 0
            Else
                xDrAmt = 0 : xCrAmt = -xVAmt
            End If
            ' GotPaPa runs before each insert and PaPaLedger is then bound to MainLedger, so the
            ' lookup has to come before SetParameters.
            GotPaPa(txtPCode.Text)
            CurrCmd.CommandText _
            = "INSERT INTO Ledger_Trn " _
            & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
            & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Entry_Type) " _
            & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?,'STAG')"
            ' Sixteen values for sixteen placeholders. LD_CQ is fixed to '-' and Entry_Type to
            ' 'STAG' in the SQL itself.
            SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtPCode.Text, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, TrnCode, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()
            SrNo = SrNo + 1
        End If
        ' For an inter-state party (xPartyType "C", as CalculateTotals taxed it) the tax goes to the
        ' IGST ledgers; otherwise it is split into SGST and CGST rows. In either branch a zero
        ' taxable amount skips every tax row, including the tax amount rows.
        If xPartyType = "C" Then
            If Val(txtTaxableAmt.Text) <> 0 Then
                ' Tax-side rows put the fixed ledger code in PR_CODE and the party code in
                ' LD_FROM, the reverse of the party row. Their sign is reversed too, so a positive
                ' figure is credited: xLedGold 12000 gives LD_AMTCR 12000.
                GotPaPa("##IGSTS3")

                If xLedGold <> 0 Then
                    ' Each metal's row posts that metal's own taxable figure, its sign picking the
                    ' side. A zero figure writes no row for that metal.
                    If xLedGold > 0 Then
                        xCrAmt = xLedGold : xDrAmt = 0
                    Else
                        xCrAmt = 0 : xDrAmt = -xLedGold
                    End If
                    CurrCmd.CommandText _
                    = "INSERT INTO Ledger_Trn " _
                    & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                    & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) " _
                    & "VALUES (?, ?, ?, ?, ?, '##IGSTS3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?,'GOLD')"
                    ' Fifteen placeholders: PR_CODE, LD_CQ and Ld_Metal are literals, so the list
                    ' goes straight from GroupCode to the voucher number.
                    SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrCmd.Parameters.Clear()
                    SrNo = SrNo + 1
                End If

                If xLedSilver <> 0 Then
                    If xLedSilver > 0 Then
                        xCrAmt = xLedSilver : xDrAmt = 0
                    Else
                        xCrAmt = 0 : xDrAmt = -xLedSilver
                    End If
                    CurrCmd.CommandText _
                    = "INSERT INTO Ledger_Trn " _
                    & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                    & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) " _
                    & "VALUES (?, ?, ?, ?, ?, '##IGSTS3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?,'SILVER')"
                    SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrCmd.Parameters.Clear()
                    SrNo = SrNo + 1
                End If

                If xLedOther <> 0 Then
                    If xLedOther > 0 Then
                        xCrAmt = xLedOther : xDrAmt = 0
                    Else
                        xCrAmt = 0 : xDrAmt = -xLedOther
                    End If
                    CurrCmd.CommandText _
                    = "INSERT INTO Ledger_Trn " _
                    & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                    & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) " _
                    & "VALUES (?, ?, ?, ?, ?, '##IGSTS3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?,'OTHERS')"
                    SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrCmd.Parameters.Clear()
                    SrNo = SrNo + 1
                End If

                ' Unlike the metal rows, the tax amount row has no zero check: when tIgstTax3 is 0
                ' the Else branch runs and a row with both amounts 0 is still written.
                If tIgstTax3 > 0 Then
                    xCrAmt = tIgstTax3 : xDrAmt = 0
                Else
                    xCrAmt = 0 : xDrAmt = -tIgstTax3
                End If
                GotPaPa("##IGSTST3")
                CurrCmd.CommandText _
                = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) " _
                & "VALUES (?, ?, ?, ?, ?, '##IGSTST3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?)"
                SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrCmd.Parameters.Clear()
                SrNo = SrNo + 1
            End If
        Else
            If Val(txtTaxableAmt.Text) <> 0 Then

                GotPaPa("##LGSTS3")
                If xLedGold <> 0 Then
                    If xLedGold > 0 Then
                        xCrAmt = xLedGold : xDrAmt = 0
                    Else
                        xCrAmt = 0 : xDrAmt = -xLedGold
                    End If
                    CurrCmd.CommandText _
                    = "INSERT INTO Ledger_Trn " _
                    & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                    & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) " _
                    & "VALUES (?, ?, ?, ?, ?, '##LGSTS3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?,'GOLD')"
                    SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrCmd.Parameters.Clear()
                    SrNo = SrNo + 1
                End If

                If xLedSilver <> 0 Then
                    If xLedSilver > 0 Then
                        xCrAmt = xLedSilver : xDrAmt = 0
                    Else
                        xCrAmt = 0 : xDrAmt = -xLedSilver
                    End If
                    CurrCmd.CommandText _
                    = "INSERT INTO Ledger_Trn " _
                    & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                    & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) " _
                    & "VALUES (?, ?, ?, ?, ?, '##LGSTS3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?,'SILVER')"
                    SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrCmd.Parameters.Clear()
                    SrNo = SrNo + 1
                End If

                If xLedOther <> 0 Then
                    If xLedOther > 0 Then
                        xCrAmt = xLedOther : xDrAmt = 0
                    Else
                        xCrAmt = 0 : xDrAmt = -xLedOther
                    End If
                    CurrCmd.CommandText _
                    = "INSERT INTO Ledger_Trn " _
                    & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                    & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Ld_Metal) " _
                    & "VALUES (?, ?, ?, ?, ?, '##LGSTS3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?,'OTHERS')"
                    SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    CurrCmd.Parameters.Clear()
                    SrNo = SrNo + 1
                End If

                ' The side is picked from tSGSTTax3, but the amount is re-read from txtSGSTAmt.
                ' Both are set from the same text at the start of this method, so they agree. A
                ' zero SGST still writes a row with both amounts 0.
                If tSGSTTax3 > 0 Then
                    xCrAmt = Val(txtSGSTAmt.Text) : xDrAmt = 0
                Else
                    xCrAmt = 0 : xDrAmt = -Val(txtSGSTAmt.Text)
                End If
                GotPaPa("##SGSTST3")
                CurrCmd.CommandText _
                = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) " _
                & "VALUES (?, ?, ?, ?, ?, '##SGSTST3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?)"
                SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrCmd.Parameters.Clear()
                SrNo = SrNo + 1

                ' CGST follows the SGST rule. Its row is written after SGST, so it takes the next
                ' Sr_No.
                If tCGSTTax3 > 0 Then
                    xCrAmt = Val(txtCGSTAmt.Text) : xDrAmt = 0
                Else
                    xCrAmt = 0 : xDrAmt = -Val(txtCGSTAmt.Text)
                End If
                GotPaPa("##CGSTST3")
                CurrCmd.CommandText _
                = "INSERT INTO Ledger_Trn " _
                & "(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR" _
                & ",LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) " _
                & "VALUES (?, ?, ?, ?, ?, '##CGSTST3', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?)"
                SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrCmd.Parameters.Clear()
                SrNo = SrNo + 1
            End If
        End If

        ' The round-off sign picks the side: -0.40 debits 0.40 to SHEX and +0.40 credits 0.40. At
        ' zero neither amount is reset, but the insert below is skipped, so the leftover values
        ' are never written.
        xRndOff = Val(txtRoundOff.Text)
        If xRndOff < 0 Then
            xDrcr = "DR"
            xDrAmt = -xRndOff : xCrAmt = 0
        ElseIf xRndOff > 0 Then
            xDrcr = "CR"
            xDrAmt = 0 : xCrAmt = xRndOff
        End If
        If xRndOff <> 0 Then
            GotPaPa("SHEX")

            CurrCmd.CommandText _
            = "INSERT INTO Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT" _
            & ",LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) " _
            & "VALUES (?, ?, ?, ?, ?, 'SHEX', ?, ?, ?, ?, ?, ?,'-', ?, ?, ?, ?)"
            SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, txtPCode.Text, FinYear, txtRemark.Text, PaPaLedger, SrNo, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()
            SrNo = SrNo + 1
        End If

        ' Cash is posted as a pair of equal amounts, crediting the party and debiting CASH:
        ' txtCash 5000 writes CR 5000 to the party and DR 5000 to CASH. Zero or negative cash
        ' writes neither row.
        If Val(txtCash.Text) > 0 Then
            xDrAmt = 0 : xCrAmt = Val(txtCash.Text)
            GotPaPa("CS")
            ' Settlement rows use a shorter column list: Ld_From is 'CS', AccNo is 'SALE INVOICE'
            ' and Ld_InvNo is the voucher number, while FIN_YR, LD_NRTN, MainLedger and User_Id
            ' are not written.
            CurrCmd.CommandText _
            = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR" _
            & ",Sr_No,Ld_From,AccNo,Ld_InvNo) " _
            & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 'CS','SALE INVOICE', ?)"
            SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtPCode.Text, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, SrNo, txtVoucherNo.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()
            SrNo = SrNo + 1

            xDrAmt = Val(txtCash.Text) : xCrAmt = 0
            GotPaPa("CASH")
            CurrCmd.CommandText _
            = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR" _
            & ",Sr_No,Ld_From,AccNo,Ld_InvNo) " _
            & "VALUES (?, ?, ?, ?, ?, 'CASH', ?, ?, ?, ?, ?, 'CS','SALE INVOICE', ?)"
            SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, SrNo, txtVoucherNo.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()
            SrNo = SrNo + 1
        End If
        ' Cheque, card and wallet are summed into one pair of rows, crediting the party and
        ' debiting 'UB': 1000 + 500 + 0 gives 1500 on each side. Only the total must be positive,
        ' so a negative part just lowers it.
        If Val(txtChq.Text) + Val(txtCard.Text) + Val(txtWallet.Text) > 0 Then
            xDrAmt = 0 : xCrAmt = Val(txtChq.Text) + Val(txtCard.Text) + Val(txtWallet.Text)
            GotPaPa("CS")
            CurrCmd.CommandText _
            = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR" _
            & ",Sr_No,Ld_From,AccNo,Ld_InvNo) " _
            & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 'CS','SALE INVOICE', ?)"
            SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtPCode.Text, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, SrNo, txtVoucherNo.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()
            SrNo = SrNo + 1

            xDrAmt = Val(txtChq.Text) + Val(txtCard.Text) + Val(txtWallet.Text) : xCrAmt = 0
            GotPaPa("CS")
            CurrCmd.CommandText _
            = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR" _
            & ",Sr_No,Ld_From,AccNo,Ld_InvNo) " _
            & "VALUES (?, ?, ?, ?, ?, 'UB', ?, ?, ?, ?, ?, 'CS','SALE INVOICE', ?)"
            SetParameters(CurrCmd, CompCode, xControlNo, CurrDate, cVType, GroupCode, txtVoucherNo.Text, vDate, xDrAmt, xCrAmt, SrNo, txtVoucherNo.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()
            SrNo = SrNo + 1
        End If
    End Sub

    ''' <summary>
    ''' Every print global (LedgerCno, ReportName, PrintFileName and strSQL) is assigned before the
    ''' viewer form is created and shown.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        LedgerCno = xControlNo
        ReportName = "SALE INVOICE"
        If cVType = "SALE CHALLAN" Then
            ReportName = cVType
        End If
        ' Opened on demand and left open afterwards.
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' This command is created without CurrTrans and replaces the shared CurrCmd.
        CurrCmd = New OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        SetParameters(CurrCmd, CompCode)
        CurrDr = CurrCmd.ExecuteReader
        CurrCmd.Parameters.Clear()

        ' Only the first Setup_Box row for the company is read. The reader is closed before any
        ' other command runs, because an OleDb connection allows one open reader at a time.
        If CurrDr.HasRows Then
            CurrDr.Read()
            BillFormatno = CurrDr.Item("Retail_Bill_FormatNo").ToString
        End If
        CurrDr.Close()

        ' The report file name comes from the format number: format 3 gives "SaleBill_3.RPT". Trim
        ' of Nothing yields an empty string, giving "SaleBill_.RPT".
        PrintFileName = "SaleBill_" & (Trim(BillFormatno)) & ".RPT"

        strSQL = "Select * FROM Print_File WHERE CNo='" & xControlNo & "' "
        Dim f As New rptViewerFree
        ' The viewer opens as a child of the same MDI parent as this form.
        f.MdiParent = MdiParent
        f.Show()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Only changes form state: Flag becomes 2 and Save is re-enabled. Nothing is read or
        ' written here.
        Flag = 2

        txtVoucherDate.Focus()
        cmdSave.Enabled = True
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' The user is asked before the empty control number check, so with no bill loaded a Yes
        ' answer does nothing.
        If MessageBox.Show("Are you sure. Want to delete the bill ?", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' Concatenating with "" turns a Nothing field into an empty string, so an unset
            ' control number is caught too.
            If xControlNo & "" = "" Then Exit Sub
            DeleteEntries()
            ' Cleared only after DeleteEntries returns. If it throws, the exception leaves this
            ' handler and the field keeps the number.
            xControlNo = ""
            MessageBox.Show("Records Delete!")
        End If
    End Sub

    ''' <summary>
    ''' Removes every row for xControlNo from four transaction tables, then adds each DeleteGrid
    ''' line's quantity and weights back to the item's balances in Item_Mas. All commands carry
    ''' CurrTrans, so they join whatever transaction it holds.
    ''' </summary>
    Private Sub DeleteEntries()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' These four deletes run outside the Try, so a failure here reaches the click handler and
        ' the confirmation message is not shown. Stock is returned from DeleteGrid, not from
        ' Item_Trn, so removing the item rows first loses nothing the loop needs.
        CurrCmd = New OleDbCommand("DELETE FROM Item_Trn WHERE Cno=?", CurrConn, CurrTrans)
        SetParameters(CurrCmd, xControlNo)
        CurrCmd.ExecuteNonQuery()
        CurrCmd.Parameters.Clear()

        CurrCmd = New OleDbCommand("DELETE FROM Ledger_Trn WHERE Cno=?", CurrConn, CurrTrans)
        SetParameters(CurrCmd, xControlNo)
        CurrCmd.ExecuteNonQuery()
        CurrCmd.Parameters.Clear()

        CurrCmd = New OleDbCommand("DELETE FROM CONSOLIDATE_TRN WHERE Cno=?", CurrConn, CurrTrans)
        SetParameters(CurrCmd, xControlNo)
        CurrCmd.ExecuteNonQuery()
        CurrCmd.Parameters.Clear()

        CurrCmd = New OleDbCommand("DELETE FROM Cash_Trn WHERE Cno=?", CurrConn, CurrTrans)
        SetParameters(CurrCmd, xControlNo)
        CurrCmd.ExecuteNonQuery()
        CurrCmd.Parameters.Clear()

        Try
            Dim xItmCode As String
            Dim xQty, xWt, xGemWt, xReturnGemWt As Double
            ' Rows with an empty item code are skipped. A row is restored only when its weight is
            ' nonzero, so a line with quantity but zero weight returns nothing to stock, and an
            ' item code missing from Item_Mas updates nothing.
            For i = 0 To DeleteGrid.Rows.Count - 1
                xItmCode = ""
                If DeleteGrid.Item(0, i).Value = "" Then
                Else
                    xItmCode = DeleteGrid.Item(0, i).Value
                    xQty = Val(DeleteGrid.Item(1, i).Value)
                    xWt = Val(DeleteGrid.Item(2, i).Value)
                    xPureWt = Val(DeleteGrid.Item(3, i).Value)
                    SlNo = CInt(Val(DeleteGrid.Item(4, i).Value))
                    xGemWt = Val(DeleteGrid.Item(5, i).Value)
                    If xWt <> 0 Then
                        CurrCmd = New OleDbCommand("Select * FROM Item_Mas Where Itm_Code=? ", CurrConn, CurrTrans)
                        SetParameters(CurrCmd, xItmCode)
                        CurrDr = CurrCmd.ExecuteReader()
                        CurrCmd.Parameters.Clear()
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            ' Each balance becomes the stored balance plus the grid value, rounded
                            ' to two decimals: Itm_WBal 48.50 plus weight 12.30 gives 60.80.
                            Dim xReturnQty As Double = Math.Round(Val(CurrDr.Item("Itm_QBal").ToString) + xQty, 2)
                            Dim xReturnWt As Double = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) + xWt, 2)
                            Dim xReturnPureWt As Double = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) + xPureWt, 2)
                            xReturnGemWt = Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) + xGemWt, 2)

                            ' The reader must be closed before the UPDATE runs on the same
                            ' connection, since OleDb permits one open reader per connection.
                            If CurrDr.IsClosed = False Then
                                CurrDr.Close()
                            End If
                            CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_QBal=?, Itm_WBal=?," _
                                                     & "Itm_PureWt=?,Itm_GemBal=? WHERE Itm_Code=?", CurrConn, CurrTrans)
                            SetParameters(CurrCmd, xReturnQty, xReturnWt, xReturnPureWt, xReturnGemWt, xItmCode)
                            CurrCmd.ExecuteNonQuery()
                            CurrCmd.Parameters.Clear()

                        End If
                    End If
                End If
                ' Closes the reader on paths that skipped the update, such as an item not found,
                ' before the next row opens a new one.
                If CurrDr.IsClosed = False Then
                    CurrDr.Close()
                End If

            Next
        Catch ex As Exception
            ' Rethrowing keeps the original exception and stack, so a stock failure reaches
            ' cmdDelete_Click the same way a failed delete does. Updates already made for earlier
            ' grid rows are not undone here.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the first voucher of the current type and financial year. Ordering by VchrNo and
    ''' reading one row gives the lowest voucher number, which MoveFields then works from.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY VchrNo", CurrConn)
        SetParameters(CurrCmd, cVType, FinYear)
        CurrDr = CurrCmd.ExecuteReader
        CurrCmd.Parameters.Clear()
        ' With no matching voucher, txtVoucherNo keeps its old text and MoveFields still runs on
        ' it.
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub
End Class
