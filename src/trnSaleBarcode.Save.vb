' Saves a sale invoice or challan voucher entered on this form. It first checks the voucher date
' and entry and totals GST from the form and from per-rate accumulators kept outside this method.
' Then, in one transaction, it adds or updates the customer, the voucher header (Consolidate_Trn)
' and the party row (Cash_Trn). It writes one Item_Trn row per filled grid line with that line's
' taxable value and tax, lowers the item's weight and stone balances in Item_Mas, and posts
' ledgers through SaveLedgers. Flag carries the voucher state: 1 builds a new control number, 2
' removes the old rows first, and 3 blocks saving again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class trnSaleBarcode
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The steps run in a fixed order: date and entry checks, then tax totals, then a fresh
    ''' connection and transaction, then customer, header, party, item lines and ledgers, then
    ''' commit. Every database command goes through the shared CurrCmd on CurrTrans, so any failure
    ''' inside the Try undoes the whole voucher.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim xNWt As Double
        Dim Xrate As Double
        Dim ItmVatp As Double
        Dim XCQty As Integer
        Dim ItDesc As String
        Dim tTaxableAMt As Double
        Dim tTaxAmt As Double
        Dim xItemCode As String
        Dim XRatePer As Double
        Dim XPurity As Double
        Dim XDis As Double
        Dim ItWt As Double
        Dim ItNetWt As Double
        Dim XPolish As Double
        Dim xGoldHSN As String
        Dim xMakingRate As Double
        Dim tBatchWt As Double
        Dim tBatchQty As Double
        Dim tBatchPureWt As Double
        Dim xPolishPer As Double
        Dim XPCode As String
        Dim xSlabType As String
        Dim xStoneWt As Double
        Dim xStoneRate As Double
        Dim XMrp As Double
        Dim ItmBals As Double
        Dim xStoneName As String
        Dim Itt As Double
        Dim Itc As Double
        Dim Its As Double
        Dim LinkLedger As String
        Dim MakingAmt As Double
        Dim TTaxAmount As Double = 0
        Dim xIGSTTAX As Double = 0
        Dim XIGSTAXABLE As Double = 0
        Dim TIgstAmount As Double = 0
        Dim xCGSTTAX As Double = 0
        Dim CGSTAXABLE As Double = 0
        Dim ItemAmount As Double
        Dim TCgstAmount As Double = 0
        Dim xSGSTTAX As Double = 0
        Dim SGSTAXABLE As Double = 0
        Dim XTAXABLE As Double = 0
        Dim xTotTax As Double = 0
        Dim PolishAmt, StonrAMt, IDiscount, FinalAmt, xTaxAMt As Double

        ' The financial-year bounds are inclusive, so a date on FinStart or FinEnd itself is
        ' accepted.
        If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
            MsgBox("Crossing Financial Year Limitations. Please Check?", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' CheckEntery must set xChecked to True for the save to go on. Resetting it first stops a
        ' True left over from an earlier click from passing a failed check.
        xChecked = False
        CheckEntery()
        If xChecked = False Then
            Exit Sub
        End If

        ' Val reads only the leading number in the text, so a blank or non-numeric box counts as
        ' 0.
        XTAXABLE = Math.Round(Val(txtTaxableAmt.Text), 2)
        ' For example, IGST 0, SGST 150.00 and CGST 150.00 give a total tax of 300.00.
        xTotTax = Math.Round(Val(txtIGSTAmt.Text) + Val(txtSGSTAmt.Text) + Val(txtCGSTAmt.Text), 2)
        ' The IGST base is filled only when IGST is charged. Otherwise it stays 0 in the header.
        If Val(txtIGSTAmt.Text) <> 0 Then
            xIGSTTAX = Math.Round(Val(txtIGSTAmt.Text), 2)
            XIGSTAXABLE = Math.Round(XTAXABLE, 2)
        End If

        ' CGST and SGST are each levied on the whole taxable amount, as IGST is. For example, a
        ' taxable amount of 10000 gives 10000 for CGST and 10000 for SGST.
        If Val(txtCGSTAmt.Text) <> 0 Then
            xCGSTTAX = Math.Round(Val(txtCGSTAmt.Text), 2)
            CGSTAXABLE = Math.Round(XTAXABLE, 2)
            xSGSTTAX = Math.Round(Val(txtSGSTAmt.Text), 2)
            SGSTAXABLE = Math.Round(XTAXABLE, 2)
        End If

        ' Each rate bucket adds the IGST and CGST taxable accumulators. The 3% bucket instead
        ' takes the bill's taxable amount from the form.
        Dim tTaxable0 As Double = Math.Round(tIGSTAmt0 + tCGSTAmt0, 2)
        Dim tTaxable_25 As Double = Math.Round(tIgstAmt_25 + tCGSTAmt_25, 2)
        Dim tTaxable3 As Double = Math.Round(XTAXABLE, 2)
        Dim tTaxable5 As Double = Math.Round(tIGSTAmt5 + tCGSTAmt5, 2)
        Dim tTaxable12 As Double = Math.Round(tIGSTAmt12 + tCGSTAmt12, 2)
        Dim tTaxable18 As Double = Math.Round(tIGSTAmt18 + tCGSTAmt18, 2)
        Dim tTaxable28 As Double = Math.Round(tIGSTAmt28 + tCGSTAmt28, 2)

        ' These hold the totals across all rate buckets in shared fields. They are not written by
        ' this method's SQL.
        tTaxableIGST = tIGSTAmt0 + tIgstAmt_25 + tIgstAmt3 + tIGSTAmt5 + tIGSTAmt12 + tIGSTAmt18 + tIGSTAmt28 + tIGSTAmt40
        tTaxableSGST = tCGSTAmt0 + tCGSTAmt_25 + tLTaxable3 + tCGSTAmt5 + tCGSTAmt12 + tCGSTAmt18 + tCGSTAmt28 + tCGSTAmt40

        tTaxableSGST = tTaxableSGST

        ' Tax per rate is the sum of its IGST, CGST and SGST parts. The 3% tax is the bill total
        ' computed above.
        Dim tTax_25 As Double = Math.Round(tIgstTax_25 + tCGSTTax_25 + tSGSTTax_25, 2)
        Dim tTax3 As Double = Math.Round(xTotTax, 2)
        Dim tTax5 As Double = Math.Round(tIGSTTax5 + tCGSTTax5 + tSGSTTax5, 2)
        Dim tTax12 As Double = Math.Round(tIGSTTax12 + tCGSTTax12 + tSGSTTax12, 2)
        Dim tTax18 As Double = Math.Round(tIGSTTax18 + tCGSTTax18 + tSGSTTax18, 2)
        Dim tTax28 As Double = Math.Round(tIGSTTax28 + tCGSTTax28 + tSGSTTax28, 2)

        ' With no tax at 3%, its taxable base is cleared so that no base is reported without tax.
        If tTax3 = 0 Then
            tTaxable3 = 0
        End If

        BillLedger = False
        ' The text is formatted month first because it is inserted straight into SQL text as the
        ' entry date (Cdt).
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = dtpVoucherDate.Value.Date
        ' A blank cheque number is stored as "-" in the header.
        If txtChqNo.Text = "" Then
            txtChqNo.Text = "-"
        End If
        ' The payment mode is C only when cash equals the invoice amount exactly. For example,
        ' invoice 5000 with cash 5000 gives C, and cash 3000 gives R.
        If Val(txtInvoiceAmt.Text) - Val(txtCash.Text) = 0 Then
            PayMd = "C"
        Else
            PayMd = "R"
        End If

        CheckMoney()

        ' Flag becomes 3 only after a successful save further below, so a second click on the same
        ' voucher stops here.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        ' The party type is stored in the header as Cn_LC.
        LinkLedger = xPartyType

        ' Any open connection is closed and reopened so that the transaction starts on a fresh
        ' connection with the current connection string.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        ' ReadCommitted isolation. CurrCmd is bound to this transaction, and every later command
        ' reuses CurrCmd.
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        ' Only a voucher being modified runs this step, and it runs before its old rows are
        ' deleted.
        If Flag = 2 Then
            ModificationEntries("MODIFY")
        End If
        Try
            ' A modified voucher's old rows are deleted and its stock returned on this
            ' transaction, so the Rollback in the Catch brings them back.
            If Flag = 2 Then
                DeleteEntries()
            End If
            ' A new voucher number is left-padded to six characters. For example, "42" becomes
            ' "000042", and "1234567" keeps only its last six characters, "234567". The control
            ' number joins the year, the company, "CS", that number and JWSALE or JWCHALLAN.
            If Flag = 1 Then
                txtVoucherNo.Text = Strings.Right("000000" + Trim(txtVoucherNo.Text), 6)
                If cVType = "SALE INVOICE" Then
                    xControlNo = FinYear & CompCode & "CS" & UCase(txtVoucherNo.Text) & "JWSALE"
                Else
                    xControlNo = FinYear & CompCode & "CS" & UCase(txtVoucherNo.Text) & "JWCHALLAN"
                End If
            End If
            ' A voucher being modified keeps the control number it already has. The number is
            ' rebuilt here only when none is set.
            If xControlNo = "" Then
                If cVType = "SALE INVOICE" Then
                    xControlNo = FinYear & CompCode & "CS" & UCase(txtVoucherNo.Text) & "JWSALE"
                Else
                    xControlNo = FinYear & CompCode & "CS" & UCase(txtVoucherNo.Text) & "JWCHALLAN"
                End If
            End If
            ' SaveErrMsg names the current stage of the save. It is changed to "ModifyItem" once
            ' item lines are written.
            SaveErrMsg = "Customer Master Trn"

            ' Customers are matched by phone number. A match is updated and no match is inserted
            ' with type CUS. Doubling each quote keeps a name such as O'Neil intact in the SQL
            ' text.
            CurrCmd.CommandText = "Select Cust_Phone FROM Customer_Mas Where Cust_Phone='" & Replace(txtPhone.Text, "'", "''") & "' "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If Not CurrDr.HasRows Then
                CurrCmd.CommandText = "INSERT INTO Customer_Mas (Cust_Name,Cust_Address,Cust_Phone,Cust_Type,Cust_PAN,Cust_Aadhar,Cust_GST,Cust_City,Cust_PIN) VALUES ('" & Replace(txtPName.Text, "'", "''") & "','" & Replace(txtAddress.Text, "'", "''") & "','" & Replace(txtPhone.Text, "'", "''") & "','CUS','" & Replace(txtPAN.Text, "'", "''") & "','" & Replace(txtAadhar.Text, "'", "''") & "','" & Replace(txtGSTno.Text, "'", "''") & "','" & Replace(txtCity.Text, "'", "''") & "','" & Replace(txtPin.Text, "'", "''") & "') "
            Else
                CurrCmd.CommandText = "UPDATE Customer_Mas SET Cust_Name='" & Replace(txtPName.Text, "'", "''") & "',Cust_Address='" & Replace(txtAddress.Text, "'", "''") & "',Cust_Phone='" & Replace(txtPhone.Text, "'", "''") & "',Cust_Type='CUS',Cust_PAN='" & Replace(txtPAN.Text, "'", "''") & "',Cust_Aadhar='" & Replace(txtAadhar.Text, "'", "''") & "',Cust_Gst='" & Replace(txtGSTno.Text, "'", "''") & "',Cust_City='" & Replace(txtCity.Text, "'", "''") & "' ,Cust_PIN='" & Replace(txtPin.Text, "'", "''") & "' Where Cust_Phone='" & Replace(txtPhone.Text, "'", "''") & "'  "

            End If
            ' The reader must be closed before the next command runs on the same connection,
            ' because ADO.NET allows one open reader per connection by default.
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If

            ' The header is upserted by control number. Cn_Dis stores the bill discount plus the
            ' item discount, and Cn_Tax stores all three tax amounts. Only the INSERT sets Cn_Form
            ' to '#GST-S'. The UPDATE leaves Cn_Form as it was.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno='" & Replace(xControlNo, "'", "''") & "' "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno='" & Replace(xControlNo, "'", "''") & "',Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo='" & Replace(txtVoucherNo.Text, "'", "''") & "',VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code='" & Replace(txtPCode.Text, "'", "''") & "',Cn_Gross=" & Val(txtGross.Text) & ",Cn_Making=" & Val(txtMakingCharge.Text) & ",Cn_Dis=" & Val(txtDisAmt.Text) + Val(txtItemDiscount.Text) & ",Cn_Others=" & 0 & ",Cn_Se=" & Val(txtRoundOff.Text) & ",Cn_Net=" & Val(txtInvoiceAmt.Text) & ",Cn_Amtpay=" & totRec & ",Cn_Paymd='" & PayMd & "',Cn_Canc='N',COMPANY_CODE='" & CompCode & "',Bill_Sufix='JW',Bill_Series='JW',Cn_LC='" & LinkLedger & "',Cn_Narr='" & Replace(txtRemark.Text, "'", "''") & "',PAY_CASH=" & Val(txtCash.Text) & ",PAY_CARD=" & Val(txtCard.Text) & ",PAY_BANK=" & Val(txtChq.Text) & ",PAY_RTGS=" & Val(txtWallet.Text) & ",PAY_OLDJAMT=" & Val(txtOldJAmt.Text) & ",Card_Date='" & dtpVoucherDate.Value.Date & "',Bank_Name='-',Cn_ChqNo='" & Replace(txtChqNo.Text, "'", "''") & "',Cn_ChqDt='" & dtpChqDt.Value.Date & "',Cn_GstNo='" & Replace(txtGSTno.Text, "'", "''") & "',Cn_PolishChg=" & Val(txtPolishChg.Text) & ",Cn_Surper='" & Val(txtDisPer.Text) & "',CN_ESTMATE=" & Val(txtHalmarkChg.Text) & ",Cn_Tax=" & xIGSTTAX + xSGSTTAX + xCGSTTAX & ",Cn_IgstAmt=" & xIGSTTAX & ",Cn_SgstAmt=" & xSGSTTAX & ",Cn_CgstAmt=" & xCGSTTAX & ",CN_IGSTTaxableAmt=" & XIGSTAXABLE & ",CN_SGSTTaxableAmt=" & SGSTAXABLE & ",CN_CGSTTaxableAmt=" & CGSTAXABLE & ",Taxable0=" & tTaxable0 & ",Taxable_25=" & tTaxable_25 & ",Tax_25=" & tTax_25 & ",Taxable3=" & tTaxable3 & ",Tax3=" & tTax3 & ",Taxable5=" & tTaxable5 & ",Tax5=" & tTax5 & ",Taxable12=" & tTaxable12 & ",Tax12=" & tTax12 & ",Taxable18=" & tTaxable18 & ",Tax18=" & tTax18 & ",Taxable28=" & tTaxable28 & ",Tax28=" & tTax28 & ",Cn_Doctor='" & Replace(txtPhone.Text, "'", "''") & "',Cn_Person='" & Replace(txtPName.Text, "'", "''") & "',Cn_PAdd='" & Replace(txtAddress.Text, "'", "''") & "'  WHERE Cno='" & Replace(xControlNo, "'", "''") & "'"
            Else
                CurrCmd.CommandText =
                "INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Dis,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE,Bill_Sufix,Cn_LC,Bill_Series,Cn_Narr,Cn_Form,PAY_CASH,PAY_CARD,PAY_BANK,PAY_RTGS,PAY_OLDJAMT,Card_Date,Bank_Name,Cn_ChqNo,Cn_ChqDt,Cn_GstNo,Cn_PolishChg,Cn_Surper,CN_ESTMATE,Cn_Tax,Cn_IgstAmt,Cn_SgstAmt,Cn_CgstAmt,CN_IGSTTaxableAmt,CN_SGSTTaxableAmt,CN_CGSTTaxableAmt,Taxable0,Taxable_25,Tax_25,Taxable3,Tax3,Taxable5,Tax5,Taxable12,Tax12,Taxable18,Tax18,Taxable28,Tax28,Cn_Doctor,Cn_Person,Cn_PAdd) " &
                "VALUES ('" & Replace(xControlNo, "'", "''") & "','" & CurrDate & "','" & cVType & "','" & Replace(txtVoucherNo.Text, "'", "''") & "','" & vDate & "', '" & FinYear & "','" & Replace(txtPCode.Text, "'", "''") & "'," & Val(txtGross.Text) & "," & Val(txtMakingCharge.Text) & "," & Val(txtDisAmt.Text) + Val(txtItemDiscount.Text) & "," & 0 & "," & Val(txtRoundOff.Text) & "," & Val(txtInvoiceAmt.Text) & "," & totRec & ",'" & PayMd & "','N','" & CompCode & "','JW','" & LinkLedger & "','JW','" & Replace(txtRemark.Text, "'", "''") & "','#GST-S'," & Val(txtCash.Text) & "," & Val(txtCard.Text) & "," & Val(txtChq.Text) & "," & Val(txtWallet.Text) & "," & Val(txtOldJAmt.Text) & ",'" & dtpVoucherDate.Value.Date & "','-','" & Replace(txtChqNo.Text, "'", "''") & "','" & dtpChqDt.Value.Date & "','" & Replace(txtGSTno.Text, "'", "''") & "'," & Val(txtPolishChg.Text) & ",'" & Val(txtDisPer.Text) & "'," & Val(txtHalmarkChg.Text) & "," & xIGSTTAX + xSGSTTAX + xCGSTTAX & "," & xIGSTTAX & "," & xSGSTTAX & "," & xCGSTTAX & "," & XIGSTAXABLE & "," & SGSTAXABLE & "," & CGSTAXABLE & "," & tTaxable0 & "," & tTaxable_25 & "," & tTax_25 & "," & tTaxable3 & "," & tTax3 & "," & tTaxable5 & "," & tTax5 & "," & tTaxable12 & "," & tTax12 & "," & tTaxable18 & "," & tTax18 & "," & tTaxable28 & "," & tTax28 & ",'" & Replace(txtPhone.Text, "'", "''") & "','" & Replace(txtPName.Text, "'", "''") & "','" & Replace(txtAddress.Text, "'", "''") & "') "
            End If

            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If

            ' The party row is also keyed by control number. The GST number is written to both
            ' LST_CST and GSTIN.
            CurrCmd.CommandText = "Select Cno FROM  Cash_Trn Where Cno='" & Replace(xControlNo, "'", "''") & "' "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrCmd.CommandText = "Update Cash_Trn Set Cno='" & Replace(xControlNo, "'", "''") & "',FIN_YR='" & FinYear & "',VchrNo='" & Replace(txtVoucherNo.Text, "'", "''") & "',VchrDt='" & vDate & "',NAME='" & Replace(txtPName.Text, "'", "''") & "',ADDRESS='" & Replace(txtAddress.Text, "'", "''") & "',CITY='" & Replace(txtCity.Text, "'", "''") & "',PHONE='" & Replace(txtPhone.Text, "'", "''") & "',LST_CST='" & Replace(txtGSTno.Text, "'", "''") & "',PIN='" & Replace(txtPin.Text, "'", "''") & "',PAN='" & Replace(txtPAN.Text, "'", "''") & "',AADHAR='" & Replace(txtAadhar.Text, "'", "''") & "',GSTIN='" & Replace(txtGSTno.Text, "'", "''") & "' WHERE Cno='" & Replace(xControlNo, "'", "''") & "'"
            Else
                CurrCmd.CommandText =
                "INSERT INTO Cash_Trn (Cno,FIN_YR,VchrNo,VchrDt,NAME,ADDRESS,CITY,PHONE,LST_CST,PIN,PAN,AADHAR,GSTIN) " &
                "VALUES ('" & Replace(xControlNo, "'", "''") & "', '" & FinYear & "','" & Replace(txtVoucherNo.Text, "'", "''") & "','" & vDate & "','" & Replace(txtPName.Text, "'", "''") & "','" & Replace(txtAddress.Text, "'", "''") & "', '" & Replace(txtCity.Text, "'", "''") & "', '" & Replace(txtPhone.Text, "'", "''") & "','" & Replace(txtGSTno.Text, "'", "''") & "','" & Replace(txtPin.Text, "'", "''") & "', '" & Replace(txtPAN.Text, "'", "''") & "','" & Replace(txtAadhar.Text, "'", "''") & "','" & Replace(txtGSTno.Text, "'", "''") & "' ) "
            End If
            ' The reader opened by the Cash_Trn lookup is closed before the upsert runs.
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            ' Rows whose column 1 is empty are skipped. In VB a Nothing value compares equal to
            ' "", so the grid's blank new row is skipped too.
            For i = 0 To ItemGrid.Rows.Count - 1 Step 1
                xItemCode = ""
                If ItemGrid.Item(1, i).Value = "" Then
                Else
                    XPCode = ItemGrid(0, i).Value
                    ItDesc = UCase(ItemGrid(2, i).Value)
                    ' Line breaks are removed from the description. A description of fewer than
                    ' two characters is stored as "-".
                    ItDesc = ItDesc.Replace(Chr(13), "").Replace(Chr(10), "")
                    If Len(ItDesc) < 2 Then
                        ItDesc = "-"
                    End If
                    If ItDesc = "" Then
                        ItDesc = "-"
                    End If
                    MetalName = ItemGrid.Item(3, i).Value
                    XPurity = ItemGrid.Item(4, i).Value
                    ItWt = Val(ItemGrid.Item(5, i).Value)
                    ItNetWt = Val(ItemGrid.Item(6, i).Value)
                    XCQty = Val(ItemGrid.Item(7, i).Value)
                    xStoneName = ItemGrid.Item(8, i).Value
                    xStoneWt = Val(ItemGrid.Item(9, i).Value)
                    xStoneRate = Val(ItemGrid.Item(10, i).Value)
                    ' A missing stone name is stored as "-", and a given one is uppercased.
                    If xStoneName = "" Then
                        xStoneName = "-"
                    Else
                        xStoneName = UCase(xStoneName)
                    End If
                    ' The rate is applied to net weight (column 6), not gross weight.
                    xNWt = Val(ItemGrid.Item(6, i).Value)
                    Xrate = Val(ItemGrid.Item(11, i).Value)
                    XDis = Val(ItemGrid.Item(16, i).Value)
                    xMakingRate = Val(ItemGrid.Item(12, i).Value)
                    xSlabType = ItemGrid.Item(13, i).Value
                    ' A blank slab type is stored as "-", which gives no making charge below.
                    If xSlabType = "" Then
                        xSlabType = "-"
                    End If
                    XPolish = Val(ItemGrid.Item(14, i).Value)
                    ItmVatp = Val(ItemGrid.Item(18, i).Value)
                    xItemCode = ItemGrid.Item(19, i).Value

                    ' The rate divisor is fixed at 1, so both CalFormula branches below give the
                    ' same amount.
                    XRatePer = 1
                    XMrp = Val(ItemGrid.Item(15, i).Value)
                    xGoldHSN = ItemGrid.Item(27, i).Value

                    XCQty = Val(ItemGrid.Item(7, i).Value)
                    xStoneWt = Val(ItemGrid.Item(9, i).Value)
                    xStoneRate = Val(ItemGrid.Item(10, i).Value)
                    xPolishPer = Val(ItemGrid.Item(14, i).Value)

                    ' The gold rate is replaced only for a new voucher, with the setting on, metal
                    ' GOLD and a positive column 28. The new rate is column 28 scaled by PurityPer
                    ' and written back to the grid. For example, 6000 at 91.6 gives 5496.
                    If ChangeGoldRt = "Y" And MetalName = "GOLD" And Flag = 1 And Val(ItemGrid.Item(28, i).Value) > 0 Then
                        Xrate = Val(ItemGrid.Item(28, i).Value)
                        Xrate = Math.Round(Xrate * PurityPer / 100, 4)
                        ItemGrid.Item(11, i).Value = Xrate
                    End If

                    ' Metal value is rate times net weight. For example, 5496 × 10.5 g gives
                    ' 57708.
                    If CalFormula = 1 Then
                        ItemAmount = Math.Round(Xrate * xNWt / XRatePer, 2)
                    Else
                        ItemAmount = Math.Round(Xrate * xNWt, 2)
                    End If
                    ' Making charge by slab type: PCS is per piece, GM is per gram of net weight,
                    ' and % is a percent of the metal value. For example, 12% of 57708 gives
                    ' 6924.96. A blank or other slab type gives no making charge.
                    MakingAmt = 0
                    If xSlabType = "PCS" Then
                        MakingAmt = xMakingRate * XCQty
                    ElseIf xSlabType = "GM" Then
                        MakingAmt = xMakingRate * xNWt
                    ElseIf xSlabType = "%" Then
                        MakingAmt = Math.Round(xMakingRate * ItemAmount / 100, 2)
                    End If

                    ' Polish is a percentage of the metal value alone, taken before stone value is
                    ' added. For example, 2% of 57708 gives 1154.16.
                    PolishAmt = Math.Round((ItemAmount * xPolishPer) / 100, 2)

                    ' Stone value is weight times rate, left unrounded. It is added after making
                    ' and polish are worked out, so it affects only the item discount. For
                    ' example, 0.5 × 2000 adds 1000, giving 58708.
                    StonrAMt = (xStoneWt * xStoneRate)
                    ItemAmount = ItemAmount + StonrAMt

                    ' The item discount percent applies to metal plus stone value.
                    IDiscount = Math.Round((ItemAmount * XDis) / 100, 2)

                    FinalAmt = ItemAmount + MakingAmt + PolishAmt - IDiscount

                    ' The bill discount is shared among the lines by their amounts, so the lines'
                    ' taxable values add up to the bill's.
                    If Not Val(txtDisAmt.Text) = 0 Then
                        ' The divisor is the bill's gross plus making plus polish less item
                        ' discounts. For example, a 500 bill discount on a 60000 line of a 120000
                        ' bill removes 250.
                        FinalAmt = FinalAmt - Math.Round(Val(txtDisAmt.Text) * FinalAmt / (Val(txtGross.Text) + Val(txtMakingCharge.Text) + Val(txtPolishChg.Text) - Val(txtItemDiscount.Text)), 2)
                    End If
                    ' Tax is the line's GST percent (column 18) on the discounted amount. The
                    ' percent is halved for the SGST and CGST rates, so 3% stores 1.5 each, and
                    ' the full percent goes to Tr_Igst.
                    xTaxAMt = Math.Round(FinalAmt * ItmVatp / 100, 2)
                    tTaxableAMt = FinalAmt
                    tTaxAmt = xTaxAMt
                    Its = Math.Round((ItmVatp / 2), 2)
                    Itc = Math.Round((ItmVatp / 2), 2)
                    Itt = ItmVatp
                    ' Batch fields are written as zero, and pure weight is taken equal to net
                    ' weight.
                    tBatchPureWt = 0
                    tBatchWt = 0
                    tBatchQty = 0
                    xPureWt = ItNetWt
                    SlNo = i + 1
                    xNWt = ItNetWt
                    xBtId = 0

                    ' Only lines with an item code are written and reduce stock.
                    If xItemCode <> "" Then
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        ' The line is recorded as an issue: quantity in Tr_QIss, gross weight in
                        ' Tr_Wiss and pure weight in Tr_PureWIss, with receipt fields 0. The
                        ' description goes in Tr_Nrr and grid column 0 goes in ImeiNo.
                        CurrCmd.CommandText =
                        "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QIss,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_Dis,Tr_RatePer,MakingPer,Tr_WRec,Tr_QRec,Tr_PureWRec,Tr_Wiss,Tr_PureWIss,SLNO,BatchId,BatchWt,BatchQty,BatchPureWt,StoneName,StoneWt,StonePurity,StoneRate,Tr_Mrp,Tr_Nrr,Tr_Igst,Tr_Sgst,Tr_Cgst,PolishPer,Tr_TaxableAmt,Tr_TaxAmt,Tr_HsnCode,ImeiNo) " &
                        "VALUES ('" & CompCode & "','" & Replace(xControlNo, "'", "''") & "','" & CurrDate & "','" & cVType & "', '" & Replace(txtPCode.Text, "'", "''") & "','" & Replace(txtVoucherNo.Text, "'", "''") & "','" & vDate & "','" & Replace(xItemCode, "'", "''") & "','" & Unit & "', '" & Replace(MetalName, "'", "''") & "', " & XCQty & ", " & XPurity & ", " & 0 & ", " & Xrate & "," & xMakingRate & "," & XDis & ", " & XRatePer & ", '" & Replace(xSlabType, "'", "''") & "', " & 0 & ", " & 0 & ", " & 0 & "," & ItWt & "," & xPureWt & "," & i + 1 & "," & xBtId & "," & tBatchWt & "," & tBatchQty & "," & tBatchPureWt & ",'" & Replace(xStoneName, "'", "''") & "'," & xStoneWt & "," & 0 & "," & xStoneRate & "," & XMrp & ",'" & Replace(ItDesc, "'", "''") & "', " & Itt & ", " & Its & ", " & Itc & ", " & XPolish & "," & tTaxableAMt & "," & tTaxAmt & ",'" & Replace(xGoldHSN, "'", "''") & "','" & Replace(XPCode, "'", "''") & "' )"
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        ' The current balances are read so they can be lowered by this line. For
                        ' example, a weight balance of 100.00 less 10.5 leaves 89.50. An item code
                        ' with no master row is written to Item_Trn without a stock change.
                        CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code='" & Replace(xItemCode, "'", "''") & "' "
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader()
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            Dim itmWQty As Double = Math.Round(Val(CurrDr("Itm_WBal").ToString) - xNWt, 2)
                            Dim ItmWeight As Double = Math.Round(Val(CurrDr("Itm_PureWt").ToString) - xPureWt, 2)
                            ItmBals = Math.Round(Val(CurrDr("Itm_GemBal").ToString) - xStoneWt, 2)

                            ' The reader is closed before the UPDATE runs on the same connection.
                            If Not CurrDr.IsClosed Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_WBal=" & itmWQty & ",Itm_PureWt=" & ItmWeight & ",Itm_GemBal=" & ItmBals & " WHERE Itm_Code='" & Replace(xItemCode, "'", "''") & "' "
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If

                        If Not CurrDr.IsClosed Then
                            CurrDr.Close()
                        End If
                        SaveErrMsg = "ModifyItem"
                    End If

                End If

                ' Closing the reader at the end of each row lets the next row's commands run.
                If Not CurrDr.IsClosed Then
                    CurrDr.Close()
                End If

            Next
            ' Ledgers are posted on the same transaction before commit, so a failure there also
            ' undoes the voucher rows and the stock changes.
            SaveLedgers()

            ' Setting Flag to 3 makes the check near the top refuse a second save of this voucher.
            Flag = 3
            CurrTrans.Commit()

            MsgBox("The SALE has been saved.")
            CurrConn.Close()
            ' Focus moves to Print after a successful save.
            cmdPrint.Focus()
        Catch ex As Exception
            ' Rollback undoes every write made in the Try: customer, header, party row, item
            ' lines, stock balances and any rows deleted for a modification. The exception text is
            ' then shown.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
