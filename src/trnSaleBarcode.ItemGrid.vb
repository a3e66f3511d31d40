' Runs the item grid of a barcode sale form: it reacts to key presses in grid cells, loads item,
' daily rate and karat purity data from the database into the current row, and recomputes the
' invoice totals. CellEnter records the focused row and column in cRow and cCol, and most other
' routines act on that row. Keys in columns 0 or 1 look up the barcode through CheckItem. Enter in
' column 6 fills the rate-unit and purity columns. Enter in column 16 or later runs
' CalculateTotals, adds a row and moves focus. All queries share CurrConn, CurrCmd and CurrDr, so
' each one must close its reader before the next query runs.
Imports System.Data.OleDb

Partial Public Class trnSaleBarcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When 1, the key handlers fetch daily rates and purity, CalculateTotals may re-derive the
    ''' gold rate from column 28, and the invoice amount is copied into txtCash.
    ''' </summary>
    Private Flag As Integer
    ''' <summary>
    ''' "L" splits the tax evenly into SGST and CGST at the grid's tax rate. "C" charges IGST at a
    ''' fixed 3 percent of the taxable amount. Any other value leaves all three taxes at zero.
    ''' </summary>
    Private xPartyType As String
    Private xInvoiceValue As Double
    ''' <summary>
    ''' Set by ItemGrid_CellEnter. These give the target row for GetMetalRate, GetGoldPurity,
    ''' CheckItem and the key handlers.
    ''' </summary>
    Private cRow As Integer, cCol As Integer
    ''' <summary>
    ''' Loop counter shared by CalculateTotals and CheckEntery as a field, so each of them resets
    ''' it.
    ''' </summary>
    Private i As Integer
    ''' <summary>
    ''' Multiplied by the net weight in column 6 to fill the pieces column 7 when Enter or a key
    ''' release happens in column 6.
    ''' </summary>
    Private PerPcWt As Double
    Private tGross As Double
    Private tMakChg As Double
    Private tDisc As Double
    ''' <summary>
    ''' PurityPer keeps its previous value when Karat_Mas has no row for the karat, so a stale
    ''' purity can carry over from another row.
    ''' </summary>
    Private Karat As Double, PurityPer As Double
    Private xBarCd As String

    Private GoldRate As Double, SilverRate As Double
    Private GoldGm As Double, SilverGm As Double
    Private tMaking As Double
    Private tPolish As Double
    Private MetalName As String
    Private xChecked As Boolean
    Private tTax As Double
    Private tTaxable As Double
    ''' <summary>
    ''' When it is 2, an entry in column 6 sets column 20 to 10 for GOLD, 1000 for SILVER and 1
    ''' otherwise. When it is 1, CalculateTotals divides by RatePer.
    ''' </summary>
    Private CalFormula As Integer
    Private xIgstAmt3 As Double
    Private tIgstAmt3 As Double
    Private xIgstTax3 As Double
    Private tIgstTax3 As Double
    Private xSGSTTax3 As Double
    Private xCGSTTax3 As Double
    Private tCGSTTax3 As Double
    Private tSGSTTax3 As Double
    Private xLTaxable3 As Double
    Private tLTaxable3 As Double
    ''' <summary>
    ''' "Y" makes CalculateTotals replace each row's net weight with gross weight times purity.
    ''' </summary>
    Private ChangeGoldWt As String
    ''' <summary>
    ''' "Y" makes CalculateTotals re-derive a GOLD row's rate from its base rate in column 28, when
    ''' Flag is 1.
    ''' </summary>
    Private ChangeGoldRt As String
    ''' <summary>
    ''' Ledger split of the taxable amount by metal. It is taken before any MRP override, so it can
    ''' differ from tTaxable.
    ''' </summary>
    Private xLedGold As Double
    Private xLedSilver As Double
    Private xLedOther As Double
    Private x As Integer
    Private AllowNegSale As String
    Private ApplyTounch As String
    Private PayMd As String
    Private SaveErrMsg As String
    Private Unit As String
    Private xBtId As Integer
    Private xOldGross, xOldMaking, xOldDisc, xOldTaxable, xOldIgst, xOldSgst, xOldCgst, xOldRO As Double
    Private tIGSTAmt0, tIgstAmt_25, tIGSTAmt5, tIGSTAmt12, tIGSTAmt18, tIGSTAmt28, tIGSTAmt40 As Double
    Private tCGSTAmt0, tCGSTAmt_25, tCGSTAmt5, tCGSTAmt12, tCGSTAmt18, tCGSTAmt28, tCGSTAmt40 As Double
    Private tIgstTax_25, tIGSTTax5, tIGSTTax12, tIGSTTax18, tIGSTTax28 As Double
    Private tCGSTTax_25, tCGSTTax5, tCGSTTax12, tCGSTTax18, tCGSTTax28 As Double
    Private tSGSTTax_25, tSGSTTax5, tSGSTTax12, tSGSTTax18, tSGSTTax28 As Double
    Private tTaxableIGST, tTaxableSGST As Double

    Friend WithEvents txtHalmarkChg As System.Windows.Forms.TextBox
    Friend WithEvents txtItemDiscount As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxableAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtDisPer As System.Windows.Forms.TextBox
    Friend WithEvents txtIGSTAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtSGSTAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtCGSTAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtPolishChg As System.Windows.Forms.TextBox
    Friend WithEvents txtCash As System.Windows.Forms.TextBox
    Friend WithEvents ItemGrid As DGVControl

    ''' <summary>
    ''' Totals the grid in one pass, then computes tax, round-off and the invoice amount. Example:
    ''' rate 5000, net 10 g, making 300 per GM, polish 2%, discount 1% gives 50000 + 3000 + 1000 -
    ''' 500 = 53500 taxable. With party type "L" and tax 3, SGST and CGST are 802.50 each, and the
    ''' invoice amount is 55105.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim tItemWt As Double
        Dim GrossWt As Double
        Dim ItemCount As Integer
        Dim tItemPcs As Integer
        Dim ItemPcs As Integer
        Dim Making As Double
        Dim Rate As Double, Amt As Double
        Dim MakingType As String
        Dim ItemStoneWt As Double
        Dim Polish As Double
        Dim Tax As Double
        Dim Tax1 As Double

        Dim ItemStoneRate As Double, DisPer As Double

        Dim ItmCode As String
        Dim RatePer As Double
        Dim tPolishAmt As Double
        Dim ItemDisAmt As Double
        Dim tItemAmount As Double
        Dim ItemStoneAmt As Double
        Dim TotMaking As Double = 0

        Dim ItemTaxable As Double
        Dim Mrp As Double

        'Init value
        tGross = 0
        tDisc = 0
        tMaking = 0
        tPolish = 0
        tLTaxable3 = 0
        tIgstAmt3 = 0
        tIgstTax3 = 0
        tCGSTTax3 = 0
        tSGSTTax3 = 0
        xLedGold = 0
        xLedSilver = 0
        xLedOther = 0

        txtItemDiscount.Text = "0"
        tTax = 0
        tTaxable = 0
        i = 0

        Try
            For i = 0 To ItemGrid.Rows.Count - 1
                ItmCode = ""
                ' Rows with an empty item-name cell are skipped, including the blank row the
                ' handlers add at the end.
                If ItemGrid.Item(1, i).Value = "" Then Continue For
                ' The per-party x values are cleared on every row but only assigned after the
                ' loop, so only the last reset matters.
                xIgstAmt3 = 0
                xIgstTax3 = 0
                xSGSTTax3 = 0
                xCGSTTax3 = 0
                xLTaxable3 = 0

                ' ItemCount counts rows, not pieces. Pieces from column 7 go to tItemPcs.
                ItemCount = ItemCount + 1
                Making = 0
                tMakChg = 0
                tMaking = 0

                MetalName = ItemGrid.Item(3, i).Value
                Karat = Val(ItemGrid.Item(4, i).Value)
                ' GetGoldPurity writes to column 21 of cRow, so cRow is pointed at this row and
                ' then restored. The Finally block restores the user's focus row even if the query
                ' throws.
                Dim FocusRow As Integer = cRow
                cRow = i
                Try
                    GetGoldPurity(Karat)
                Finally
                    cRow = FocusRow
                End Try
                GrossWt = Val(ItemGrid.Item(5, i).Value)
                tItemWt = Val(ItemGrid.Item(6, i).Value)
                ' Example: gross 10 with purity 91.6 gives net weight 9.16, which is also written
                ' back to column 6.
                If ChangeGoldWt = "Y" Then
                    tItemWt = Math.Round(GrossWt * PurityPer / 100, 4)
                    ItemGrid.Item(6, i).Value = tItemWt
                End If
                ItemPcs = Val(ItemGrid.Item(7, i).Value)
                ItemStoneWt = Val(ItemGrid.Item(9, i).Value)
                ItemStoneRate = Val(ItemGrid.Item(10, i).Value)
                Rate = Val(ItemGrid.Item(11, i).Value)
                DisPer = Val(ItemGrid.Item(16, i).Value)

                ' A nonzero header discount percentage replaces every row's own percentage from
                ' column 16.
                If Val(txtDisPer.Text) > 0 Then DisPer = Val(txtDisPer.Text)

                Making = Val(ItemGrid.Item(12, i).Value)
                MakingType = ItemGrid.Item(13, i).Value
                Polish = Val(ItemGrid.Item(14, i).Value)
                Tax = Val(ItemGrid.Item(18, i).Value)

                ItmCode = ItemGrid.Item(19, i).Value

                ' RatePer is always 1 here, so the CalFormula 1 branch divides by 1.
                RatePer = 1

                Mrp = Val(ItemGrid.Item(15, i).Value)
                ' Example: base rate 6000 in column 28 and purity 91.6 give a rate of 5496,
                ' written to column 11. All four conditions must hold, otherwise the rate in
                ' column 11 is used as entered.
                If ChangeGoldRt = "Y" And MetalName = "GOLD" And Flag = 1 And Val(ItemGrid.Item(28, i).Value) > 0 Then
                    Rate = Val(ItemGrid.Item(28, i).Value)
                    Rate = Math.Round(Rate * PurityPer / 100, 4)
                    ItemGrid.Item(11, i).Value = Rate
                End If

                If CalFormula = 1 Then
                    tItemAmount = Math.Round(Rate * tItemWt / RatePer, 2)
                Else
                    tItemAmount = Math.Round(Rate * tItemWt, 2)
                End If

                'set Making 
                If MakingType = "PCS" Then
                    tMaking = Making * ItemPcs
                ElseIf MakingType = "GM" Then
                    tMaking = Making * tItemWt
                ElseIf MakingType = "%" Then
                    tMaking = Math.Round(Making * tItemAmount / 100, 2)
                End If

                ' Polish is a percentage of the metal amount only, taken before the stone amount
                ' is added.
                tPolishAmt = Math.Round(tItemAmount * Polish / 100, 2)
                ItemStoneAmt = ItemStoneWt * ItemStoneRate

                tItemAmount = tItemAmount + ItemStoneAmt

                ' The discount applies to metal plus stone, not to making or polish.
                ItemDisAmt = Math.Round(tItemAmount * DisPer / 100, 2)

                ItemTaxable = tItemAmount + tMaking + tPolishAmt - ItemDisAmt

                If MetalName = "GOLD" Or MetalName = "Gold" Then
                    xLedGold = xLedGold + ItemTaxable
                ElseIf MetalName = "SILVER" Or MetalName = "Silver" Then
                    xLedSilver = xLedSilver + ItemTaxable
                Else
                    xLedOther = xLedOther + ItemTaxable
                End If

                ' MRP pricing replaces the amount with MRP times pieces. Example: MRP 1500, 2
                ' pieces, 10% discount gives 3000 - 300 + making. This taxable excludes polish,
                ' but tPolishAmt is still added to tPolish below.
                If Mrp > 0 Then

                    tItemAmount = Mrp * ItemPcs
                    ItemDisAmt = Math.Round(tItemAmount * DisPer / 100, 2)
                    ItemTaxable = tItemAmount + tMaking - ItemDisAmt

                End If

                ' Column 17 receives the row's line amount (amount plus making minus discount,
                ' with no polish) only for rows that have an item code.
                If ItmCode <> "" Then
                    ItemGrid.Item(17, i).Value = (Math.Round(tItemAmount + tMaking - ItemDisAmt, 2)).ToString
                End If

                TotMaking = TotMaking + tMaking
                tDisc = tDisc + ItemDisAmt
                tItemPcs = tItemPcs + ItemPcs
                tGross = tGross + tItemAmount
                tTaxable = tTaxable + ItemTaxable
                tPolish = tPolish + tPolishAmt
            Next i

            'Less discount
            If Val(txtDisAmt.Text) = 0 Then
            Else
                tTaxable = tTaxable - Val(txtDisAmt.Text)
            End If

            ' Tax still holds column 18 of the last row processed, and that one rate is applied to
            ' the whole taxable amount.
            Tax1 = Math.Round(tTaxable * Tax / 100, 2)

            If xPartyType = "L" Then
                xLTaxable3 = tTaxable
                xSGSTTax3 = Math.Round(Tax1 / 2, 2)
                xCGSTTax3 = Math.Round(Tax1 / 2, 2)
            End If
            If xPartyType = "C" Then
                xIgstAmt3 = tTaxable
                xIgstTax3 = Math.Round(xIgstAmt3 * 3 / 100, 2)
            End If
            ' The t totals were zeroed at the start, so after rounding they simply equal the
            ' single x values set just above.
            tIgstAmt3 = Math.Round(tIgstAmt3 + xIgstAmt3, 2)
            tIgstTax3 = Math.Round(tIgstTax3 + xIgstTax3, 2)
            tLTaxable3 = Math.Round(tLTaxable3 + xLTaxable3, 2)
            tSGSTTax3 = Math.Round(tSGSTTax3 + xSGSTTax3, 2)
            tCGSTTax3 = Math.Round(tCGSTTax3 + xCGSTTax3, 2)
            txtMakingCharge.Text = TotMaking
            txtPolishChg.Text = tPolish

            txtItems.Text = ItemCount.ToString
            txtPcs.Text = tItemPcs
            txtGross.Text = tGross
            txtItemDiscount.Text = tDisc
            ' Rebuilt from the display totals, so it includes polish even for MRP rows.
            txtTaxableAmt.Text = tGross + TotMaking + tPolish - tDisc - Val(txtDisAmt.Text)
            txtIGSTAmt.Text = tIgstTax3
            txtCGSTAmt.Text = tCGSTTax3
            txtSGSTAmt.Text = tSGSTTax3

            ' Summed back from the text boxes, so the displayed values are what feed the invoice
            ' amount.
            Amt = Math.Round(Val(txtGross.Text) + Val(txtMakingCharge.Text) + Val(txtPolishChg.Text) + Val(txtSGSTAmt.Text) + Val(txtIGSTAmt.Text) + Val(txtCGSTAmt.Text) - Val(txtDisAmt.Text) - Val(txtItemDiscount.Text) + Val(txtHalmarkChg.Text), 2)
            ' Math.Round rounds halves to even by default. Example: Amt 55105.40 gives a round-off
            ' of -0.40 and an invoice of 55105, while 100.50 rounds to 100.
            txtRoundOff.Text = Math.Round((Math.Round(Amt, 0) - Math.Round(Amt, 2)), 2)
            txtInvoiceAmt.Text = Math.Round(Amt, 0)
            xInvoiceValue = Val(txtInvoiceAmt.Text)
            If Flag = 1 Then
                txtCash.Text = txtInvoiceAmt.Text
            End If
        Catch ex As Exception
            ' Totals already written before the failure stay on screen.
            MessageBox.Show(ex.Message & "  Calculate Totals")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the rates for the voucher date into columns 11 and 28 (rate) and column 20 (unit) of
    ''' row cRow. For ACCESS the stored value is compared by DateValue so the time part is ignored.
    ''' If no rate row exists, MetalName is not re-read from the grid, so the default unit of 10,
    ''' 1000 or 1 follows whatever metal was last set.
    ''' </summary>
    Private Sub GetMetalRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If DatabaseType = "ACCESS" Then
            strSQL = "SELECT * FROM DailyRatesMas WHERE DateValue(Today_date)='" & DateValue(dtpVoucherDate.Value) & "'"
        Else
            strSQL = "SELECT * FROM DailyRatesMas WHERE Today_date='" & dtpVoucherDate.Value & "'"
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            SilverRate = Val(CurrDr.Item("Today_SilverRate").ToString)
            SilverGm = Val(CurrDr.Item("SilverGm").ToString)
            GoldRate = Val(CurrDr.Item("Today_GoldRate").ToString)
            GoldGm = Val(CurrDr.Item("GoldGm").ToString)
            MetalName = ItemGrid.Item(3, cRow).Value
            If MetalName = "GOLD" Then
                ItemGrid.Item(11, cRow).Value = GoldRate.ToString
                ItemGrid.Item(20, cRow).Value = GoldGm.ToString
                ItemGrid.Item(28, cRow).Value = GoldRate.ToString
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(11, cRow).Value = SilverRate.ToString
                ItemGrid.Item(20, cRow).Value = SilverGm.ToString
                ItemGrid.Item(28, cRow).Value = SilverRate.ToString
            Else
                ItemGrid.Item(20, cRow).Value = 1
            End If
        Else
            If MetalName = "GOLD" Then
                ItemGrid.Item(20, cRow).Value = 10
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(20, cRow).Value = 1000
            Else
                ItemGrid.Item(20, cRow).Value = 1
            End If
        End If
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' The Double karat is converted to Integer at the call, so 22.5 becomes 22 under
    ''' round-half-to-even, and it is matched against Karat_Name as a number.
    ''' </summary>
    Private Sub GetGoldPurity(ByVal crt As Integer)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Karat_Mas WHERE Karat_Name=" & crt & "", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            PurityPer = Val(CurrDr.Item("Purity_Per").ToString)
        End If
        CurrDr.Close()

        GoldRate = GoldRate
        ' Only GOLD rows get column 21 here. The Enter handlers write PurityPer to column 21 again
        ' for every metal.
        If MetalName = "GOLD" Then
            ' Writes to cRow. CalculateTotals sets cRow to the row being totalled for the
            ' duration of the call.
            ItemGrid.Item(21, cRow).Value = PurityPer.ToString
        End If
    End Sub


    Private Sub ItemGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEnter
        ' Each cell entry clears EnterKey and moves cRow and cCol, which redirects all later row
        ' writes.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub


    'Check Item in tblBarCode Table...
    Private Sub CheckItem(ByVal ColItemCode As String)
        ' An empty barcode returns before any query runs. A match fills name, spec, gross, net and
        ' item code, with "-" in place of nulls, and sets ICode.
        If ColItemCode = "" Then Exit Sub
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM tblBarCode WHERE BarCode=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@BarCode", ColItemCode)
        CurrDr = CurrCmd.ExecuteReader
        ' HasRows is captured here because the reader is closed before FillItemInGrid runs.
        Dim Found As Boolean = CurrDr.HasRows
        If CurrDr.HasRows Then
            CurrDr.Read()
            ICode = CurrDr.Item("Itm_Code").ToString
            ItemGrid.Item(1, cRow).Value = IIf(Not IsDBNull(CurrDr!Itm_Name), CurrDr!Itm_Name, "-")
            ItemGrid.Item(2, cRow).Value = IIf(Not IsDBNull(CurrDr!Spec), CurrDr!Spec, "-")
            ItemGrid.Item(5, cRow).Value = IIf(Not IsDBNull(CurrDr!Gr_Wt), CurrDr!Gr_Wt, "-")
            ItemGrid.Item(6, cRow).Value = IIf(Not IsDBNull(CurrDr!Net_Wt), CurrDr!Net_Wt, "-")
            ItemGrid.Item(19, cRow).Value = IIf(Not IsDBNull(CurrDr!Itm_Code), CurrDr!Itm_Code, "-")
        End If
        CurrDr.Close()
        ' The connection is closed here, which is why every query method first checks State and
        ' reopens it.
        CurrConn.Close()
        ' Runs only when the barcode is found.
        If Found Then FillItemInGrid(ICode)
    End Sub


    Private Sub ItemGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemGrid.KeyPress
        ' Only Enter is handled.
        If e.KeyChar <> Chr(13) Then Exit Sub
        ' In column 2 with an empty name, the masItem dialog opens in "IHELP" mode and IName and
        ' ICode are copied back. FillItemInGrid is called with ICode either way.
        If cCol = 2 Then
            NotSelected = True
            If Trim(ItemGrid.Item(1, cRow).Value) = "" Then
                ProcedureName = "IHELP"
                Using frm As New masItem
                    frm.ShowDialog()
                End Using
                ItemGrid.Item(1, cRow).Value = IName
                ItemGrid.Item(19, cRow).Value = ICode
            End If
            FillItemInGrid(ICode)
            ProcedureName = ""
        End If

        ' Enter in any column before 6 re-reads the daily rate when Flag is 1, overwriting the
        ' rate in column 11.
        If cCol < 6 Then
            If Flag = 1 Then
                GetMetalRate()
            End If
        End If

        If cCol = 6 Then
            MetalName = ItemGrid.Item(3, cRow).Value
            Karat = Val(ItemGrid.Item(4, cRow).Value)
            If CalFormula = 2 Then
                If MetalName = "GOLD" Then
                    ItemGrid.Item(20, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(20, cRow).Value = 1000
                Else
                    ItemGrid.Item(20, cRow).Value = 1
                End If
            End If

            ItemGrid.Item(7, cRow).Value = (PerPcWt * Val(ItemGrid.Item(6, cRow).Value)).ToString

            If Flag = 1 Then
                GetMetalRate()
                GetGoldPurity(Karat)
                ItemGrid.Item(21, cRow).Value = PurityPer
            End If
        End If

        If cCol >= 16 Then
            MetalName = ItemGrid.Item(2, cRow).Value

            CalculateTotals()

            Try
                ' A new row is added only when the last row has a name. If the comparison throws,
                ' the Catch adds a row anyway, so there is always a row at cRow + 1 to move to.
                If ItemGrid.Item(1, ItemGrid.RowCount - 1).Value <> "" Then
                    ItemGrid.Rows.Add()
                End If
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try
            ' With barcodes enabled, focus goes to the next row's barcode column, otherwise to its
            ' name column.
            If EnableBarCode = "Y" Then
                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)
            Else
                ItemGrid.CurrentCell = ItemGrid.Item(1, cRow + 1)
            End If

        End If
    End Sub

    Private Sub ItemGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyUp
        ' Runs on every key release, not only Enter, so each keystroke in column 0 or 1 queries
        ' tblBarCode.
        xBarCd = ""
        Try
            If cCol = 1 Or cCol = 0 Then
                xBarCd = ItemGrid.Item(0, cRow).Value
                CheckItem(xBarCd)
            End If

            ' Clearing the name makes CalculateTotals skip this row.
            If e.KeyData = Keys.Delete And cCol = 0 Then
                ItemGrid.Item(0, cRow).Value = ""
                ItemGrid.Item(1, cRow).Value = ""
            End If


            If cCol < 6 Then
                If Flag = 1 Then
                    GetMetalRate()
                End If
            End If

            If cCol = 6 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                Karat = Val(ItemGrid.Item(4, cRow).Value)
                If CalFormula = 2 Then
                    If MetalName = "GOLD" Then
                        ItemGrid.Item(20, cRow).Value = 10
                    ElseIf MetalName = "SILVER" Then
                        ItemGrid.Item(20, cRow).Value = 1000
                    Else
                        ItemGrid.Item(20, cRow).Value = 1
                    End If
                End If

                ItemGrid.Item(7, cRow).Value = (PerPcWt * Val(ItemGrid.Item(6, cRow).Value)).ToString

                If Flag = 1 Then
                    GetMetalRate()
                    GetGoldPurity(Karat)
                    ItemGrid.Item(21, cRow).Value = PurityPer
                End If
            End If
            ' Here Enter is tested through KeyCode, while KeyPress tests for character 13. Both
            ' handlers can fire for the same Enter.
            If cCol >= 16 And e.KeyCode = Keys.Enter Then

                MetalName = ItemGrid.Item(3, cRow).Value

                CalculateTotals()

                Try
                    If ItemGrid.Item(1, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                If EnableBarCode = "Y" Then
                    ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)
                Else
                    ItemGrid.CurrentCell = ItemGrid.Item(1, cRow + 1)
                End If
            End If
            ' Home forces cCol to 0 until the next CellEnter.
            If e.KeyData = Keys.Home Then
                cCol = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ItemGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyDown
        ' Repeats the barcode lookup when a key goes down, before the grid handles the key.
        If cCol = 1 Or cCol = 0 Then
            xBarCd = ItemGrid.Item(0, cRow).Value
            CheckItem(xBarCd)
        End If

        If e.KeyData = Keys.Delete And cCol = 0 Then
            ItemGrid.Item(0, cRow).Value = ""
            ItemGrid.Item(1, cRow).Value = ""
        End If

    End Sub

    Private Sub txtMakingCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMakingCharge.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txtDisAmt.Focus()
    End Sub


    ''' <summary>
    ''' When Flag is 1, CalculateTotals overwrites txtCash with the invoice amount, so the typed
    ''' amount is saved in J and put back before focus moves to Save.
    ''' </summary>
    Private Sub txtPaidAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCash.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        Dim J As Double
        J = Val(txtCash.Text)
        CalculateTotals()
        txtCash.Text = J
        cmdSave.Focus()
    End Sub

    ''' <summary>
    ''' xChecked becomes True only when every row that has an item code in column 19 also has a
    ''' metal in column 3. At the first missing metal it shows a message, focuses the grid and
    ''' leaves xChecked False.
    ''' </summary>
    Private Sub CheckEntery()
        Dim xRowItemCode As String
        xChecked = False
        For i = 0 To ItemGrid.Rows.Count - 1
            xRowItemCode = ItemGrid.Item(19, i).Value
            If xRowItemCode = "" Then Continue For
            MetalName = ItemGrid.Item(3, i).Value
            If MetalName = "" Then
                Call MsgBox("Please select the correct metal..", )
                ItemGrid.Focus()
                Exit Sub
            End If
        Next
        xChecked = True
        Exit Sub
    End Sub

    Private Sub ModificationEntries(ByVal EntryType As String)
    End Sub

End Class
