' Handles the purchase form's party details, item grid and invoice totals. Pressing Enter in the
' party code box loads a Party_Mas record and marks the party as local ("L") or other-state ("C").
' CalculateTotals later reads that mark to split tax into CGST/SGST or IGST. Grid rows are filled
' from Item_Detail and the daily rate tables, and totals are recomputed when Enter or a key
' release reaches column 14 or beyond. The handlers share form-level state: cRow and cCol, set by
' CellEnter, MetalName, ICode and one connection, command and reader. Each lookup closes CurrDr
' before the next query runs.
Imports System.Data.OleDb


Partial Public Class trnPurchase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On Enter with an empty code, the party lookup dialog opens and the code is taken from LCode
    ''' after it closes. The party is then loaded, and its state is compared with myState to choose
    ''' the tax type before TaxBind and MoveFields run.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCsCode.Text = "" Then
                ProcedureName = "PHELP"
                FilterCode = ""
                ' Using disposes the dialog once ShowDialog returns, so the chosen code must
                ' already be in LCode when the dialog closes.
                Using fHelp As New masParty
                    fHelp.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If

            GetParty()
            ' GetParty clears txtCsCode when no record matches, so an unknown code stops here
            ' before any tax setup.
            If txtCsCode.Text = "" Then Exit Sub

            ' This must come after GetParty, because the city it looks up is the one GetParty just
            ' placed in txtCsCity.
            GetCityState(txtCsCity.Text)
            If PartyState = myState Then
                xPartyType = "L"
            Else
                xPartyType = "C"
            End If
            TaxBind()
            MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Reads the first Party_Mas row whose Pr_Code matches the code box and copies its fields into
    ''' the party boxes. If nothing matches, it shows a message, clears the code and returns focus
    ''' to the box. The reader is closed on both paths so later queries can run on CurrConn.
    ''' </summary>
    Private Sub GetParty()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        ' OleDb binds "?" placeholders by position, so the parameter name has no effect. If()
        ' turns a Nothing text into "".
        CurrCmd.Parameters.AddWithValue("@Pr_Code", If(txtCsCode.Text, ""))
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows Then
            CurrDr.Read()
            ' The party's bills (F12) and TCS are looked up by these.
            FilterCode = "PURCHASE INVOICE"
            PartysPAN = CurrDr.Item("Pr_PanNo").ToString
            txtCsName.Text = CurrDr.Item("Pr_Name")
            txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
            txtGSTno.Text = CurrDr.Item("PR_GSTNO").ToString
            txtCsCity.Text = CurrDr.Item("City_Name").ToString
            txtCsPin.Text = CurrDr.Item("City_Pin").ToString
            txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
            xGrpCode = CurrDr.Item("Grp_Code").ToString

        Else
            CurrDr.Close()
            MsgBox("No Customer available.")
            txtCsCode.Text = ""
            txtCsCode.Focus()
            Exit Sub
        End If
        CurrDr.Close()
    End Sub

    Private Sub txtCsName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsName.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsAddress.Focus()
        End If
    End Sub

    Private Sub txtCsAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsAddress.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsCity.Focus()
        End If
    End Sub

    Private Sub txtCsCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCity.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsPin.Focus()
        End If
    End Sub

    Private Sub txtCsPin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsPin.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsPhone.Focus()
        End If
    End Sub

    Private Sub txtCsPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsPhone.KeyPress
        If e.KeyChar = Chr(13) Then
            txtGSTno.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter here moves into the grid. The grid always gets at least one row, and a new blank row
    ''' is added only when the last row's column 0 already has text. The cursor then lands on column
    ''' 0 of the last row.
    ''' </summary>
    Private Sub txtGSTno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGSTno.KeyPress
        If e.KeyChar = Chr(13) Then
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

            ItemGrid.CurrentCell = ItemGrid(0, ItemGrid.Rows.Count - 1)
            ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True

        End If
    End Sub

    ''' <summary>
    ''' Runs only when the current column is 1 and column 0 of the current row holds text. That text
    ''' is used as the item code, and any error is silently ignored.
    ''' </summary>
    Private Sub ItemDetail()
        Try
            If cCol = 1 And ItemGrid(0, cRow).Value <> "" Then

                ICode = ItemGrid(0, cRow).Value
                FillItemInGrid(ICode)
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Looks up the item by code and fills the row: 0 name, 1 pack, 2 category (read later as the
    ''' metal), 8 rate-per, 14 tax percent, 17 item code, 19 HSN. Column 0 held the typed code and
    ''' now gets the name. On a match the selection moves to column 2. On a miss cCol is set to 0
    ''' and the selection is left where it was.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Detail WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Itm_Code", If(ColItemCode, ""))
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows Then
            CurrDr.Read()
            ItemGrid(0, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Name")) = False, CurrDr("Itm_Name"), "-")
            ItemGrid(1, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Pack")) = False, CurrDr("Itm_Pack"), "-")
            ItemGrid(2, cRow).Value = IIf(IsDBNull(CurrDr("Cat_Name")) = False, CurrDr("Cat_Name"), "OTHERS")
            ' Column 8 is the divisor for the rate when CalFormula is not 1, so 1 means the rate
            ' is per single unit of weight.
            ItemGrid(8, cRow).Value = 1
            ItemGrid(14, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Igst")) = False, CurrDr("Itm_Igst"), "0")

            ItemGrid(17, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Code")) = False, CurrDr("Itm_Code"), "-")
            ItemGrid(19, cRow).Value = IIf(IsDBNull(CurrDr("Itm_HSNCODE")) = False, CurrDr("Itm_HSNCODE"), "-")
            ' With no GST number the row's tax percent is forced to 0, so CalculateTotals places
            ' it in a zero-rate bucket.
            If txtGSTno.Text = "" Then
                ItemGrid(14, cRow).Value = "0"
            End If

            CurrDr.Close()
            cCol = 2
        Else
            CurrDr.Close()
            cCol = 0

            Exit Sub
        End If

        ItemGrid.CurrentCell = ItemGrid(cCol, cRow)
        ItemGrid.Rows(cRow).Cells(cCol).Selected = True
    End Sub
    ''' <summary>
    ''' Resets every form-level total, then walks the grid. For each row it works out pure weight,
    ''' value, stone amount, making, discount and tax. It writes each row's pure weight (15) and
    ''' line total with tax (16), then fills the invoice boxes and the round-off.
    ''' </summary>
    Private Sub CalculateTotals()
        tGross = 0 : tVat = 0 : tMaking = 0 : tVatable = 0
        Dim xGrWt, xRate, xTotal, xVatPer, xStoneRate As Double
        Dim xItems As Integer, xPcs As Integer, xPcs1 As Integer, xFTotal As Double, xTot As Double
        Dim xStoneAmt As Double
        Dim xMC, xRatePer, xStoneWt, xVatAmt As Double
        Dim xMakingType, xItmCode, xDisPer, xDisVal As String
        Dim xPurity, xWstg As Double
        Dim xTotPureWt As Double = 0
        Dim xTotGrWt As Double = 0
        ' The discount the percentage gave on the last run, so that clearing the percentage
        ' clears that amount too.
        Dim xLastDisc As Double = tDisc
        tDisc = 0
        tLTaxable3 = 0
        tIgstAmt3 = 0
        tIgstTax3 = 0
        tCGSTTax3 = 0
        tSGSTTax3 = 0
        xLedGold = 0
        xLedSilver = 0
        xLedOther = 0

        tIGSTAmt0 = 0 : tIgstAmt3 = 0 : tIgstTax3 = 0
        tSGSTAmt0 = 0 : tCGSTAmt0 = 0 : tLTaxable3 = 0 : tSGSTTax3 = 0 : tCGSTTax3 = 0
        xDisPer = 0
        i = 0
        Try
            For i = 0 To ItemGrid.Rows.Count - 1
                xItmCode = ""
                ' Rows with an empty column 0 are skipped, including the blank row kept at the end
                ' of the grid.
                If ItemGrid(0, i).Value = "" Then Continue For
                xIgstAmt3 = 0
                xIGSTAmt0 = 0
                xCGSTAmt0 = 0
                xIgstTax3 = 0
                xSGSTTax3 = 0
                xCGSTTax3 = 0
                xLTaxable3 = 0
                xItems = xItems + 1

                MetalName = ItemGrid(2, i).Value
                xMetalName = ItemGrid(2, i).Value

                xPcs = Val(ItemGrid(3, i).Value)
                xGrWt = Val(ItemGrid(4, i).Value)
                xPurity = Val(ItemGrid(5, i).Value)
                xWstg = Val(ItemGrid(6, i).Value)
                xRate = Val(ItemGrid(7, i).Value)
                xRatePer = ItemGrid(8, i).Value
                xMC = Val(ItemGrid(12, i).Value)
                xMakingType = ItemGrid(13, i).Value
                xVatPer = Val(ItemGrid(14, i).Value)
                xItmCode = ItemGrid(17, i).Value

                xStoneWt = Val(ItemGrid(10, i).Value)
                xStoneRate = Val(ItemGrid(11, i).Value)
                ' The same discount percentage from txtDisPer is applied to every row.
                xDisPer = Math.Round(Val(txtDisPer.Text), 2)
                ' Example: 10 g at purity 91.6 with wastage 0.2, both flags "Y", gives 10 × 91.6 /
                ' 100 = 9.16, minus 0.2 = 8.96.
                If ApplyTounch = "Y" Then
                    xPureWt = xGrWt * xPurity / 100
                Else
                    xPureWt = xGrWt
                End If
                If ApplyWastage = "Y" Then
                    xPureWt = xPureWt - xWstg
                End If

                ' Example: rate 60000 per 10 (column 8) on 8.96 gives 60000 × 8.96 / 10 = 53760.
                ' With CalFormula 1 the rate-per column is ignored.
                If CalFormula = 1 Then
                    xTotal = Math.Round((xRate * xPureWt), 2)
                Else
                    xTotal = Math.Round((xRate * xPureWt) / xRatePer, 2)
                End If

                xStoneAmt = xStoneWt * xStoneRate
                xTotal = xTotal + xStoneAmt

                ' "PCS" multiplies making by pieces and "GM" by gross weight. "%" takes a
                ' percentage of the value including stone, so 5% of 53760 = 2688. Any other type
                ' keeps the typed amount as a flat charge.
                If xMakingType = "PCS" Then
                    xMC = xMC * xPcs
                ElseIf xMakingType = "GM" Then
                    xMC = xMC * xGrWt
                ElseIf xMakingType = "%" Then
                    xMC = Math.Round(xMC * xTotal / 100, 2)
                End If

                ' The discount is figured on value plus making but taken off the value only.
                ' Example: 2% of 56448 = 1128.96, leaving value 52631.04 and xTot 55319.04.
                xDisVal = Math.Round((xTotal + xMC) * (xDisPer) / 100, 2)
                xFTotal = xFTotal + xDisVal
                xTotal = xTotal - xDisVal
                xTot = xTotal + xMC
                ' Only exact "GOLD"/"Gold" and "SILVER"/"Silver" match. Any other spelling goes to
                ' the other-metal ledger.
                If MetalName = "GOLD" Or MetalName = "Gold" Then
                    xLedGold = xLedGold + xTot
                ElseIf MetalName = "SILVER" Or MetalName = "Silver" Then
                    xLedSilver = xLedSilver + xTot
                Else
                    xLedOther = xLedOther + xTot
                End If

                ' Tax is charged on the discounted value plus making. Example: 3% of 55319.04 =
                ' 1659.57.
                xVatAmt = Math.Round((xTot) * xVatPer / 100, 2)


                ' Only the 0% and 3% rates feed the GST buckets. Any other percentage still adds
                ' to tVat but reaches none of the IGST/CGST/SGST boxes.
                If xPartyType = "L" Then
                    If xVatPer = 0 Then
                        If xIgstPer = 0 Then
                            xCGSTAmt0 = xTot
                        End If
                    End If
                    If xVatPer = 3 Then
                        xLTaxable3 = xTot
                        ' For a local party, the 3% tax is split into two halves, each rounded
                        ' separately, for SGST and CGST.
                        xSGSTTax3 = Math.Round(xVatAmt / 2, 2)
                        xCGSTTax3 = Math.Round(xVatAmt / 2, 2)
                    End If
                End If
                If xPartyType = "C" Then
                    If xVatPer = 0 Then
                        xIGSTAmt0 = xTot
                    End If
                    If xVatPer = 3 Then
                        xIgstAmt3 = xTot
                        ' For an other-state party, IGST is recomputed at the full rate on the
                        ' same taxable amount.
                        xIgstTax3 = Math.Round(xIgstAmt3 * xVatPer / 100, 2)
                    End If
                End If

                tDisc = tDisc + xDisVal
                xTotGrWt = xTotGrWt + xGrWt
                xPcs1 = xPcs1 + xPcs
                tGross = tGross + xTotal
                tVat = tVat + xVatAmt
                tVatable = tVatable + xTot
                tMaking = tMaking + xMC
                xTotPureWt = xTotPureWt + xPureWt



                ' Each bucket is rounded to 2 decimals after every row, so the totals are sums of
                ' rounded steps.
                tIGSTAmt0 = Math.Round(tIGSTAmt0 + xIGSTAmt0, 2)
                tIgstAmt3 = Math.Round(tIgstAmt3 + xIgstAmt3, 2)
                tIgstTax3 = Math.Round(tIgstTax3 + xIgstTax3, 2)
                tSGSTAmt0 = Math.Round(tSGSTAmt0 + xSGSTAmt0, 2)
                tCGSTAmt0 = Math.Round(tCGSTAmt0 + xCGSTAmt0, 2)
                tLTaxable3 = Math.Round(tLTaxable3 + xLTaxable3, 2)
                tSGSTTax3 = Math.Round(tSGSTTax3 + xSGSTTax3, 2)
                tCGSTTax3 = Math.Round(tCGSTTax3 + xCGSTTax3, 2)

                ' Per-row results are written only for rows with an item code in column 17, which
                ' means rows filled by FillItemInGrid.
                If xItmCode <> "" Then
                    ItemGrid(15, i).Value = Math.Round(xPureWt, 3).ToString
                    ItemGrid(16, i).Value = Math.Round(xTotal + xMC + xVatAmt, 2).ToString

                End If

            Next
            txtMakingCharge.Text = tMaking
            txtItems.Text = xItems.ToString

            txtPcs.Text = xPcs1
            txtGross.Text = tGross
            ' A fresh percentage discount replaces the box. If the percentage has just been
            ' cleared, tDisc is 0 and the box is set to 0.
            If tDisc > 0 Then
                txtDisAmt.Text = tDisc
            ElseIf xLastDisc > 0 Then
                ' An amount typed with no percentage stays.
                txtDisAmt.Text = tDisc
            End If

            ' Taxable value is read back from the boxes, so a discount typed straight into
            ' txtDisAmt still counts.
            txtTaxableAmt.Text = Math.Round((Val(txtGross.Text) + Val(txtMakingCharge.Text)) - Val(txtDisAmt.Text), 2)

            txtIGSTAmt.Text = tIgstTax3
            txtCGSTAmt.Text = tCGSTTax3
            txtSGSTAmt.Text = tSGSTTax3

            txtPureWt.Text = xTotPureWt
            txtGrWt.Text = xTotGrWt
            Dim iVal As Double
            ' The invoice adds taxable, others and the three tax boxes. txtIGSTAmt only ever shows
            ' the 3% IGST bucket.
            iVal = Val(txtTaxableAmt.Text) + Val(txtOthers.Text) + Val(txtIGSTAmt.Text) + Val(txtCGSTAmt.Text) + Val(txtSGSTAmt.Text)
            iVal = Math.Round(iVal, 2)
            ' Math.Round rounds halves to even by default. So 57000.40 gives a round-off of -0.40,
            ' and 100.50 rounds to 100 with a round-off of -0.50.
            txtRoundOff.Text = Math.Round(Math.Round(iVal, 0) - Math.Round(iVal, 2), 2)

            txtInvAmt.Text = Math.Round(iVal, 0)
            gInvoiceValue = Val(txtInvAmt.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message + "  Calculate Totals")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the rate row for the voucher date. GOLD or SILVER rows get the rate in columns 7 and
    ''' 18 and the per-quantity in column 8, and any other metal gets per = 1. With no rate row,
    ''' only column 8 is set (10 for GOLD, 1000 for SILVER, else 1) and the rate is left as it was.
    ''' Only upper-case metal names match here.
    ''' </summary>
    Private Sub GetMetalRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The voucher date is put into the SQL as text and compared with the date part of
        ' Today_date.
        CurrCmd = New OleDbCommand("SELECT * FROM DailyRatesMas WHERE DateValue(Today_date)='" & DateValue(dtpVoucherDate.Value) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows Then
            CurrDr.Read()

            SilverRate = Val(CurrDr.Item("Today_SilverRate").ToString)
            SilverGm = Val(CurrDr.Item("SilverGm").ToString)

            GoldRate = Val(CurrDr.Item("Today_GoldRate").ToString)
            GoldGm = Val(CurrDr.Item("GoldGm").ToString)

            If MetalName = "GOLD" Then
                ItemGrid(7, cRow).Value = GoldRate.ToString
                ItemGrid(8, cRow).Value = GoldGm.ToString
                ItemGrid(18, cRow).Value = GoldRate.ToString
            ElseIf MetalName = "SILVER" Then
                ItemGrid(7, cRow).Value = SilverRate.ToString
                ItemGrid(8, cRow).Value = SilverGm.ToString
                ItemGrid(18, cRow).Value = SilverRate.ToString
            Else
                ItemGrid(8, cRow).Value = 1
            End If
        Else
            If MetalName = "GOLD" Then
                ItemGrid(8, cRow).Value = 10
            ElseIf MetalName = "SILVER" Then
                ItemGrid(8, cRow).Value = 1000
            Else
                ItemGrid(8, cRow).Value = 1
            End If
        End If
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Reads PurityPer for the current Karat. Karat is placed into the SQL unquoted, so it is
    ''' compared as a number. Afterwards a GOLD row's rate column is set again from GoldRate, which
    ''' GetMetalRate has just loaded.
    ''' </summary>
    Private Sub GetKaratRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Karat_Mas WHERE Karat_Name=" & Karat & "", CurrConn)
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows Then
            CurrDr.Read()

            PurityPer = Val(CurrDr.Item("Purity_Per").ToString)
        End If
        CurrDr.Close()
        GoldRate = GoldRate
        If MetalName = "GOLD" Then
            ItemGrid(7, cRow).Value = GoldRate.ToString
        End If

    End Sub

    ''' <summary>
    ''' Records the entered cell. Every other grid handler works on cRow and cCol as set here.
    ''' </summary>
    Private Sub ItemGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' On Enter in column 1 with no name, the item lookup opens and IName and ICode go into columns
    ''' 0 and 14. FillItemInGrid then overwrites both when the code is found. If a name is already
    ''' present, ICode is used as it stands. From column 14 onward, Enter recalculates, keeps a
    ''' trailing row and moves to column 0 of the next row.
    ''' </summary>
    Private Sub ItemGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemGrid.KeyPress
        If e.KeyChar = Chr(13) Then
            If cCol = 1 Then
                NotSelected = True
                If Trim(ItemGrid(0, cRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using fHelp As New masItem
                        fHelp.ShowDialog()
                    End Using
                    ItemGrid(0, cRow).Value = IName
                    ItemGrid(14, cRow).Value = ICode
                End If
                FillItemInGrid(ICode)
                ProcedureName = ""
            End If
            If cCol = 3 Then
                MetalName = ItemGrid(2, cRow).Value
            End If
            If cCol >= 14 Then
                MetalName = ItemGrid(2, cRow).Value
                CalculateTotals()
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid(0, cRow + 1)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete in column 0 clears the name and pack. Column 4 pulls the daily and karat rates only
    ''' when Flag is 1. From column 14 onward it behaves like Enter in the KeyPress handler. Home
    ''' resets cCol to 0. Every exception in this handler is swallowed.
    ''' </summary>
    Private Sub ItemGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyUp
        Try
            If e.KeyData = Keys.Delete And cCol = 0 Then
                ItemGrid(0, cRow).Value = ""
                ItemGrid(1, cRow).Value = ""
            End If
            If cCol = 3 Then
                MetalName = ItemGrid(2, cRow).Value
            End If
            If cCol = 4 Then
                MetalName = ItemGrid(2, cRow).Value

                If Flag = 1 Then
                    GetMetalRate()
                    ' GetKaratRate rewrites the gold rate from the GoldRate left by GetMetalRate,
                    ' so the two calls must stay in this order.
                    GetKaratRate()
                End If
            End If
            If cCol >= 14 Then
                MetalName = ItemGrid(2, cRow).Value
                CalculateTotals()

                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try

                ItemGrid.CurrentCell = ItemGrid(0, cRow + 1)


            End If
            If e.KeyData = Keys.Home Then
                cCol = 0
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtMakingCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMakingCharge.KeyPress
        If e.KeyChar = Chr(13) Then
            txtOthers.Focus()
        End If
    End Sub

    Private Sub txtOthers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOthers.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Others feeds the invoice total, so leaving this box recalculates everything first.
            CalculateTotals()
            cmdSave.Focus()
        End If
    End Sub

    Private Sub txtPaidAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaidAmt.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The paid amount is kept across CalculateTotals and written back as a number, so
            ' "12abc" becomes 12.
            Dim PaidAmt As Double = Val(txtPaidAmt.Text)

            CalculateTotals()
            txtPaidAmt.Text = PaidAmt
            cmdSave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sets xChecked to True only if every row with text in column 0 also has a metal in column 2.
    ''' The first row that fails shows a message and leaves xChecked False. A grid with no filled
    ''' rows passes.
    ''' </summary>
    Private Sub CheckEntery()

        xChecked = False
        Dim myItem As String
        For i = 0 To ItemGrid.Rows.Count - 1
            myItem = ItemGrid(0, i).Value
            If myItem <> "" Then
                MetalName = ItemGrid(2, i).Value
                If MetalName = "" Then
                    MsgBox("Please select the correct metal..")
                    ItemGrid.Focus()
                    Exit Sub
                End If

            End If
        Next
        xChecked = True

    End Sub


End Class
