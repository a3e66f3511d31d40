' Loads the purchase voucher form (or purchase challan), reads the company's purchase settings,
' and then either reopens a saved voucher passed in from a ledger or starts a new one. All
' database work goes through the shared CurrConn, CurrCmd and CurrDr objects, and each reader is
' closed before the next command runs. Flag records the mode: 1 for a new entry (set by
' cmdAdd_Click) and 2 once MoveFields has found a stored voucher. MoveFields fills the header,
' calls FillGridItems for the item rows, and then restores the stored tax and round-off values
' over the recalculated ones. The Enter key moves the user from voucher number to date, then tax
' type, then the item grid.
Partial Public Class trnPurchase
    Inherits System.Windows.Forms.Form

    Private Sub trnPurchase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The voucher type is taken from ProcedureName before anything else, so the challan
        ' captions below and the later voucher lookups use the right type.
        cVType = ProcedureName
        ' When the screen resolution is acceptable, the form is maximised and the panel centred;
        ' otherwise the form scrolls and resizes to fit its contents.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ItemGrid.AllowUserToAddRows = False
        If cVType = "PURCHASE CHALLAN" Then
            Me.Text = "Purchase Challan"
            HeaderText.Text = "Purchase Challan"
            lblVchrNo.Text = "Challan No"
        End If
        ' Defaults to "N" so that the GST amount boxes stay read-only when Setup_Box has no row
        ' for the company.
        PicGSTManual = "N"
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@CompCode", "" & CompCode)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            PicGSTManual = CurrDr("PurcGSTManual").ToString
            ApplyTounch = CurrDr("ApplyTounchGoldPurc").ToString
            CalFormula = CInt(CurrDr("PurchaseFormula").ToString)
            ApplyWastage = CurrDr("ApplyWastageGoldPur").ToString
        End If
        CurrDr.Close()
        ' Blank settings fall back to "Y" for touch and wastage and to formula 1. A stored 0
        ' formula is treated the same as a missing one.
        If ApplyTounch = "" Then ApplyTounch = "Y"
        If ApplyWastage = "" Then ApplyWastage = "Y"
        If CalFormula = 0 Then CalFormula = 1
        If ApplyTounch = "N" Then
            ' Column 5 holds the purity value (Tr_Purity in FillGridItems), so it is hidden when
            ' touch is not applied to gold purchases.
            Me.ItemGrid.Columns(5).Visible = False
        End If
        If PicGSTManual = "N" Then
            txtCGSTAmt.ReadOnly = True
            txtSGSTAmt.ReadOnly = True
            txtIGSTAmt.ReadOnly = True
        End If
        ' When opened from a ledger, the bill number, party and control number come from the
        ' Ledger globals and the saved voucher is loaded. Otherwise the form starts a blank new
        ' voucher.
        If BillLedger = True Then
            txtVoucherNo.Text = LedgerBillNo
            txtCsCode.Text = LedgerParty
            xControlNo = LedgerCno
            cVType = vchrType
            MoveFields()
        Else
            cmdAdd_Click(sender, e)
        End If
    End Sub

    Sub Center_Form()
        Dim xScreenWidth As Integer
        Dim xScreenHeight As Integer
        xScreenWidth = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The height leaves out 15% of the working area. For example, a 1000-pixel height gives
        ' 850, and a 600-pixel panel then gets Top = (850 - 600) / 2 = 125.
        xScreenHeight = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height - (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (xScreenWidth - Panel1.Width) / 2
        Panel1.Top = (xScreenHeight - Panel1.Height) / 2
    End Sub

    Private Sub GetRefNumber()
        Try
            Dim xID As Integer
            xID = 0
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            ' The highest reference number is taken only within the same voucher type and
            ' financial year, so numbering is separate for each type and restarts each year.
            strSQL = "Select Max(Cn_PurRef) as ID FROM Consolidate_Trn WHERE VType=? And FIN_YR=?"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@VType", "" & cVType)
            CurrCmd.Parameters.AddWithValue("@FinYr", "" & FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                ' A NULL maximum, meaning there are no vouchers yet, counts as 0, so the first
                ' voucher gets 1.
                xID = IIf(IsDBNull(CurrDr("ID")) = False, CurrDr("ID"), 0)
            Else
                xID = 0
            End If
            xID = xID + 1
            txtRefNo.Text = xID.ToString
            ' The number is left-padded to six digits: a maximum of 41 gives 42 and then "000042".
            ' Numbers longer than six digits keep only their last six.
            txtRefNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtRefNo.Text), 6)
            If CurrDr.IsClosed = False Then CurrDr.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Fields and grid are cleared before the new reference number and today's date are filled
        ' in. Flag = 1 then marks the form as a new entry.
        ClearFields()
        ItemGrid.Rows.Clear()
        GetRefNumber()
        cmdSave.Enabled = True
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        txtVoucherNo.Focus()
        Flag = 1
    End Sub

    Private Sub ClearFields()
        xControlNo = ""
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtGross.Clear()
        txtMakingCharge.Clear()
        txtOthers.Clear()
        txtRoundOff.Clear()
        txtInvAmt.Clear()
        txtPaidAmt.Clear()
        txtTaxableAmt.Clear()
        txtDisPer.Clear()
        txtDisAmt.Clear()
        txtSGSTAmt.Clear()
        txtCGSTAmt.Clear()
        txtIGSTAmt.Clear()
        xOPCode = ""
        xOBillNo = ""
        ' Resetting BillLedger makes the next MoveFields look up the voucher by voucher number and
        ' party instead of by the ledger control number.
        BillLedger = False
    End Sub

    Private Sub TaxBind()
        cboTaxType.Items.Clear()
        cboTaxType.Refresh()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' xPartyType "L" lists local purchase taxes and "C" lists the other type; any other value
        ' lists every purchase tax. The combo then shows the first name, so at least one matching
        ' Tax_mas row is expected.
        If xPartyType = "L" Then
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='P' And Tax_Type='L' ORDER BY Tax_Name"
        ElseIf xPartyType = "C" Then
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='P' And Tax_Type='C' ORDER BY Tax_Name"
        Else
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='P' ORDER BY Tax_Name"
        End If
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        cboTaxType.Items.Clear()
        While CurrDr.Read
            cboTaxType.Items.Add(CurrDr("Tax_Name"))
        End While
        cboTaxType.Text = cboTaxType.Items(0)
    End Sub

    Private Sub txtVoucherNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsCode.Focus()
        End If
    End Sub

    Private Sub MoveFields()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' A ledger call looks up the voucher by its control number alone. Otherwise the voucher
        ' number, party code, voucher type and financial year together identify it.
        If BillLedger = True Then
            strSQL = "SELECT * FROM Cons_Party WHERE Cno=? "
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", "" & LedgerCno)
        Else
            strSQL = "SELECT * FROM Cons_Party WHERE Vchrno=? And Pr_Code=? And Vtype=? And Fin_Yr=?"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Vchrno", txtVoucherNo.Text)
            CurrCmd.Parameters.AddWithValue("@PrCode", txtCsCode.Text)
            CurrCmd.Parameters.AddWithValue("@Vtype", "" & cVType)
            CurrCmd.Parameters.AddWithValue("@FinYr", "" & FinYear)
        End If
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ' Flag = 2 marks the form as showing a stored voucher. Save stays disabled for it (see
            ' below).
            Flag = 2
            xOBillNo = CurrDr("Vchrno").ToString
            xOPCode = CurrDr("Pr_Code").ToString
            xControlNo = CurrDr("Cno").ToString
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            dtpVoucherDate.Value = DateValue(CurrDr("Vchrdt"))
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtCsName.Text = CurrDr("Cn_Person").ToString
            txtCsAddress.Text = CurrDr("Cn_PAdd").ToString
            txtCsCity.Text = CurrDr("City_Name").ToString
            txtRefNo.Text = CurrDr("Cn_Purref").ToString
            cboTaxType.Text = CurrDr("FromParty").ToString
            Call GetCityState(txtCsCity.Text)
            ' The party is local ("L") when the state found by GetCityState for its city matches
            ' myState; otherwise it is "C". TaxBind uses this to filter the tax list.
            If PartyState = myState Then
                xPartyType = "L"
            Else
                xPartyType = "C"
            End If
            txtCsPin.Text = CurrDr("City_Pin").ToString
            txtCsPhone.Text = CurrDr("Pr_Phone").ToString
            TrnCode = CurrDr("Cn_Form").ToString
            txtPaidAmt.Text = CurrDr("Cn_Amtpay").ToString
            txtRemark.Text = CurrDr("Cn_Narr").ToString
            txtDisAmt.Text = CurrDr("Cn_Dis").ToString
            txtDisPer.Text = CurrDr("Cn_Surper").ToString
            txtCsPhone.Text = CurrDr("Cn_Doctor").ToString
            txtCsName.Text = CurrDr("Cn_Person").ToString
            txtCsAddress.Text = CurrDr("Cn_PAdd").ToString
            txtIGSTAmt.Text = Val(CurrDr("Cn_IgstAmt").ToString)
            txtSGSTAmt.Text = Val(CurrDr("Cn_SgstAmt").ToString)
            txtCGSTAmt.Text = Val(CurrDr("Cn_CgstAmt").ToString)
            ' The stored GST, taxable and round-off amounts are kept in the xOld variables. After
            ' CalculateTotals recomputes the form, they are written back so the saved figures are
            ' shown instead of the recalculated ones.
            xOldIgst = Val(CurrDr("Cn_IgstAmt").ToString)
            xOldSgst = Val(CurrDr("Cn_SgstAmt").ToString)
            xOldCgst = Val(CurrDr("Cn_CgstAmt").ToString)
            xTax = Val(txtIGSTAmt.Text) + Val(txtSGSTAmt.Text) + Val(txtCGSTAmt.Text)
            ' When any GST was charged, the taxable amount is the SGST taxable amount (which the
            ' CGST one repeats) plus the IGST one. With no GST it is the stored TAXABLE0 value.
            If xTax > 0 Then
                xTaxable = Val(CurrDr("Cn_SgstTaxableAmt").ToString) + Val(CurrDr("Cn_IgstTaxableAmt").ToString)
                txtTaxableAmt.Text = xTaxable
            Else
                xTaxable = Val(CurrDr("TAXABLE0").ToString)
                txtTaxableAmt.Text = xTaxable
            End If
            xOldTaxable = xTaxable
            txtGross.Text = CurrDr("Cn_Gross").ToString
            txtMakingCharge.Text = CurrDr("Cn_Making").ToString
            txtOthers.Text = CurrDr("Cn_Others").ToString
            txtRoundOff.Text = CurrDr("Cn_Se").ToString
            xOldRO = Val(txtRoundOff.Text)
            txtInvAmt.Text = CurrDr("Cn_Net").ToString
            txtTCSOn.Text = CurrDr("TCSOn").ToString
            txtTCSPer.Text = CurrDr("TCSPer").ToString
            txtTCSAmt.Text = CurrDr("TCSAmt").ToString
            xAvItemdis = 0
            cmdSave.Enabled = False
            Call FillGridItems()
        End If
        CurrDr.Close()
        ' The order matters here: totals are recalculated from the grid first, then the stored
        ' values are restored, then CalculatePTotals runs on the restored figures.
        Call CalculateTotals()
        txtIGSTAmt.Text = xOldIgst
        txtSGSTAmt.Text = xOldSgst
        txtCGSTAmt.Text = xOldCgst
        txtTaxableAmt.Text = xOldTaxable
        txtRoundOff.Text = xOldRO
        Call CalculatePTotals()
        BillLedger = False
    End Sub

    Private Sub FillGridItems()
        ' i is a shared row counter that keeps ItemGrid and DeleteGrid row indexes in step while
        ' rows are added.
        i = 0
        Dim xMetal As String = ""
        ItemGrid.Rows.Clear()
        DeleteGrid.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' Item rows are read in SlNo order, so the grid keeps the order in which they were stored.
        ' Grid columns 16 and 18 are not filled from the database.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Print_File WHERE Cno=? ORDER BY SlNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", "" & xControlNo)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            ItemGrid.Rows.Add()
            ItemGrid.Item(0, i).Value = CurrDr("Itm_Name").ToString
            ItemGrid.Item(1, i).Value = CurrDr("Itm_Pack").ToString
            ItemGrid.Item(2, i).Value = CurrDr("Tr_Metal").ToString
            xMetalName = CurrDr("Tr_Metal").ToString
            ItemGrid.Item(3, i).Value = CurrDr("Tr_Qrec").ToString
            ItemGrid.Item(4, i).Value = CurrDr("Tr_Wrec").ToString
            ItemGrid.Item(5, i).Value = CurrDr("Tr_Purity").ToString
            ItemGrid.Item(6, i).Value = CurrDr("Tr_Wstg").ToString
            ItemGrid.Item(7, i).Value = CurrDr("Tr_TrdCp").ToString
            ItemGrid.Item(8, i).Value = CurrDr("Tr_RatePer").ToString
            ItemGrid.Item(9, i).Value = CurrDr("StoneName").ToString
            ItemGrid.Item(10, i).Value = CurrDr("StoneWt").ToString
            ItemGrid.Item(11, i).Value = CurrDr("StoneRate").ToString
            ItemGrid.Item(12, i).Value = CurrDr("Making_Charges").ToString
            ItemGrid.Item(13, i).Value = CurrDr("MakingPer").ToString
            ItemGrid.Item(14, i).Value = CurrDr("Tr_IGST").ToString
            ItemGrid.Item(15, i).Value = CurrDr("Tr_PureWRec").ToString
            ItemGrid.Item(17, i).Value = CurrDr("Itm_Code").ToString
            ItemGrid.Item(19, i).Value = CurrDr("Tr_HSNCode").ToString

            If xMetalName.Contains("Gold") = True OrElse xMetalName.Contains("GOLD") = True Then
                xMetal = "GOLD"
            End If
            If xMetalName.Contains("Silver") = True OrElse xMetalName.Contains("SILVER") = True Then
                xMetal = "SILVER"
            End If
            ' DeleteGrid keeps a copy of each loaded row's item code, quantity, weight, pure
            ' weight, 1-based serial number and stone weight, matched to ItemGrid by row index.
            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, i).Value = CurrDr("Itm_Code").ToString
            DeleteGrid.Item(1, i).Value = CurrDr("Tr_Qrec").ToString
            DeleteGrid.Item(2, i).Value = CurrDr("Tr_Wrec").ToString
            DeleteGrid.Item(3, i).Value = CurrDr("Tr_PureWRec").ToString
            DeleteGrid.Item(4, i).Value = i + 1
            DeleteGrid.Item(5, i).Value = CurrDr("StoneWt").ToString
            i = i + 1
        End While
        CurrDr.Close()
        ' The tax-type lookup by TrnCode runs only when Flag is 1. It sets the combo text, TaxType
        ' and xPartyType from Tax_Mas.
        If Flag = 1 Then
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Tax_Mas WHERE Tax_Code=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@TaxCode", "" & TrnCode)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                cboTaxType.Text = CurrDr("Tax_Name").ToString
                TaxType = CurrDr("Tax_Type").ToString
                xPartyType = TaxType
            End If
            CurrDr.Close()
        End If
    End Sub

    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate fills ReturnDate, which is shown in the box, and xValidDate, which is
            ' checked. An invalid date keeps focus in the box.
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If

            ' Dates outside the financial year between FinStart and FinEnd are rejected. Focus
            ' moves on to the tax type only when both checks pass.
            If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            cboTaxType.Focus()
        End If
    End Sub

    Private Sub cboTaxType_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTaxType.KeyPress
        If e.KeyChar = Chr(13) Then
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Tax_Mas WHERE Tax_Name=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@TaxName", cboTaxType.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                ' TaxPer is set only if the tax name is found; otherwise it keeps its earlier
                ' value.
                TaxPer = Val(CurrDr("Tax_Rate").ToString)
            End If
            CurrDr.Close()
            ' Makes sure the grid ends with an empty row for entry. A row is added when the grid
            ' is empty, and another when the last row already has an item name. If that comparison
            ' throws, a row is added anyway.
            If ItemGrid.RowCount = 0 Then
                ItemGrid.Rows.Add()
            End If
            ItemGrid.Focus()
            Try
                If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                    ItemGrid.Rows.Add()
                End If
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try
            ' The cursor is placed on the item-name cell of the last row, ready for typing.
            ItemGrid.CurrentCell = ItemGrid.Item(0, ItemGrid.Rows.Count - 1)
            ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True
        End If
    End Sub

End Class
