' Runs a sale (or sale challan) voucher screen with an item grid, starting either a new voucher or
' showing a stored one. On load it reads company setup flags. It then opens a stored voucher
' through MoveFields when BillLedger is set, or starts a blank one through cmdAdd_Click, which
' clears the fields and assigns the next number. MoveFields reads the header from Cons_Party,
' fills both grids through FillGridItems, rebuilds the tax list with TaxBind, reruns the totals
' and restores the stored amounts, then reads customer details from CASH_TRN. Every method shares
' CurrConn, CurrCmd and CurrDr, opening the connection when it is closed, so each query replaces
' the reader left by the previous one.
Imports System.Data.OleDb
Imports System.IO.TextReader
Imports System.Object


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnSaleBarcode
    Inherits System.Windows.Forms.Form

    Friend WithEvents Column69 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Filled from PAY_OLDJAMT when a voucher is loaded and cleared with the other payment boxes in
    ''' ClearFields.
    ''' </summary>
    Friend WithEvents txtOldJAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtOldBal As System.Windows.Forms.TextBox
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Sets the voucher type, reads setup values for the company, then either opens a stored
    ''' voucher or starts a new one.
    ''' </summary>
    Private Sub trnSaleBarcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A voucher opened from the ledger later replaces this with VchrType.
        cVType = ProcedureName
        xPartyType = "L"
        ' In a single-line If, every colon-separated statement after Else belongs to the Else
        ' branch, so scrolling and grow-and-shrink sizing apply only when ScreenResOK is False.
        If ScreenResOK = True Then Call Center_Form() Else Me.AutoScroll = True : Me.AutoSize = True : Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink

        ' Rows enter the grid only through code, as FillGridItems does with Rows.Add.
        ItemGrid.AllowUserToAddRows = False
        ' Only "SALE CHALLAN" relabels the form; any other type keeps the designer captions.
        If cVType = "SALE CHALLAN" Then
            Me.Text = "Sale Challan"
            Me.HeaderText.Text = "Sale Challan"
            Me.lblVchrNo.Text = "Challan No"
        End If

        dtpChqDt.Format = DateTimePickerFormat.Custom
        dtpChqDt.CustomFormat = "dd/MM/yyyy"


        ' Columns 8 to 10 hold stone name, weight and rate, as FillGridItems maps them.
        ItemGrid.Columns(8).DefaultCellStyle.BackColor = Color.Aqua : ItemGrid.Columns(9).DefaultCellStyle.BackColor = Color.Aqua : ItemGrid.Columns(10).DefaultCellStyle.BackColor = Color.Aqua
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' If no Setup_Box row exists for CompCode, the globals keep their earlier values, and only
        ' the defaults below are applied.
        CurrCmd = New OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@CompCode", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ApplyTounch = CurrDr!ApplyTounchGoldSale.ToString
            ' Text that Val can't read gives 0, which the default below turns into formula 1.
            CalFormula = CInt(Val(CurrDr!SaleFormula.ToString))
            AllowNegSale = CurrDr!AllowNegSale.ToString
            ' A NULL column gives "N"; otherwise the stored value is used as it is.
            ChangeGoldWt = IIf(IsDBNull(CurrDr!ChangeGoldWt) = False, CurrDr!ChangeGoldWt, "N")
            ChangeGoldRt = IIf(IsDBNull(CurrDr!ChangeGoldRate) = False, CurrDr!ChangeGoldRate, "N")
        End If
        CurrDr.Close()
        If ApplyTounch = "" Then ApplyTounch = "Y"
        If CalFormula = 0 Then CalFormula = 1
        ' Column 0 receives ImeiNo in FillGridItems, so hiding it hides the barcode entry.
        If EnableBarCode = "N" Then ItemGrid.Columns(0).Visible = False
        ' From the ledger, the voucher number, type and control number come from globals, and
        ' MoveFields searches by Cno instead of by number, type and year.
        If BillLedger = True Then
            txtVoucherNo.Text = LedgerBillNo
            cVType = VchrType
            xControlNo = LedgerCno
            Call MoveFields()
        Else
            ' Without a ledger call, the form opens as if Add had been pressed.
            Call cmdAdd_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Centres Panel1 in a maximised form, using a height reduced by 15%. Example: a 1920x1080 work
    ''' area gives 1920 and 918; a 1200x600 panel gets Left 360 and Top 159.
    ''' </summary>
    Public Sub Center_Form()
        Dim sngWidth, sngHeight As Integer
        sngWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        sngHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (sngWidth - Panel1.Width) / 2
        Panel1.Top = (sngHeight - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Proposes the next voucher number as the highest VchrNo stored for this type and financial
    ''' year plus one, left-padded to six digits.
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            x = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType=? And Fin_Yr=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear & "")
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                Do While CurrDr.Read
                    Try
                        ' With no vouchers yet, Max returns NULL, which becomes 0, so the first
                        ' number is 000001.
                        x = IIf(IsDBNull(CurrDr!id) = False, CurrDr!id, 0)
                    Catch ex As Exception
                        x = 0
                    End Try
                Loop
                CurrDr.Close()
            End If
            x = x + 1
            txtVoucherNo.Text = x.ToString
            ' Right keeps the last six characters, so 42 becomes "000042", but 1234567 would show
            ' as "234567".
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
        Catch ex As Exception
            ' On an error the message is shown and the number box keeps whatever it held; after
            ' ClearFields that is empty.
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new voucher. ClearFields must run before GetVchrNo because it empties txtVoucherNo.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ClearFields()
        ' Flag 1 marks a new entry; MoveFields sets 2 when it loads a stored voucher.
        Me.Flag = 1
        ItemGrid.Rows.Clear()
        Call GetVchrNo()
        cmdSave.Enabled = True
        txtVoucherDate.Text = Format(DateTime.Now.Date, "dd/MM/yyyy")
        txtVoucherNo.Focus()
    End Sub

    ''' <summary>
    ''' Resets the header, payment, tax and total boxes. Emptying xControlNo unlinks the screen from
    ''' any stored voucher, and the party code returns to "CS".
    ''' </summary>
    Private Sub ClearFields()
        xControlNo = ""
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtPCode.Text = "CS"
        txtCity.Clear()
        txtPin.Clear()
        txtPName.Text = ""
        txtPhone.Clear()
        txtAddress.Clear()
        txtGross.Clear()
        txtItemDiscount.Clear()
        txtDisPer.Clear()
        txtMakingCharge.Clear()
        txtDisAmt.Clear()
        txtRoundOff.Clear()
        txtInvAmt.Clear()

        txtCash.Clear() : txtCard.Clear() : txtChq.Clear() : txtWallet.Clear() : txtOldJAmt.Clear()
        txtGSTno.Clear()
        FNoFound = False
        txtItems.Clear()
        txtPcs.Clear()

        txtIGSTAmt.Clear()
        txtCGSTAmt.Clear()
        txtSGSTAmt.Clear()

        txtBalance.Clear()
        txtInvoiceAmt.Clear()
        txtTaxableAmt.Clear()
        txtInvAmt.Clear()
    End Sub

    ''' <summary>
    ''' Loads one stored voucher into the form. It sets Flag to 2 only when a Cons_Party row is
    ''' found; otherwise the fields stay as they were.
    ''' </summary>
    Private Sub MoveFields()
        xControlNo = ""
        ItemGrid.Rows.Clear() : DeleteGrid.Rows.Clear()
        ' Padding lets a typed "42" match a stored "000042".
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If BillLedger = True Then
            strSQL = "SELECT * FROM Cons_Party WHERE Cno=? "
        Else
            strSQL = "SELECT * FROM Cons_Party WHERE Vchrno=? And Vtype=? And Fin_Yr=?  "
        End If

        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        If BillLedger = True Then
            CurrCmd.Parameters.AddWithValue("@Cno", LedgerCno & "")
        Else
            CurrCmd.Parameters.AddWithValue("@Vchrno", txtVoucherNo.Text & "")
            CurrCmd.Parameters.AddWithValue("@Vtype", cVType & "")
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear & "")
        End If
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Flag = 2
            xControlNo = CurrDr!Cno.ToString
            txtVoucherDate.Text = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
            dtpVoucherDate.Value = CDate(CurrDr!Vchrdt)
            txtPCode.Text = CurrDr!Pr_Code.ToString
            txtCity.Text = CurrDr!City_Name.ToString
            txtInvoiceAmt.Text = CurrDr!Cn_Net.ToString
            txtDisAmt.Text = CurrDr("Cn_Dis").ToString
            ' CDbl fails on an empty Cn_Dis, whereas the Val calls used for the GST columns below
            ' give 0.
            xOldDisc = CDbl(CurrDr!Cn_Dis.ToString)
            txtPhone.Text = CurrDr!Cn_Doctor.ToString
            txtPName.Text = CurrDr!Cn_Person.ToString
            txtAddress.Text = CurrDr!Cn_PAdd.ToString
            xInvoiceValue = Val(txtInvoiceAmt.Text)
            GetCityState(Me.txtCity.Text)
            ' After GetCityState, a PartyState equal to myState gives "L", anything else "C";
            ' TaxBind picks the tax list from this value.
            If PartyState = myState Then xPartyType = "L" Else xPartyType = "C"
            txtGross.Text = CurrDr!Cn_Gross.ToString
            ' The xOld values keep the stored amounts so they can be written back after
            ' CalculateTotals runs below.
            xOldGross = CDbl(CurrDr!Cn_Gross.ToString)
            txtMakingCharge.Text = CurrDr!Cn_Making.ToString
            xOldMaking = CDbl(CurrDr!Cn_Making.ToString)
            txtDisAmt.Text = CurrDr!Cn_Dis.ToString
            txtRoundOff.Text = CurrDr!Cn_Se.ToString
            txtInvoiceAmt.Text = CurrDr!Cn_Net.ToString
            txtRemark.Text = CurrDr("Cn_Narr").ToString

            txtCash.Text = CurrDr!PAY_CASH.ToString
            txtCard.Text = CurrDr("PAY_CARD").ToString
            txtWallet.Text = CurrDr("PAY_RTGS").ToString
            txtOldJAmt.Text = CurrDr("PAY_OLDJAMT").ToString
            txtChq.Text = CurrDr("PAY_BANK").ToString
            txtChqNo.Text = CurrDr("Cn_ChqNo").ToString
            If IsDate(CurrDr("Cn_ChqDt")) Then dtpChqDt.Value = CDate(CurrDr("Cn_ChqDt"))
            txtPolishChg.Text = CurrDr("Cn_PolishChg").ToString
            txtDisPer.Text = CurrDr("Cn_Surper").ToString
            ' These Name/Address/Phone values are replaced again below by the Cn_ columns.
            txtPName.Text = CurrDr("Name").ToString
            txtAddress.Text = CurrDr("Address").ToString
            txtPhone.Text = CurrDr("Phone").ToString
            txtGSTno.Text = CurrDr("Gstin").ToString

            txtIGSTAmt.Text = Val(CurrDr!Cn_IgstAmt.ToString)
            txtSGSTAmt.Text = Val(CurrDr!Cn_SgstAmt.ToString)
            txtCGSTAmt.Text = Val(CurrDr!Cn_CgstAmt.ToString)
            xOldIgst = Val(CurrDr!Cn_IgstAmt.ToString)
            xOldSgst = Val(CurrDr!Cn_SgstAmt.ToString)
            xOldCgst = Val(CurrDr!Cn_CgstAmt.ToString)
            xOldRO = Val(CurrDr!Cn_Se.ToString)

            Dim GSTSum As Double = Val(txtIGSTAmt.Text) + Val(txtSGSTAmt.Text) + Val(txtCGSTAmt.Text)
            Dim Xtaxable As Double
            ' With any GST amount, the taxable value is the SGST taxable column (which CGST's
            ' repeats) plus the IGST one. With none, TAXABLE0 is used.
            If GSTSum > 0 Then
                ' Example: SGST taxable 1000 and IGST taxable 0 with SGST 90 and CGST 90 give a
                ' taxable value of 1000, not 2000.
                Xtaxable = Val(CurrDr("Cn_SgstTaxableAmt").ToString) + Val(CurrDr("Cn_IgstTaxableAmt").ToString)
                txtTaxableAmt.Text = Xtaxable
            Else
                Xtaxable = Val(CurrDr("TAXABLE0").ToString)
                txtTaxableAmt.Text = Xtaxable
            End If
            xOldTaxable = Xtaxable
            txtHalmarkChg.Text = CurrDr!CN_ESTMATE.ToString

            ' These Cn_ values replace the ones set just above; when a CASH_TRN row is found, it
            ' replaces them once more.
            txtPhone.Text = CurrDr("Cn_Doctor").ToString
            Me.txtPName.Text = CurrDr("Cn_Person").ToString
            txtAddress.Text = CurrDr("Cn_PAdd").ToString


            cmdSave.Enabled = False
            ' The reader is closed before FillGridItems and TaxBind, because both reuse CurrDr for
            ' their own queries.
            CurrDr.Close()
            Call FillGridItems()
            Call TaxBind()
            cmdSave.Enabled = False
            ' Whatever CalculateTotals writes into the amount boxes is overwritten with the stored
            ' header values, so the screen shows the amounts as saved before CalculateSTotals runs
            ' on them.
            CalculateTotals()
            txtIGSTAmt.Text = xOldIgst
            txtSGSTAmt.Text = xOldSgst
            txtCGSTAmt.Text = xOldCgst
            txtDisAmt.Text = xOldDisc
            txtInvoiceAmt.Text = xInvoiceValue
            txtTaxableAmt.Text = xOldTaxable
            txtGross.Text = xOldGross
            txtMakingCharge.Text = xOldMaking
            txtRoundOff.Text = xOldRO
            CalculateSTotals()
        End If
        ' Reached with an open reader only when no Cons_Party row was found.
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Reads the customer record linked by the control number, overriding the name, address,
        ' phone and GSTIN taken from Cons_Party.
        If Flag = 2 Then
            CurrCmd = New OleDbCommand("SELECT * FROM CASH_TRN WHERE CNO=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtPName.Text = CurrDr("Name").ToString
                txtAddress.Text = CurrDr("Address").ToString
                txtCity.Text = CurrDr("City").ToString
                txtPin.Text = CurrDr("Pin").ToString
                txtPhone.Text = CurrDr("Phone").ToString
                txtAadhar.Text = CurrDr("Aadhar").ToString
                txtPAN.Text = CurrDr("Pan").ToString
                txtGSTno.Text = CurrDr("Lst_Cst").ToString
            End If
            CurrDr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds one ItemGrid row and one DeleteGrid row for each Print_File line of the voucher. Both
    ''' grids use the same index i, so row n of DeleteGrid keeps the stored code, quantity, weights,
    ''' SlNo and stone weight of row n of ItemGrid. Rows are appended, so MoveFields clears both
    ''' grids first.
    ''' </summary>
    Private Sub FillGridItems()
        i = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Cno=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            ItemGrid.Rows.Add()
            ItemGrid.Item(0, i).Value = CurrDr!ImeiNo.ToString
            ItemGrid.Item(1, i).Value = CurrDr!Itm_Name.ToString
            ItemGrid.Item(2, i).Value = CurrDr!TR_NRR.ToString
            ItemGrid.Item(3, i).Value = CurrDr!Tr_Metal.ToString
            ItemGrid.Item(4, i).Value = CurrDr!Tr_Purity.ToString
            ItemGrid.Item(5, i).Value = CurrDr!Tr_Wiss.ToString
            ItemGrid.Item(6, i).Value = CurrDr!Tr_PureWIss.ToString

            ItemGrid.Item(7, i).Value = CurrDr!Tr_QIss.ToString
            ItemGrid.Item(8, i).Value = CurrDr!StoneName.ToString
            ItemGrid.Item(9, i).Value = CurrDr!StoneWt.ToString
            ItemGrid.Item(10, i).Value = CurrDr!StoneRate.ToString
            ItemGrid.Item(11, i).Value = CurrDr!Tr_TrdCp.ToString
            ItemGrid.Item(12, i).Value = CurrDr!Making_Charges.ToString
            ItemGrid.Item(13, i).Value = CurrDr!MakingPer.ToString
            ItemGrid.Item(14, i).Value = CurrDr!PolishPer.ToString

            ItemGrid.Item(15, i).Value = CurrDr!Tr_Mrp.ToString
            ItemGrid.Item(16, i).Value = CurrDr!Tr_Dis.ToString


            ' Columns 17 and 20 are left unset here; FillItemInGrid sets column 20 for newly
            ' entered items.
            ItemGrid.Item(18, i).Value = CurrDr!Tr_IGST.ToString
            ItemGrid.Item(19, i).Value = CurrDr!Itm_Code.ToString
            ItemGrid.Item(21, i).Value = CurrDr!Tr_RatePer.ToString
            ItemGrid.Item(22, i).Value = CurrDr!BatchId.ToString
            ItemGrid.Item(23, i).Value = CurrDr!TR_CP.ToString
            ItemGrid.Item(24, i).Value = CurrDr!BatchPureWt.ToString
            ItemGrid.Item(25, i).Value = CurrDr!BatchWt.ToString
            ItemGrid.Item(26, i).Value = CurrDr!BatchQty.ToString
            ItemGrid.Item(27, i).Value = CurrDr!Tr_HsnCode.ToString

            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, i).Value = CurrDr!Itm_Code.ToString
            DeleteGrid.Item(1, i).Value = CurrDr!Tr_Qiss.ToString
            DeleteGrid.Item(2, i).Value = CurrDr!Tr_Wiss.ToString
            DeleteGrid.Item(3, i).Value = CurrDr!Tr_PureWIss.ToString
            DeleteGrid.Item(4, i).Value = CurrDr!SlNo.ToString
            DeleteGrid.Item(5, i).Value = CurrDr!StoneWt.ToString

            i = i + 1
        Loop
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Looks up an item code and writes its name, category, IGST rate, code and HSN code into row
    ''' cRow, with defaults "-", "OTHERS" and "0" for NULL columns. It then calls GetMetalRate and
    ''' moves focus to column 2.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Detail WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@ItmCode", ColItemCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ItemGrid.Item(1, cRow).Value = IIf(IsDBNull(CurrDr!Itm_Name) = False, CurrDr!Itm_Name, "-")
            ItemGrid.Item(3, cRow).Value = IIf(IsDBNull(CurrDr!Cat_Name) = False, CurrDr!Cat_Name, "OTHERS")
            ItemGrid.Item(18, cRow).Value = IIf(IsDBNull(CurrDr!Itm_IGST) = False, CurrDr!Itm_IGST, "0")
            ItemGrid.Item(19, cRow).Value = IIf(IsDBNull(CurrDr!Itm_Code) = False, CurrDr!Itm_Code, "-")
            ' Column 20 is set to 1 for items entered by code; FillGridItems does not fill it.
            ItemGrid.Item(20, cRow).Value = 1
            ItemGrid.Item(27, cRow).Value = IIf(IsDBNull(CurrDr!Itm_HSNCode) = False, CurrDr!Itm_HSNCode, "-")
            Call GetMetalRate()

            cCol = 2
        Else
            CurrDr.Close()
            ' For an unknown code, cCol is set to 0 and the method returns without moving the
            ' current cell.
            cCol = 0
            Exit Sub
        End If
        cCol = 2
        ItemGrid.CurrentCell = ItemGrid.Item(cCol, cRow)
        ItemGrid.Rows(cRow).Cells(cCol).Selected = True

    End Sub

    ''' <summary>
    ''' Fills the tax combo with sale tax names whose Tax_Type matches xPartyType ("L" or "C"); any
    ''' other value lists every sale tax. Names are sorted by Tax_Name.
    ''' </summary>
    Private Sub TaxBind()
        cboTaxType.Items.Clear()
        cboTaxType.Refresh()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If xPartyType = "L" Then
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='S' And Tax_Type='L' ORDER BY Tax_Name"
        ElseIf xPartyType = "C" Then
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='S' And Tax_Type='C' ORDER BY Tax_Name"
        Else
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='S' ORDER BY Tax_Name"
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        cboTaxType.Items.Clear()
        Do While CurrDr.Read
            cboTaxType.Items.Add(CurrDr!Tax_Name)
        Loop
        ' Selects the first name alphabetically; Items(0) needs the query to return at least one
        ' row.
        cboTaxType.Text = cboTaxType.Items(0)
    End Sub
End Class
