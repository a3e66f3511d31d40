' Enters and edits income or expense invoices. On load the form picks its mode and tax list, then
' either shows a saved voucher through MoveFields or starts a blank one through cmdAdd_Click. Item
' lines live in Grid, and CalculateTotals turns grid columns 3, 5 and 6 into gross, taxable, GST
' and invoice totals, sorting them into per-rate buckets held in class-level fields. The database
' methods share one connection, command and reader (CurrConn, CurrCmd, CurrDr), and the code
' closes each reader before issuing the next command. TaxValue's TaxType decides whether
' CalculateTotals fills the IGST buckets or the SGST and CGST ones, so it must run after the tax
' choice is set.
Imports System.Data.OleDb

Partial Public Class trnSaleIncomeExps
    Inherits System.Windows.Forms.Form

    'IGST AMT

    'SGST AMT

    'CGST AMT

    Private WithEvents txtVoucherNo As System.Windows.Forms.TextBox

    ''' <summary>
    ''' ProcedureName picks income (sale taxes, invoice type INC) or expenses (purchase taxes, EXP).
    ''' Opened from a ledger with BillLedger set, the form shows voucher LedgerCno instead of
    ''' starting a new one.
    ''' </summary>
    Private Sub trnSaleIncomeExps_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sale taxes ("S") are the default; only the expenses branch switches to purchase taxes
        ' ("P").
        Dim xTax As String = "S"
        ProcName = ProcedureName
        If ProcName = "INCOME" Then
            xInvType = "INC"
            HeaderText.Text = "Income Invoice"
        Else
            xInvType = "EXP"
            xTax = "P"
            HeaderText.Text = "Expenses Invoice"
        End If
        Me.Text = HeaderText.Text
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT Tax_Name FROM Tax_Mas WHERE Tax_SalePurchase=? ORDER BY Tax_Name", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Tax_SalePurchase", xTax)
        CurrDr = CurrCmd.ExecuteReader
        cboTaxType.Items.Clear()
        While CurrDr.Read
            cboTaxType.Items.Add(CurrDr("Tax_Name").ToString)
        End While
        CurrDr.Close()
        ' With no matching taxes the combo stays empty, and TaxValue then finds no row and leaves
        ' TrnCode and TaxType as they were.
        If cboTaxType.Items.Count > 0 Then cboTaxType.SelectedIndex = 0
        ' Must follow the selection above, since TaxValue looks the tax up by the combo's text.
        Call TaxValue()
        ' BillLedger is read once and reset, so the next opening starts a new voucher unless the
        ' caller sets it again. The copy in xBillLedger tells cmdDelete_Click to close the form
        ' instead of starting over.
        xBillLedger = BillLedger
        BillLedger = False
        If xBillLedger Then
            ' Flag 2 marks the shown voucher as an existing one, the same value cmdEdit_Click
            ' sets.
            Flag = 2
            xControlNo = LedgerCno
            Call MoveFields()
        Else
            cmdAdd_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Empties the header and total boxes only. The grid, txtInvAmt, txtRoundOff and both date
    ''' pickers are left as they are, so cmdAdd_Click clears the grid itself and sets the date
    ''' afterwards.
    ''' </summary>
    Private Sub Clear()
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtPartyCode.Clear()
        txtGSTNo.Clear()
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtPOrdNo.Clear()
        txtPOrdDt.Clear()
        txtGrossAmt.Clear()
        txtDisAmt.Clear()
        txtOthers.Clear()
        txtIGST.Clear()
        txtSGST.Clear()
        txtCGST.Clear()
        txtTaxableAmt.Clear()
    End Sub

    ''' <summary>
    ''' Income numbers follow ParamFile.IncomeInvNo, which the save advances. Expenses have no
    ''' counter there, so they follow the highest expense invoice of the year. 41 gives "000042".
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If ProcName = "INCOME" Then
                CurrCmd = New OleDbCommand("SELECT IncomeInvNo FROM ParamFile WHERE Company_Code=? And Financial_Year=?", CurrConn)
            Else
                ' Val turns the text voucher numbers into numbers before Max, so they are compared
                ' as numbers rather than as text.
                CurrCmd = New OleDbCommand("SELECT Max(Val(VchrNo)) FROM Consolidate_Trn WHERE VType='PURCHASE INVOICE' And Bill_Type='INEX' And Company_Code=? And Fin_Yr=?", CurrConn)
            End If
            ' OleDb binds the ? placeholders by position, so these two must be added in this order
            ' and their names are ignored. Appending "" turns a Nothing value into an empty
            ' string.
            CurrCmd.Parameters.AddWithValue("@CompCode", CompCode & "")
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear & "")
            ' No row gives Nothing, and Max over no rows gives DBNull. Both become "", Val gives 0
            ' and the first voucher is 1, shown as "000001".
            x = Val(If(CurrCmd.ExecuteScalar(), "").ToString) + 1
            ' Only the last six digits are kept, so a number above 999999 would lose its leading
            ' digits.
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & x.ToString, 6)
        Catch ex As Exception
            ' On failure the box keeps its earlier text, which is empty when called from
            ' cmdAdd_Click.
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub

    ''' <summary>
    ''' Sets TrnCode (saved as Cn_Form) and TaxType ("L" splits GST into SGST and CGST) from the
    ''' chosen tax.
    ''' </summary>
    Private Sub TaxValue()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT Tax_Code,Tax_Type FROM Tax_Mas WHERE Tax_Name=?", CurrConn)
        ' The combo's Text is used, so a typed name works as well as a picked one, provided it
        ' matches Tax_Name exactly.
        CurrCmd.Parameters.AddWithValue("@Tax_Name", cboTaxType.Text)
        CurrDr = CurrCmd.ExecuteReader
        ' With no matching tax, both values keep whatever an earlier call set.
        If CurrDr.HasRows Then
            CurrDr.Read()
            TrnCode = CurrDr("Tax_Code").ToString
            TaxType = CurrDr("Tax_Type").ToString
        End If
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Shows voucher xControlNo as the save wrote it: header, cash details, the other-charges
    ''' ledger line and the grid lines. The saved invoice amount is put back last.
    ''' </summary>
    Private Sub MoveFields()
        ' Held until the end because CalculateTotals overwrites txtInvAmt.
        Dim xNet As String = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE Cno=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        CurrDr = CurrCmd.ExecuteReader
        ' If no row matches, the header boxes keep their current contents and xNet stays empty.
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr("VchrNo").ToString
            dtpVoucherDate.Value = CDate(CurrDr("VchrDt"))
            txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
            txtPartyCode.Text = CurrDr("Pr_Code").ToString
            txtPOrdNo.Text = CurrDr("Cn_POrdNo").ToString
            ' An empty order date was saved as 01/01/1900.
            If IsDate(CurrDr("Cn_POrdDt").ToString) AndAlso CDate(CurrDr("Cn_POrdDt")).Year > 1900 Then dtpPOrdDt.Value = CDate(CurrDr("Cn_POrdDt")) : txtPOrdDt.Text = Format(dtpPOrdDt.Value, "dd/MM/yyyy")
            txtCsPhone.Text = CurrDr("Cn_Doctor").ToString
            txtCsName.Text = CurrDr("Cn_Person").ToString
            txtCsAddress.Text = CurrDr("Cn_PAdd").ToString
            txtDisAmt.Text = CurrDr("Cn_Dis").ToString
            TrnCode = CurrDr("Cn_Form").ToString
            xNet = CurrDr("Cn_Net").ToString
        End If
        CurrDr.Close()
        ' The tax name is found from the saved code, and TaxValue then reloads TrnCode and TaxType
        ' from that name. CalculateTotals below therefore splits tax the way the saved voucher's
        ' tax does. If the code is unknown, the combo text becomes empty, TrnCode keeps the saved
        ' code and TaxType keeps its earlier value.
        CurrCmd = New OleDbCommand("SELECT Tax_Name FROM Tax_Mas WHERE Tax_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Tax_Code", TrnCode & "")
        cboTaxType.Text = If(CurrCmd.ExecuteScalar(), "").ToString
        Call TaxValue()
        CurrCmd = New OleDbCommand("SELECT City,Pin FROM Cash_Trn WHERE Cno=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        CurrDr = CurrCmd.ExecuteReader
        ' Without a Cash_Trn row the city and pin boxes keep what they held.
        If CurrDr.Read Then
            txtCsCity.Text = CurrDr("City").ToString
            txtCsPin.Text = CurrDr("Pin").ToString
        End If
        CurrDr.Close()
        ' Other charges are credited for income and debited for expenses.
        CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtCr-Ld_AmtDr) FROM Ledger_Trn WHERE Cno=? And Pr_Code='OTH'", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        ' Example: income with 500 credited gives 500 × 1 = 500; expenses with 500 debited gives
        ' -500 × -1 = 500. With no OTH rows, Sum is null and the box shows 0.
        txtOthers.Text = Val(If(CurrCmd.ExecuteScalar(), "").ToString) * IIf(ProcName = "INCOME", 1, -1)
        Grid.Rows.Clear()
        ' Rows come back in SlNo order, so grid order matches the saved line numbers.
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Trn WHERE Cno=? ORDER BY SlNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            ' Values go to columns 0 to 6 in this order. CalculateTotals reads column 3 as the
            ' amount, column 5 as the GST rate and column 6 as the discount percent.
            Grid.Rows.Add(CurrDr("Itm_Code").ToString, CurrDr("StoneName").ToString, CurrDr("Tr_HsnCode").ToString, CurrDr("Tr_TrdCp").ToString, CurrDr("Tr_Nrr").ToString, CurrDr("Tr_Igst").ToString, CurrDr("Tr_Dis").ToString)
        End While
        CurrDr.Close()
        ' Totals are recomputed from the loaded rows, and only the invoice amount is then replaced
        ' by the saved Cn_Net. txtRoundOff therefore still shows the recomputed figure.
        CalculateTotals()
        If xNet <> "" Then txtInvAmt.Text = xNet
    End Sub

    ''' <summary>
    ''' Removes the voucher's rows from every table the save writes, then corrects the balance of
    ''' each ledger it had posted to.
    ''' </summary>
    Private Sub DeleteLedgerEntries()
        Dim Codes As New List(Of String)
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' The codes are read first, because after the Ledger_Trn delete below no rows remain
            ' to find them by Cno.
            CurrCmd = New OleDbCommand("SELECT DISTINCT Pr_Code FROM Ledger_Trn WHERE Cno=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
            CurrDr = CurrCmd.ExecuteReader
            While CurrDr.Read
                Codes.Add(CurrDr("Pr_Code").ToString)
            End While
            CurrDr.Close()
            ' Each table is emptied of this Cno in turn, with no transaction around them. If one
            ' delete fails, the tables already done stay deleted, the rest keep their rows, and
            ' the message below is shown.
            For Each xTable As String In New String() {"Ledger_Trn", "Item_Trn", "Cash_Trn", "Consolidate_Trn"}
                CurrCmd = New OleDbCommand("DELETE FROM " & xTable & " WHERE Cno=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
                CurrCmd.ExecuteNonQuery()
            Next
            ' Runs only after all four deletes, once for each distinct code the voucher had posted
            ' to.
            For Each Pcode As String In Codes
                CorrectLedgerBalance(Pcode)
            Next
        Catch ex As Exception
            ' Errors are caught here, so cmdDelete_Click carries on to start a new voucher or
            ' close the form even after a failed delete.
            MessageBox.Show(ex.Message & " Error in Delete Ledger")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every total from the grid. Example with TaxType "L": amount 1000, disc 10 and rate
    ''' 18 give a row discount of 100, taxable 900, and SGST and CGST of 900 × 9 / 100 = 81 each.
    ''' Gross then shows 1000, taxable 900, and the invoice 1000 - 100 + 81 + 81 = 1062 with round
    ''' off 0. Only rates 0, 0.25, 3, 5, 12, 18 and 28 land in a bucket; a row with any other rate
    ''' adds to gross and taxable amount but to no tax.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim xAmt, xRowDisc, xtaxableamt, xDisPer, xGstPer As Double
        Dim xGross, xGrossAmt, xTotRowDisc As Double
        xGross = 0
        xGrossAmt = 0
        xTotRowDisc = 0
        'IGST AMT
        xIGSTAmt0 = 0
        xIgstAmt_25 = 0
        xIgstAmt3 = 0
        xIGSTAmt5 = 0
        xIGSTAmt12 = 0
        xIGSTAmt18 = 0
        xIGSTAmt28 = 0

        xIgstTax_25 = 0
        xIgstTax3 = 0
        xIGSTTax5 = 0
        xIGSTTax12 = 0
        xIGSTTax18 = 0
        xIGSTTax28 = 0

        'SGST AMT
        xSGSTAmt0 = 0
        xSGSTAmt_25 = 0
        xSGSTAmt3 = 0
        xSGSTAmt5 = 0
        xSGSTAmt12 = 0
        xSGSTAmt18 = 0
        xSGSTAmt28 = 0

        xSGSTTax_25 = 0
        xSGSTTax3 = 0
        xSGSTTax5 = 0
        xSGSTTax12 = 0
        xSGSTTax18 = 0
        xSGSTTax28 = 0

        'CGST AMT
        xCGSTAmt0 = 0
        xCGSTAmt_25 = 0
        xCGSTAmt3 = 0
        xCGSTAmt5 = 0
        xCGSTAmt12 = 0
        xCGSTAmt18 = 0
        xCGSTAmt28 = 0

        xCGSTTax_25 = 0
        xCGSTTax3 = 0
        xCGSTTax5 = 0
        xCGSTTax12 = 0
        xCGSTTax18 = 0
        xCGSTTax28 = 0

        tIGSTAmt0 = 0
        tIgstAmt_25 = 0
        tIgstAmt3 = 0
        tIGSTAmt5 = 0
        tIGSTAmt12 = 0
        tIGSTAmt18 = 0
        tIGSTAmt28 = 0

        tIgstTax_25 = 0
        tIgstTax3 = 0
        tIGSTTax5 = 0
        tIGSTTax12 = 0
        tIGSTTax18 = 0
        tIGSTTax28 = 0

        tSGSTAmt0 = 0
        tSGSTAmt_25 = 0
        tSGSTAmt3 = 0
        tSGSTAmt5 = 0
        tSGSTAmt12 = 0
        tSGSTAmt18 = 0
        tSGSTAmt28 = 0

        tSGSTTax_25 = 0
        tSGSTTax3 = 0
        tSGSTTax5 = 0
        tSGSTTax12 = 0
        tSGSTTax18 = 0
        tSGSTTax28 = 0

        tCGSTAmt0 = 0
        tCGSTAmt_25 = 0
        tCGSTAmt3 = 0
        tCGSTAmt5 = 0
        tCGSTAmt12 = 0
        tCGSTAmt18 = 0
        tCGSTAmt28 = 0

        tCGSTTax_25 = 0
        tCGSTTax3 = 0
        tCGSTTax5 = 0
        tCGSTTax12 = 0
        tCGSTTax18 = 0
        tCGSTTax28 = 0

        Try
            Dim i As Integer
            For i = 0 To (Grid.Rows.Count - 1)
                ' Per-row values are zeroed for each row, so a row fills only the buckets of its
                ' own rate. The t fields carry the running totals across rows.
                xSGSTAmt0 = 0
                xCGSTAmt0 = 0
                xIGSTAmt0 = 0
                xIgstAmt_25 = 0
                xCGSTAmt_25 = 0
                xSGSTAmt_25 = 0
                xIgstAmt3 = 0
                xCGSTAmt3 = 0
                xSGSTAmt3 = 0
                xIGSTAmt5 = 0
                xCGSTAmt5 = 0
                xSGSTAmt5 = 0
                xIGSTAmt12 = 0
                xCGSTAmt12 = 0
                xSGSTAmt12 = 0
                xIGSTAmt18 = 0
                xCGSTAmt18 = 0
                xSGSTAmt18 = 0
                xIGSTAmt28 = 0
                xCGSTAmt28 = 0
                xSGSTAmt28 = 0

                xIgstTax_25 = 0
                xCGSTTax_25 = 0
                xSGSTTax_25 = 0
                xIgstTax3 = 0
                xCGSTTax3 = 0
                xSGSTTax3 = 0
                xIGSTTax5 = 0
                xCGSTTax5 = 0
                xSGSTTax5 = 0
                xIGSTTax12 = 0
                xCGSTTax12 = 0
                xSGSTTax12 = 0
                xIGSTTax18 = 0
                xCGSTTax18 = 0
                xSGSTTax18 = 0
                xIGSTTax28 = 0
                xCGSTTax28 = 0
                xSGSTTax28 = 0

                xAmt = Val(Grid.Item(3, i).Value)

                xGrossAmt = xGrossAmt + Val(Grid.Item(3, i).Value)
                xGstPer = Val(Grid.Item(5, i).Value)
                xIgstPer = Val(Grid.Item(5, i).Value)
                xDisPer = Val(Grid.Item(6, i).Value)
                ' The discount percent applies to the row amount: 10 on 1000 takes off 100, and
                ' the taxable part is rounded to two places.
                xRowDisc = xAmt * xDisPer / 100
                xTotRowDisc = xTotRowDisc + xRowDisc
                xtaxableamt = Math.Round(xAmt - xRowDisc, 2)
                xGross = xGross + xtaxableamt

                ' TaxType "L" halves the rate into equal SGST and CGST parts. Any other value,
                ' including empty, puts the whole rate on IGST.
                If TaxType = "L" Then
                    xSgstPer = xIgstPer / 2
                    xCgstPer = xIgstPer / 2
                    'SGST AMT
                    If xIgstPer = 0 Then
                        xSGSTAmt0 = xtaxableamt
                    End If
                    If xIgstPer = 0.25 Then
                        xSGSTAmt_25 = xtaxableamt
                        xSGSTTax_25 = Math.Round((xSGSTAmt_25 * xSgstPer) / 100, 2)
                    End If
                    If xIgstPer = 3 Then
                        xSGSTAmt3 = xtaxableamt
                        xSGSTTax3 = Math.Round((xSGSTAmt3 * xSgstPer) / 100, 2)
                    End If
                    If xIgstPer = 5 Then
                        xSGSTAmt5 = xtaxableamt
                        xSGSTTax5 = Math.Round((xSGSTAmt5 * xSgstPer) / 100, 2)
                    End If
                    If xIgstPer = 12 Then
                        xSGSTAmt12 = xtaxableamt
                        xSGSTTax12 = Math.Round((xSGSTAmt12 * xSgstPer) / 100, 2)
                    End If
                    If xIgstPer = 18 Then
                        xSGSTAmt18 = xtaxableamt
                        xSGSTTax18 = Math.Round((xSGSTAmt18 * xSgstPer) / 100, 2)
                    End If
                    If xIgstPer = 28 Then
                        xSGSTAmt28 = xtaxableamt
                        xSGSTTax28 = Math.Round((xSGSTAmt28 * xSgstPer) / 100, 2)
                    End If
                    'CGST AMT
                    If xIgstPer = 0 Then
                        xCGSTAmt0 = xtaxableamt
                    End If
                    If xIgstPer = 0.25 Then
                        xCGSTAmt_25 = xtaxableamt
                        xCGSTTax_25 = Math.Round((xCGSTAmt_25 * xCgstPer) / 100, 2)
                    End If
                    If xIgstPer = 3 Then
                        xCGSTAmt3 = xtaxableamt
                        xCGSTTax3 = Math.Round((xCGSTAmt3 * xCgstPer) / 100, 2)
                    End If
                    If xIgstPer = 5 Then
                        xCGSTAmt5 = xtaxableamt
                        xCGSTTax5 = Math.Round((xCGSTAmt5 * xCgstPer) / 100, 2)
                    End If
                    If xIgstPer = 12 Then
                        xCGSTAmt12 = xtaxableamt
                        xCGSTTax12 = Math.Round((xCGSTAmt12 * xCgstPer) / 100, 2)
                    End If
                    If xIgstPer = 18 Then
                        xCGSTAmt18 = xtaxableamt
                        xCGSTTax18 = Math.Round((xCGSTAmt18 * xCgstPer) / 100, 2)
                    End If
                    If xIgstPer = 28 Then
                        xCGSTAmt28 = xtaxableamt
                        xCGSTTax28 = Math.Round((xCGSTAmt28 * xCgstPer) / 100, 2)
                    End If
                Else
                    'IGST AMT
                    If xIgstPer = 0 Then
                        xIGSTAmt0 = xtaxableamt
                    End If
                    If xIgstPer = 0.25 Then
                        xIgstAmt_25 = xtaxableamt
                        xIgstTax_25 = Math.Round((xIgstAmt_25 * xIgstPer) / 100, 2)
                    End If
                    If xIgstPer = 3 Then
                        xIgstAmt3 = xtaxableamt
                        xIgstTax3 = Math.Round((xIgstAmt3 * xIgstPer) / 100, 2)
                    End If
                    If xIgstPer = 5 Then
                        xIGSTAmt5 = xtaxableamt
                        xIGSTTax5 = Math.Round((xIGSTAmt5 * xIgstPer) / 100, 2)
                    End If
                    If xIgstPer = 12 Then
                        xIGSTAmt12 = xtaxableamt
                        xIGSTTax12 = Math.Round((xIGSTAmt12 * xIgstPer) / 100, 2)
                    End If
                    If xIgstPer = 18 Then
                        xIGSTAmt18 = xtaxableamt
                        xIGSTTax18 = Math.Round((xIGSTAmt18 * xIgstPer) / 100, 2)
                    End If
                    If xIgstPer = 28 Then
                        xIGSTAmt28 = xtaxableamt
                        xIGSTTax28 = Math.Round((xIGSTAmt28 * xIgstPer) / 100, 2)
                    End If
                End If

                ' Running sums are rounded to two places at each row, so the totals are sums of
                ' already rounded row taxes.
                tIGSTAmt0 = Math.Round(tIGSTAmt0 + xIGSTAmt0, 2)
                tIgstAmt_25 = Math.Round(tIgstAmt_25 + xIgstAmt_25, 2)
                tIgstTax_25 = Math.Round(tIgstTax_25 + xIgstTax_25, 2)
                tIgstAmt3 = Math.Round(tIgstAmt3 + xIgstAmt3, 2)
                tIgstTax3 = Math.Round(tIgstTax3 + xIgstTax3, 2)
                tIGSTAmt5 = Math.Round(tIGSTAmt5 + xIGSTAmt5, 2)
                tIGSTTax5 = Math.Round(tIGSTTax5 + xIGSTTax5, 2)
                tIGSTAmt12 = Math.Round(tIGSTAmt12 + xIGSTAmt12, 2)
                tIGSTTax12 = Math.Round(tIGSTTax12 + xIGSTTax12, 2)
                tIGSTAmt18 = Math.Round(tIGSTAmt18 + xIGSTAmt18, 2)
                tIGSTTax18 = Math.Round(tIGSTTax18 + xIGSTTax18, 2)
                tIGSTAmt28 = Math.Round(tIGSTAmt28 + xIGSTAmt28, 2)
                tIGSTTax28 = Math.Round(tIGSTTax28 + xIGSTTax28, 2)

                tSGSTAmt0 = Math.Round(tSGSTAmt0 + xSGSTAmt0, 2)
                tSGSTAmt_25 = Math.Round(tSGSTAmt_25 + xSGSTAmt_25, 2)
                tSGSTTax_25 = Math.Round(tSGSTTax_25 + xSGSTTax_25, 2)
                tSGSTAmt3 = Math.Round(tSGSTAmt3 + xSGSTAmt3, 2)
                tSGSTTax3 = Math.Round(tSGSTTax3 + xSGSTTax3, 2)
                tSGSTAmt5 = Math.Round(tSGSTAmt5 + xSGSTAmt5, 2)
                tSGSTTax5 = Math.Round(tSGSTTax5 + xSGSTTax5, 2)
                tSGSTAmt12 = Math.Round(tSGSTAmt12 + xSGSTAmt12, 2)
                tSGSTTax12 = Math.Round(tSGSTTax12 + xSGSTTax12, 2)
                tSGSTAmt18 = Math.Round(tSGSTAmt18 + xSGSTAmt18, 2)
                tSGSTTax18 = Math.Round(tSGSTTax18 + xSGSTTax18, 2)
                tSGSTAmt28 = Math.Round(tSGSTAmt28 + xSGSTAmt28, 2)
                tSGSTTax28 = Math.Round(tSGSTTax28 + xSGSTTax28, 2)

                tCGSTAmt0 = Math.Round(tCGSTAmt0 + xCGSTAmt0, 2)
                tCGSTAmt_25 = Math.Round(tCGSTAmt_25 + xCGSTAmt_25, 2)
                tCGSTTax_25 = Math.Round(tCGSTTax_25 + xCGSTTax_25, 2)
                tCGSTAmt3 = Math.Round(tCGSTAmt3 + xCGSTAmt3, 2)
                tCGSTTax3 = Math.Round(tCGSTTax3 + xCGSTTax3, 2)
                tCGSTAmt5 = Math.Round(tCGSTAmt5 + xCGSTAmt5, 2)
                tCGSTTax5 = Math.Round(tCGSTTax5 + xCGSTTax5, 2)
                tCGSTAmt12 = Math.Round(tCGSTAmt12 + xCGSTAmt12, 2)
                tCGSTTax12 = Math.Round(tCGSTTax12 + xCGSTTax12, 2)
                tCGSTAmt18 = Math.Round(tCGSTAmt18 + xCGSTAmt18, 2)
                tCGSTTax18 = Math.Round(tCGSTTax18 + xCGSTTax18, 2)
                tCGSTAmt28 = Math.Round(tCGSTAmt28 + xCGSTAmt28, 2)
                tCGSTTax28 = Math.Round(tCGSTTax28 + xCGSTTax28, 2)


                ' Rows are renumbered from 1 in the row header each time totals are recomputed.
                Grid.Rows(i).HeaderCell.Value = (i + 1).ToString
                Grid.Rows(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
            Next

            ' Gross is the plain sum of column 3, before any row discount.
            txtGrossAmt.Text = xGrossAmt

        Catch ex As Exception
            ' After an error, the lines below still run on the sums reached so far.
            MessageBox.Show(ex.Message)
        End Try

        ' The taxable amount subtracts the per-row discounts taken off above and the discount in
        ' txtDisAmt.
        txtTaxableAmt.Text = Math.Round(Val(txtGrossAmt.Text) - xTotRowDisc - Val(txtDisAmt.Text), 2)

        ' The taxable sums include the rate-0 bucket; the tax sums leave it out because it never
        ' holds tax.
        tTaxableIGST = Math.Round(tIGSTAmt0 + tIgstAmt_25 + tIgstAmt3 + tIGSTAmt5 + tIGSTAmt12 + tIGSTAmt18 + tIGSTAmt28, 2)
        txtIGST.Text = Math.Round(tIGSTTax5 + tIgstTax_25 + tIgstTax3 + tIGSTTax12 + tIGSTTax18 + tIGSTTax28, 2)
        tTaxableSGST = Math.Round(tSGSTAmt0 + tSGSTAmt_25 + tSGSTAmt3 + tSGSTAmt5 + tSGSTAmt12 + tSGSTAmt18 + tSGSTAmt28, 2)
        txtSGST.Text = Math.Round(tSGSTTax5 + tSGSTTax_25 + tSGSTTax3 + tSGSTTax12 + tSGSTTax18 + tSGSTTax28, 2)
        tTaxableCGST = Math.Round(tCGSTAmt0 + tCGSTAmt_25 + tCGSTAmt3 + tCGSTAmt5 + tCGSTAmt12 + tCGSTAmt18 + tCGSTAmt28, 2)
        txtCGST.Text = Math.Round(tCGSTTax5 + tCGSTTax_25 + tCGSTTax3 + tCGSTTax12 + tCGSTTax18 + tCGSTTax28, 2)

        ' Before round off, the invoice is gross less the row discounts plus the taxes minus
        ' txtDisAmt. With TaxType "L" the IGST total is 0; otherwise SGST and CGST are 0.
        txtInvAmt.Text = Val(txtGrossAmt.Text) - xTotRowDisc + Val(txtIGST.Text) + Val(txtSGST.Text) + Val(txtCGST.Text) - Val(txtDisAmt.Text)

        'Round Off calcution
        txtRoundOff.Text = Math.Round(Math.Round(Val(txtInvAmt.Text), 0) - Math.Round(Val(txtInvAmt.Text), 2), 2)
        ' txtRoundOff holds the gap to the nearest whole number: 1061.60 gives 0.40 and 1062, and
        ' 1061.40 gives -0.40 and 1061. Math.Round sends exact halves to the even whole number, so
        ' 1062.50 becomes 1062 with round off -0.50.
        txtInvAmt.Text = Math.Round(Val(txtInvAmt.Text) + Val(txtRoundOff.Text), 2)

    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' The key handlers below work on the cell entered last.
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                Select Case cCol
                    Case 1 'party
                        NotSelected = False
                        ' An untouched cell holds Nothing, which VB treats as equal to "". Both an
                        ' untouched and an emptied cell therefore open the lookup dialog.
                        If Grid.Item(0, cRow).Value = "" Then
                            FilterCode = "" 'Filtercode for master lookup 
                            ' ProcedureName is "PHELP" only while the dialog is open and is
                            ' cleared afterwards, because the same shared name also picks this
                            ' form's mode on load.
                            ProcedureName = "PHELP"
                            Using ObjForm = New JalriVia.masParty
                                ObjForm.ShowDialog()
                            End Using
                            ProcedureName = ""
                        End If

                        If CurrConn.State = ConnectionState.Closed Then
                            CurrConn.Open()
                        End If
                        CurrCmd = New OleDbCommand("SELECT Pr_Code,Pr_Name,Grp_Code,Pr_HSNCode FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                        ' LCode holds the last code stored there, for instance by Grid_KeyUp from
                        ' column 0. With no match the row is left unchanged, but focus still moves
                        ' to column 2.
                        CurrCmd.Parameters.AddWithValue("@Pr_Code", If(LCode, ""))
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            Grid.Item(0, cRow).Value = CurrDr("Pr_Code").ToString
                            Grid.Item(1, cRow).Value = CurrDr("Pr_Name").ToString
                            xGrpCode = CurrDr("Grp_Code").ToString
                            Grid.Item(2, cRow).Value = CurrDr("Pr_HSNCode").ToString
                        End If
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        Grid.CurrentCell = Grid.Item(2, cRow)

                    Case 3 'Qty

                    Case 7 'Amount
                        ' Moving to column 5 first takes the current cell off column 7 before
                        ' totals are recomputed.
                        Grid.CurrentCell = Grid.Item(5, cRow)
                        Call CalculateTotals()
                        ' The new row goes to the end. Focus goes to the row after cRow, which is
                        ' the new one only when cRow was the last row.
                        Grid.Rows.Add()
                        Grid.CurrentCell = Grid.Item(0, cRow + 1)

                    Case 6 'Disc%

                End Select
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every key release in the grid, so the column 1 lookup below repeats on each key
    ''' while the cursor sits in column 1 with a code in column 0.
    ''' </summary>
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        Try
            If e.KeyData = Keys.End Then
                txtRoundOff.Focus()
            End If
            ' Escape in the code or name column leaves the grid: to the round off box when there
            ' are rows, otherwise back to the voucher number.
            If e.KeyData = Keys.Escape And (cCol = 0 Or cCol = 1) Then
                If Grid.Rows.Count > 0 Then
                    txtRoundOff.Focus()
                Else
                    txtVoucherNo.Focus()
                End If
            End If

            If cCol = 1 And Grid.Item(0, cRow).Value <> "" Then
                ' Stores the code in LCode, which the Enter lookup in Grid_KeyPress then uses.
                LCode = Grid.Item(0, cRow).Value
                If CurrConn.State = ConnectionState.Closed Then
                    CurrConn.Open()
                End If
                ' Unlike the Enter lookup, this one writes back only the name; the HSN column is
                ' not touched here.
                CurrCmd = New OleDbCommand("SELECT Pr_Code,Pr_Name,Grp_Code FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", If(LCode, ""))
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    LName = CurrDr("Pr_Name").ToString
                    xGrpCode = CurrDr("Grp_Code").ToString
                Else
                    CurrDr.Close()
                    ' An unknown code sends the cursor back to column 0 and ends the handler, so
                    ' the Delete and Enter checks below are skipped for that key.
                    Grid.CurrentCell = Grid.Item(0, cRow) : Exit Sub
                End If
                Grid.Item(1, cRow).Value = LName
                If Not CurrDr.IsClosed Then CurrDr.Close()
            End If

            ' Clears the code and name only; the HSN in column 2 and the amounts stay.
            If e.KeyData = Keys.Delete And (cCol = 0 Or cCol = 1) Then
                Grid.Item(0, cRow).Value = ""
                Grid.Item(1, cRow).Value = ""
            End If

            ' If Grid_KeyPress already handled this Enter on column 7, its moves to other cells
            ' raised CellEnter and changed cCol. This branch then does not add a second row for
            ' the same key.
            If cCol = 7 And e.KeyCode = Keys.Enter Then
                CalculateTotals()
                Grid.Rows.Add()
                Grid.CurrentCell = Grid.Item(0, cRow + 1)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Starts a new voucher: zeroes the tax fields, clears the boxes and grid, and takes the next
    ''' number and today's date.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' CalculateTotals zeroes most of these itself before use. tIgstAmt, tSgstAmt and tCgstAmt
        ' below are not set by CalculateTotals and are zeroed nowhere else here.
        tIGSTAmt0 = 0
        tIgstAmt_25 = 0
        tIgstAmt3 = 0
        tIGSTAmt5 = 0
        tIGSTAmt12 = 0
        tIGSTAmt18 = 0
        tIGSTAmt28 = 0

        xIGSTAmt0 = 0
        xIgstAmt_25 = 0
        xIgstAmt3 = 0
        xIGSTAmt5 = 0
        xIGSTAmt12 = 0
        xIGSTAmt18 = 0
        xIGSTAmt28 = 0

        xIGSTTax5 = 0
        xIgstTax_25 = 0
        xIgstTax3 = 0
        xIGSTTax12 = 0
        xIGSTTax18 = 0
        xIGSTTax28 = 0

        tIGSTTax5 = 0
        tIgstTax_25 = 0
        tIgstTax3 = 0
        tIGSTTax12 = 0
        tIGSTTax18 = 0
        tIGSTTax28 = 0

        tSGSTAmt0 = 0
        tSGSTAmt_25 = 0
        tSGSTAmt3 = 0
        tSGSTAmt5 = 0
        tSGSTAmt12 = 0
        tSGSTAmt18 = 0
        tSGSTAmt28 = 0

        xSGSTAmt0 = 0
        xSGSTAmt_25 = 0
        xSGSTAmt3 = 0
        xSGSTAmt5 = 0
        xSGSTAmt12 = 0
        xSGSTAmt18 = 0
        xSGSTAmt28 = 0

        xSGSTTax5 = 0
        xSGSTTax_25 = 0
        xSGSTTax3 = 0
        xSGSTTax12 = 0
        xSGSTTax18 = 0
        xSGSTTax28 = 0

        tSGSTTax5 = 0
        tSGSTTax_25 = 0
        tSGSTTax3 = 0
        tSGSTTax12 = 0
        tSGSTTax18 = 0
        tSGSTTax28 = 0

        tCGSTAmt0 = 0
        tCGSTAmt_25 = 0
        tCGSTAmt3 = 0
        tCGSTAmt5 = 0
        tCGSTAmt12 = 0
        tCGSTAmt18 = 0
        tCGSTAmt28 = 0

        xCGSTAmt0 = 0
        xCGSTAmt_25 = 0
        xCGSTAmt3 = 0
        xCGSTAmt5 = 0
        xCGSTAmt12 = 0
        xCGSTAmt18 = 0
        xCGSTAmt28 = 0

        xCGSTTax5 = 0
        xCGSTTax_25 = 0
        xCGSTTax3 = 0
        xCGSTTax12 = 0
        xCGSTTax18 = 0
        xCGSTTax28 = 0

        tCGSTTax5 = 0
        tCGSTTax_25 = 0
        tCGSTTax3 = 0
        tCGSTTax12 = 0
        tCGSTTax18 = 0
        tCGSTTax28 = 0

        tTaxableIGST = 0
        tIgstAmt = 0
        tTaxableSGST = 0
        tSgstAmt = 0
        tTaxableCGST = 0
        tCgstAmt = 0

        PartyType = ""
        FilterCode = ""
        ' An empty xControlNo together with Flag 1 marks the form as holding no saved voucher.
        xControlNo = ""
        Flag = 1
        Clear()
        cVtype = VchrType
        Grid.Rows.Clear()
        ' Must follow Clear, which empties the voucher number box this fills.
        GetVchrNo()
        dtpVoucherDate.Value = System.DateTime.Now
        ' Uses the same dd/MM/yyyy text form that MoveFields writes.
        txtVoucherDate.Text = String.Format("{0:dd/MM/yyyy}", dtpVoucherDate.Value.Date)

        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Only switches to edit mode; the shown voucher's fields are not reloaded.
        Flag = 2
        txtVoucherDate.Focus()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Works on xControlNo, the voucher last loaded by MoveFields.
            Call DeleteLedgerEntries()

            ' When opened from a ledger, the form closes after the delete; otherwise it starts a
            ' blank voucher.
            If Not xBillLedger Then
                cmdAdd_Click(sender, e)
            Else
                xBillLedger = False
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ' Nothing happens without a current row or on the placeholder new row, which cannot be
        ' removed.
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.IsNewRow Then Exit Sub
        Grid.Rows.Remove(Grid.CurrentRow)
        ' Totals are rebuilt straight away so they drop the removed line.
        CalculateTotals()
        Grid.Focus()
    End Sub

End Class
