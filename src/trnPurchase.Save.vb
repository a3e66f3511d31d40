' Saves a purchase voucher from this form. It validates the entry and normalises the reference
' number, then works out the voucher's tax totals and per-rate buckets. In one transaction it
' writes or updates a Consolidate_Trn header row and adds an Item_Trn row for each grid line with
' a non-zero quantity. For each of those lines it also adds the received quantities to that item's
' Item_Mas balances, and then it calls SaveLedgers. Every database step shares the class-level
' CurrConn, CurrCmd, CurrDr and CurrTrans objects, so each reader has to be closed before the next
' command runs on the connection. Flag decides whether old entries are deleted first (2) or
' whether saving is refused (3).
Imports System.Data.OleDb

Partial Public Class trnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OleDb binds "?" placeholders by position, not by name, so callers must add parameters in
    ''' exactly the order the marks appear in the SQL text. A Nothing value is sent as an empty
    ''' string.
    ''' </summary>
    Private Sub AddTextParameter(ByVal value As String)
        CurrCmd.Parameters.AddWithValue("?", If(value, ""))
    End Sub

    ''' <summary>
    ''' Returns without touching the database if validation fails, if the voucher date is outside
    ''' the financial year, or if the voucher was already saved.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim xsubItemCode As String
        Dim StoneWt As Double
        Dim StoneRate As Double
        Dim stockStoneWt As Double
        Dim tTaxable As Double
        Dim tTax As Double
        Dim HsnCode As String
        Dim stotalwRec As Double
        Dim stockWBal As Double

        Dim xIGSTTaxableAmt As Double = 0
        Dim xIGSTAmt As Double

        Dim xCGSTTaxableAmt As Double = 0
        Dim xCGSTAmt As Double

        Dim xSGSTTaxableAmt As Double = 0
        Dim xSGSTAmt As Double

        Dim _Taxable0 As Double
        Dim _Taxable_25 As Double
        Dim _Tax_25 As Double
        Dim _Taxable3 As Double
        Dim _Tax3 As Double
        Dim _Taxable5 As Double
        Dim _Tax5 As Double
        Dim _Taxable12 As Double
        Dim _Tax12 As Double
        Dim _Taxable18 As Double
        Dim _Tax18 As Double
        Dim _Taxable28 As Double
        Dim _Tax28 As Double

        Dim creditBy As String
        Dim payAmt As Double

        ' xChecked is cleared first so that only CheckEntery can allow the save to go on.
        xChecked = False
        CheckEntery()
        If xChecked = False Then Exit Sub
        ' The voucher date must fall within FinStart to FinEnd, inclusive.
        If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
            MsgBox("Crossing Financial Year Limitations. Please Check?")
            Exit Sub
        End If

        creditBy = "CREDIT"

        If Me.rbCash.Checked = True Then
            creditBy = "CASH"
            payAmt = Val(Me.txtInvAmt.Text)
        Else
            creditBy = "CREDIT"
            payAmt = 0
        End If


        ' Left-pads the reference to six characters and keeps the rightmost six, so "42" becomes
        ' "000042" and "1234567" becomes "234567".
        txtRefNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtRefNo.Text), 6)
        ' The taxable and GST amounts below are read from the text boxes after this call.
        CalculatePTotals()

        Dim gTTaxable As Double = 0
        Dim gTTax As Double = 0

        gTTaxable = Val(Me.txtTaxableAmt.Text)
        gTTaxable = Math.Round(gTTaxable, 2)

        ' Val reads a blank or non-numeric box as 0. For example, IGST blank, SGST 45.5 and CGST
        ' 45.5 give a gTTax of 91.
        gTTax = Val(Me.txtIGSTAmt.Text) + Val(Me.txtSGSTAmt.Text) + Val(Me.txtCGSTAmt.Text)
        gTTax = Math.Round(gTTax, 2)
        xIGSTTaxableAmt = 0
        xIGSTAmt = 0
        xCGSTTaxableAmt = 0
        xCGSTAmt = 0
        xSGSTTaxableAmt = 0
        xSGSTAmt = 0

        ' IGST takes the full taxable amount only when IGST is non-zero. CGST and SGST each take
        ' it whole only when CGST is non-zero; the SGST figures follow the CGST test, not their own.
        If Val(Me.txtIGSTAmt.Text) <> 0 Then
            xIGSTAmt = Val(Me.txtIGSTAmt.Text)
            xIGSTAmt = Math.Round(xIGSTAmt, 2)
            xIGSTTaxableAmt = Math.Round(gTTaxable, 2)
        End If
        If Val(Me.txtCGSTAmt.Text) <> 0 Then
            xCGSTAmt = Val(Me.txtCGSTAmt.Text)
            xCGSTAmt = Math.Round(xCGSTAmt, 2)
            xCGSTTaxableAmt = Math.Round(gTTaxable, 2)
            xSGSTAmt = Val(Me.txtSGSTAmt.Text)
            xSGSTAmt = Math.Round(xSGSTAmt, 2)
            xSGSTTaxableAmt = Math.Round(gTTaxable, 2)
        End If
        ' Each rate bucket adds the IGST and CGST parts of the class-level taxable sums. The 3%
        ' bucket instead takes the whole voucher's taxable amount, and its tax takes the whole
        ' voucher's tax.
        _Taxable0 = Math.Round(tIGSTAmt0 + tCGSTAmt0, 2)
        _Taxable_25 = Math.Round(tIgstAmt_25 + tCGSTAmt_25, 2)
        _Taxable3 = Math.Round(gTTaxable, 2)
        _Taxable5 = Math.Round(tIGSTAmt5 + tCGSTAmt5, 2)
        _Taxable12 = Math.Round(tIGSTAmt12 + tCGSTAmt12, 2)
        _Taxable18 = Math.Round(tIGSTAmt18 + tCGSTAmt18, 2)
        _Taxable28 = Math.Round(tIGSTAmt28 + tCGSTAmt28, 2)

        ' This total includes the 40% buckets. For the 3% rate the second sum uses tLTaxable3
        ' rather than a tCGSTAmt3 term. tTaxableIGST, not xIGSTTaxableAmt, is the value stored in
        ' CN_IGSTTaxableAmt.
        tTaxableIGST = tIGSTAmt0 + tIgstAmt_25 + tIgstAmt3 + tIGSTAmt5 + tIGSTAmt12 + tIGSTAmt18 + tIGSTAmt28 + tIGSTAmt40
        tTaxableSGST = tCGSTAmt0 + tCGSTAmt_25 + tLTaxable3 + tCGSTAmt5 + tCGSTAmt12 + tCGSTAmt18 + tCGSTAmt28 + tCGSTAmt40
        tTaxableSGST = tTaxableSGST

        _Tax_25 = Math.Round(tIgstTax_25 + tCGSTTax_25 + tSGSTTax_25, 2)
        _Tax3 = Math.Round(gTTax, 2)
        _Tax5 = Math.Round(tIGSTTax5 + tCGSTTax5 + tSGSTTax5, 2)
        _Tax12 = Math.Round(tIGSTTax12 + tCGSTTax12 + tSGSTTax12, 2)
        _Tax18 = Math.Round(tIGSTTax18 + tCGSTTax18 + tSGSTTax18, 2)
        _Tax28 = Math.Round(tIGSTTax28 + tCGSTTax28 + tSGSTTax28, 2)

        ' With no tax, the whole taxable amount moves to the 0% bucket. For example, taxable 10000
        ' with tax 0 gives Taxable0 = 10000 and Taxable3 = 0. With tax 300, Taxable3 = 10000 and
        ' Taxable0 keeps its bucket sum.
        _Taxable3 = Val(Me.txtTaxableAmt.Text)
        If _Tax3 = 0 Then
            _Taxable3 = 0
            _Taxable0 = Val(Me.txtTaxableAmt.Text)
        End If
        ' Both dates are written into the SQL text below as quoted MM/dd/yyyy literals, not passed
        ' as parameters.
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = Format(Me.dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        BillLedger = False

        ' The control number is built only when none exists yet, as FinYear, customer code,
        ' upper-cased voucher number and cVType joined together. It becomes Cno on the header and
        ' on every item row.
        If xControlNo = "" Then xControlNo = FinYear & txtCsCode.Text & UCase(txtVoucherNo.Text) & cVType
        ' The payment mode is "C" only when the paid amount exactly equals the invoice amount. For
        ' example, 5000 against 5000 gives "C", and 2000 against 5000 gives "R".
        If (Val(txtInvAmt.Text) - Val(txtPaidAmt.Text)) = 0 Then
            Paymd = "C"
        Else
            Paymd = "R"
        End If

        ' Flag 3 is set after a successful save below, so a second click on the same voucher is
        ' refused. Flag 2 removes the earlier entries before they are written again.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        If Flag = 2 Then DeleteEntries()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' The tax master lookup runs before the transaction starts. If no row matches, TrnCode and
        ' TaxType keep whatever values they already had.
        CurrCmd = New OleDbCommand("SELECT * FROM Tax_Mas WHERE Tax_Name=? ", CurrConn)
        AddTextParameter(cboTaxType.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            TrnCode = CurrDr("Tax_Code").ToString
            TaxType = CurrDr("Tax_Type").ToString
        End If
        CurrDr.Close()
        CurrCmd.Parameters.Clear()
        ' The connection is reopened with CurrString, and the transaction is bound to CurrCmd.
        ' This way every write issued through CurrCmd below is committed or rolled back together.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try
            CurrCmd.CommandText = "Select * FROM  Party_Mas Where Pr_Code=? "
            CurrCmd.Parameters.Clear()
            AddTextParameter(txtCsCode.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            ' When no party has this code, the party is created from the customer boxes and then
            ' found again by name and address. The code box is then replaced with the new row's
            ' ID, so the header and item rows use that ID.
            If Not CurrDr.HasRows Then
                CurrCmd.CommandText = "INSERT INTO Party_Mas (Pr_Code,Pr_Name,Pr_Address,City_Name,City_Pin,Pr_Phone) VALUES (?, ?, ?, ?, ?, ?)"
                CurrCmd.Parameters.Clear()
                AddTextParameter(txtCsCode.Text)
                AddTextParameter(txtCsName.Text)
                AddTextParameter(txtCsAddress.Text)
                AddTextParameter(txtCsCity.Text)
                AddTextParameter(txtCsPin.Text)
                AddTextParameter(txtCsPhone.Text)
                ' The open reader is closed before ExecuteNonQuery, because the connection cannot
                ' run another command while a reader is open on it.
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrCmd.CommandText = "Select * FROM  Party_Mas Where Pr_Name=? And Pr_Address=? "
                CurrCmd.Parameters.Clear()
                AddTextParameter(txtCsName.Text)
                AddTextParameter(txtCsAddress.Text)
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    CsId = CurrDr("ID")
                    txtCsCode.Text = CsId
                End If
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? "
            CurrCmd.Parameters.Clear()
            AddTextParameter(xControlNo)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            ' An existing Cno leads to an update and a new one to an insert. Either statement is
            ' only prepared here and runs after the reader is closed.
            If CurrDr.HasRows Then
                ' Numeric fields are written straight into the text and string fields go through
                ' "?". The fifteen parameters follow the placeholder order, and the final Cno
                ' fills the WHERE clause.
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno=?,Cdt='" & CurrDate & "',VType=?,VchrNo=?,VchrDt='" & vDate & "',Fin_Yr=?,Pr_Code=?,Cn_Gross=" & Val(txtGross.Text) & ",Cn_Making=" & Val(txtMakingCharge.Text) & ",Cn_Tax=" & gTTax & ",Cn_Others=" & Val(txtOthers.Text) & ",Cn_Se=" & Val(txtRoundOff.Text) & ",Cn_Net=" & Val(txtInvAmt.Text) & ",Cn_Amtpay=" & Val(txtPaidAmt.Text) & ",Cn_Paymd=?,Cn_Canc='N',COMPANY_CODE=?,Cn_Narr=?,Cn_form=?,Cn_LC=?,Cn_PurRef=?,Cn_Dis=" & Val(txtDisAmt.Text) & ",Cn_Surper=" & Val(txtDisPer.Text) & ",TCSPer=" & Val(txtTCSPer.Text) & ",TCSAmt=" & Val(txtTCSAmt.Text) & ",TCSOn=" & Val(txtTCSOn.Text) & ",TCSApply='Y',Cn_IgstAmt=" & Val(txtIGSTAmt.Text) & ",Cn_SgstAmt=" & Val(txtSGSTAmt.Text) & ",Cn_CgstAmt=" & Val(txtCGSTAmt.Text) & ",CN_IGSTTaxableAmt=" & tTaxableIGST & ",CN_SGSTTaxableAmt=" & xSGSTTaxableAmt & ",CN_CGSTTaxableAmt=" & xCGSTTaxableAmt & ",Taxable0=" & _Taxable0 & ",Taxable_25=" & _Taxable_25 & ",Tax_25=" & _Tax_25 & ",Taxable3=" & _Taxable3 & ",Tax3=" & _Tax3 & ",Taxable5=" & _Taxable5 & ",Tax5=" & _Tax5 & ",Taxable12=" & _Taxable12 & ",Tax12=" & _Tax12 & ",Taxable18=" & _Taxable18 & ",Tax18=" & _Tax18 & ",Taxable28=" & _Taxable28 & ",Tax28=" & _Tax28 & ",Cn_Doctor=?,Cn_Person=?,Cn_PAdd=? WHERE Cno=?"
                CurrCmd.Parameters.Clear()
                AddTextParameter(xControlNo)
                AddTextParameter(cVType)
                AddTextParameter(txtVoucherNo.Text)
                AddTextParameter(FinYear)
                AddTextParameter(txtCsCode.Text)
                AddTextParameter(Paymd)
                AddTextParameter(CompCode)
                AddTextParameter(txtRemark.Text)
                AddTextParameter(TrnCode)
                AddTextParameter(TaxType)
                AddTextParameter(txtRefNo.Text)
                AddTextParameter(txtCsPhone.Text)
                AddTextParameter(txtCsName.Text)
                AddTextParameter(txtCsAddress.Text)
                AddTextParameter(xControlNo)
            Else
                ' This has the same column set as the update, with fourteen positional parameters
                ' and no trailing key.
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Tax,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE,Cn_Narr,Cn_form,Cn_LC,Cn_PurRef,Cn_Dis,Cn_Surper,TCSPer,TCSAmt,TCSOn,TCSApply,Cn_IgstAmt,Cn_SgstAmt,Cn_CgstAmt,CN_IGSTTaxableAmt,CN_SGSTTaxableAmt,CN_CGSTTaxableAmt,Taxable0,Taxable_25,Tax_25,Taxable3,Tax3,Taxable5,Tax5,Taxable12,Tax12,Taxable18,Tax18,Taxable28,Tax28,Cn_Doctor,Cn_Person,Cn_PAdd) VALUES (?,'" & CurrDate & "',?,?,'" & vDate & "', ?,?," & Val(txtGross.Text) & "," & Val(txtMakingCharge.Text) & "," & gTTax & "," & Val(txtOthers.Text) & "," & Val(txtRoundOff.Text) & "," & Val(txtInvAmt.Text) & "," & Val(txtPaidAmt.Text) & ",?,'N',?,?,?,?,?," & Val(txtDisAmt.Text) & "," & Val(txtDisPer.Text) & "," & Val(txtTCSPer.Text) & "," & Val(txtTCSAmt.Text) & "," & Val(txtTCSOn.Text) & ",'Y'," & Val(txtIGSTAmt.Text) & "," & Val(txtSGSTAmt.Text) & "," & Val(txtCGSTAmt.Text) & "," & tTaxableIGST & "," & xSGSTTaxableAmt & "," & xCGSTTaxableAmt & "," & _Taxable0 & "," & _Taxable_25 & "," & _Tax_25 & "," & _Taxable3 & "," & _Tax3 & "," & _Taxable5 & "," & _Tax5 & "," & _Taxable12 & "," & _Tax12 & "," & _Taxable18 & "," & _Tax18 & "," & _Taxable28 & "," & _Tax28 & ",?,?,?)"
                CurrCmd.Parameters.Clear()
                AddTextParameter(xControlNo)
                AddTextParameter(cVType)
                AddTextParameter(txtVoucherNo.Text)
                AddTextParameter(FinYear)
                AddTextParameter(txtCsCode.Text)
                AddTextParameter(Paymd)
                AddTextParameter(CompCode)
                AddTextParameter(txtRemark.Text)
                AddTextParameter(TrnCode)
                AddTextParameter(TaxType)
                AddTextParameter(txtRefNo.Text)
                AddTextParameter(txtCsPhone.Text)
                AddTextParameter(txtCsName.Text)
                AddTextParameter(txtCsAddress.Text)
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Rows whose first cell is blank are skipped. Rows with a zero quantity write neither
            ' an item row nor a stock change.
            For i = 0 To ItemGrid.Rows.Count - 1
                xCode = ""
                If ItemGrid.Item(0, i).Value = "" Then
                Else
                    ArtName = ItemGrid.Item(0, i).Value
                    Unit = ItemGrid.Item(1, i).Value
                    MetalName = ItemGrid.Item(2, i).Value
                    xPcs = Val(ItemGrid.Item(3, i).Value)
                    Qty = Val(ItemGrid.Item(4, i).Value)
                    Purity = Val(ItemGrid.Item(5, i).Value)
                    xAlloy = Val(ItemGrid.Item(6, i).Value)
                    Rate = Val(ItemGrid.Item(7, i).Value)
                    DivBy = ItemGrid.Item(8, i).Value
                    xsubItemCode = ItemGrid.Item(9, i).Value
                    StoneWt = Val(ItemGrid.Item(10, i).Value)
                    StoneRate = Val(ItemGrid.Item(11, i).Value)
                    ' A blank sub-item code is stored as "-", and any other code is upper-cased.
                    If xsubItemCode = "" Then xsubItemCode = "-" Else xsubItemCode = UCase(xsubItemCode)
                    Making = Val(ItemGrid.Item(12, i).Value)
                    MakingPer = ItemGrid.Item(13, i).Value
                    Tax = Val(ItemGrid.Item(14, i).Value)
                    xPureWt = Val(ItemGrid.Item(15, i).Value)
                    ' The item code comes from column 17 and the HSN code from column 19. Columns
                    ' 16 and 18 are not read.
                    xCode = ItemGrid.Item(17, i).Value
                    HsnCode = ItemGrid.Item(19, i).Value
                    SlNo = i + 1
                    ' For example, rate 5000 and quantity 10.5 give a taxable amount of 52500, and
                    ' at a tax rate of 3 the tax is 1575. Both are rounded to two decimals.
                    tTaxable = Math.Round(Rate * Qty, 2)
                    tTax = Math.Round(tTaxable * Tax / 100, 2)
                    If Qty <> 0 Then
                        ' Issue-side fields and the stone purity are written as 0 because this row
                        ' records a receipt. The line number is the grid index plus one.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QRec,Tr_WRec,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_IGST,Tr_Dis,Tr_RatePer,MakingPer,Tr_Wiss,Tr_Qiss,Tr_PureWIss,Tr_PureWRec,SlNo,StoneWt,StoneRate,StonePurity,StoneName,Tr_TaxableAmt,Tr_TaxAmt,Tr_HsnCode) VALUES (?,?,'" & CurrDate & "',?, ?,?,'" & vDate & "',?,?, ?, " & xPcs & ", " & Qty & ", " & Purity & ", " & xAlloy & ", " & Rate & "," & Making & ", " & Tax & ",'0', " & DivBy & ", ?, " & 0 & ", " & 0 & "," & 0 & "," & xPureWt & "," & (i + 1) & ", " & StoneWt & ", " & StoneRate & "," & 0 & ",?," & tTaxable & "," & tTax & ",?) "
                        CurrCmd.Parameters.Clear()
                        AddTextParameter(CompCode)
                        AddTextParameter(xControlNo)
                        AddTextParameter(cVType)
                        AddTextParameter(txtCsCode.Text)
                        AddTextParameter(txtVoucherNo.Text)
                        AddTextParameter(xCode)
                        AddTextParameter(Unit)
                        AddTextParameter(MetalName)
                        AddTextParameter(MakingPer)
                        AddTextParameter(xsubItemCode)
                        AddTextParameter(HsnCode)
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code=? "
                        CurrCmd.Parameters.Clear()
                        AddTextParameter(xCode)
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            ' Each balance grows by what this line received. For example, Itm_WBal
                            ' 100.25 plus quantity 10.5 becomes 110.75, and the gem balance is
                            ' kept to four decimals. An item missing from Item_Mas gets an
                            ' Item_Trn row but no balance change.
                            stockWBal = Math.Round(Val(CurrDr("Itm_WBal").ToString) + Qty, 2)
                            stotalwRec = Math.Round(Val(CurrDr("Itm_PureWt").ToString) + xPureWt, 2)
                            stockStoneWt = Math.Round(Val(CurrDr("Itm_GemBal").ToString) + StoneWt, 4)
                            If Not CurrDr.IsClosed Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_WBal=" & stockWBal & ",Itm_PureWt=" & stotalwRec & ",Itm_GemBal=" & stockStoneWt & " WHERE Itm_Code=? "
                            CurrCmd.Parameters.Clear()
                            AddTextParameter(xCode)
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                ' The reader is closed on every pass so the next row's insert can run on the
                ' shared connection.
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Next
            CurrCmd.Parameters.Clear()
            ' SaveLedgers runs inside the Try and before Commit, so an exception thrown from it
            ' rolls back the header and item writes as well.
            SaveLedgers()
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The PURCHASE has been saved.")
            CurrConn.Close()
        Catch ex As Exception
            CurrCmd.Parameters.Clear()
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
