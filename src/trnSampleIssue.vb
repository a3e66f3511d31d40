''' <summary>
''' Runs the approval goods form, which issues stock to a party in group 777 or receives it back
''' from one, depending on whether VchrType is SAMPLE ISSUE or SAMPLE RECEIVE. A voucher is a
''' Consolidate_Trn header plus Item_Trn lines that share one Cno, kept in xControlNo. MoveFields or
''' the voucher-number key loads it into the header boxes, ItemGrid and the hidden DeleteGrid, and
''' CalculateTotals derives line amounts and totals from ItemGrid. Saving runs in one transaction:
''' for a loaded voucher DeleteEntries first removes the stored rows and reverses stock from
''' DeleteGrid, then the header and each line are written and the Item_Mas balances moved. Flag
''' records the state (1 new, 2 loaded or in Modify, 3 saved). The handlers share one connection,
''' command, reader and transaction, so each reader must be closed before the next command runs on
''' that connection.
''' </summary>
Public Class trnSampleIssue
    ''' <summary>
    ''' Flag holds the voucher state: 1 after Add, 2 after a voucher is loaded or Modify is pressed,
    ''' 3 once a save commits. Save refuses to run at 3, and only at 2 does it delete the stored
    ''' voucher before writing it again.
    ''' </summary>
    Dim Flag As Integer
    Dim dr1 As OleDb.OleDbDataReader
    ''' <summary>
    ''' xControlNo is the Cno key shared by the header and its lines. Empty means no stored voucher
    ''' is on screen, and Save then builds a new key from year, party, number and type.
    ''' </summary>
    Dim x As Integer, cVType As String, xControlNo As String
    ''' <summary>
    ''' cRow and cCol track the grid cell last entered, and the key handlers, item lookup and rate
    ''' lookups all write into that row.
    ''' </summary>
    Dim xCsCr As String, cRow As Integer, cCol As Integer, i As Integer
    ''' <summary>
    ''' tGross, tMaking and tVat are reset at the start of each CalculateTotals run and then summed
    ''' over the filled grid rows.
    ''' </summary>
    Dim tGross As Double, tOthers As Double, tPayable As Double, tPaid As Double, tMaking As Double
    Dim TaxPer As Double, Karat As Double
    Dim PurityPer As Double, GoldRate As Double, SilverRate As Double
    Dim GoldGm As Double, SilverGm As Double
    Dim MetalName As String, xHsnCode As String, vDate As String
    Dim Qty As Double, Rate As Double, Tax As Double, xPcs As Integer
    Dim xChecked As Boolean, xGrpCode As String, xCode As String
    Dim DivBy As Double, Purity As Double, Making As Double
    Dim xAlloy As Double, xPureWt As Double
    Dim MakingPer As String, Unit As String, ArtName As String
    Dim xCp As Double, Paymd As String, CsId As String, SlNo As Integer
    Dim tVatable As Double, tVat As Double

    ''' <summary>
    ''' The form reads its mode once from VchrType, and every query and save path branches on
    ''' cVType, so one form serves both issue and receive.
    ''' </summary>
    Private Sub trnSampleIssue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cVType = VchrType

        If cVType = "SAMPLE ISSUE" Then HeaderText.Text = "Approval Goods Issue"
        If cVType = "SAMPLE RECEIVE" Then HeaderText.Text = "Approval Goods Receive"

        ' When the screen is large enough, the form is maximised and its panel centred; otherwise
        ' the form scrolls and sizes itself to its content.
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink

        End If

        ' Users cannot add rows themselves; new rows come only from the Rows.Add calls in the date
        ' and grid key handlers and in FillGridItems.
        ItemGrid.AllowUserToAddRows = False

        ' When opened from a ledger, the form shows the bill it was given, by number and party;
        ' otherwise it starts a new voucher as if Add were pressed.
        If BillLedger = True Then
            txtVoucherNo.Text = LedgerBillNo
            txtCsCode.Text = LedgerParty
            cVType = VchrType
            MoveFields()
        Else
            cmdAdd_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' The height used leaves out 15 percent of the working area, so the panel sits above true
    ''' centre: for a working area 1000 high and a panel 600 high, Top is (850 - 600) / 2 = 125.
    ''' </summary>
    Public Sub Center_Form()
        Dim FormHeight, FormWidth As Integer
        FormWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        FormHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (FormWidth - Me.Panel1.Width) / 2
        Me.Panel1.Top = (FormHeight - Me.Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Proposes the next voucher number for this type and financial year as the highest stored
    ''' VchrNo plus one, padded to six digits.
    ''' </summary>
    Private Sub GetRefNumber()
        Try
            Dim xNo As Integer

            xNo = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' Max returns one row even when no voucher matches, with a null ID that Val turns into
            ' 0, so the first voucher of a year becomes 000001.
            strSQL = "Select Max(VchrNo) as ID FROM Consolidate_Trn WHERE VType=? And FIN_YR=?"

            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("?", cVType & "")
            CurrCmd.Parameters.AddWithValue("?", FinYear & "")
            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows = True Then
                CurrDr.Read()

                Try
                    xNo = Val(CurrDr.Item("ID").ToString)

                Catch ex As Exception
                    xNo = 0

                End Try


            Else
                xNo = 0
            End If
            xNo = xNo + 1

            txtVoucherNo.Text = xNo.ToString
            ' Padding keeps the last six characters: 42 becomes 000042, while a seven-digit number
            ' would lose its first digit.
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
            If Not CurrDr.IsClosed Then CurrDr.Close()


        Catch ex As Exception
            ' A database error is only shown, and the voucher number box keeps whatever it held
            ' before.
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try

    End Sub

    ''' <summary>
    ''' Empties the header boxes and xControlNo, so the following save creates a new Cno; cmdAdd
    ''' clears both grids after calling this.
    ''' </summary>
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
        txtGrWt.Clear()
        txtPcs.Clear()

    End Sub
    ''' <summary>
    ''' Loads the voucher whose number and party code are in the boxes, for the current type and
    ''' year. Both must be set first, which the navigation buttons do before calling this.
    ''' </summary>
    Private Sub MoveFields()
        ' Both grids are emptied first because FillGridItems adds rows from index 0, and
        ' DeleteGrid must hold only this voucher's lines.
        ItemGrid.Rows.Clear()
        DeleteGrid.Rows.Clear()

        xControlNo = ""

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Cons_Party WHERE Vchrno=? And Pr_Code=? And Vtype=? And Fin_Yr=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
        CurrCmd.Parameters.AddWithValue("?", cVType & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader

        ' When a row is found, Flag becomes 2 and Save stays off until Modify or Add. When none is
        ' found, xControlNo stays empty and the grids load nothing.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Flag = 2
            xControlNo = CurrDr.Item("Cno").ToString
            cmdSave.Enabled = False

            txtVoucherDate.Text = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            dtpVoucherDate.Value = DateValue(CurrDr.Item("Vchrdt"))
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
            txtCsName.Text = CurrDr.Item("Pr_Name").ToString
            ' LCode and LName are also used by the party help form, so loading a voucher changes
            ' the party those values hold.
            LCode = txtCsCode.Text
            LName = txtCsName.Text
            txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
            txtCsCity.Text = CurrDr.Item("City_Name").ToString
            txtCsPin.Text = CurrDr.Item("City_Pin").ToString
            txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
            txtGross.Text = CurrDr.Item("Cn_Gross").ToString
            txtMakingCharge.Text = CurrDr.Item("Cn_Making").ToString
            txtOthers.Text = CurrDr.Item("Cn_Others").ToString
            txtRoundOff.Text = CurrDr.Item("Cn_Se").ToString
            txtInvAmt.Text = CurrDr.Item("Cn_Net").ToString
            txtPaidAmt.Text = CurrDr.Item("Cn_Amtpay").ToString
            txtRemark.Text = CurrDr.Item("Cn_Narr").ToString
            cmdSave.Enabled = False

        End If
        CurrDr.Close()

        FillGridItems()
    End Sub
    ''' <summary>
    ''' The shared counter i indexes the row just added in both grids, so ItemGrid and DeleteGrid
    ''' rows stay aligned one to one. With an empty xControlNo the query matches no lines and both
    ''' grids stay empty.
    ''' </summary>
    Private Sub FillGridItems()
        i = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Print_File WHERE Cno=? ORDER BY SlNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
        CurrDr = CurrCmd.ExecuteReader
        Do While (CurrDr.Read)

            ItemGrid.Rows.Add()
            ItemGrid.Item(0, i).Value = CurrDr.Item("Itm_Name").ToString
            ItemGrid.Item(1, i).Value = CurrDr.Item("Itm_Pack").ToString
            ItemGrid.Item(2, i).Value = CurrDr.Item("Tr_Nrr").ToString
            ItemGrid.Item(3, i).Value = CurrDr.Item("Tr_Metal").ToString
            ItemGrid.Item(4, i).Value = CurrDr.Item(If(cVType = "SAMPLE RECEIVE", "Tr_QRec", "Tr_QIss")).ToString

            ' Pieces (column 4) and weight column 5 are read from Tr_QRec and Tr_Wrec for a receive
            ' and from Tr_QIss and Tr_Wiss for an issue, matching the columns each save path writes.
            If cVType = "SAMPLE RECEIVE" Then ItemGrid.Item(5, i).Value = CurrDr.Item("Tr_Wrec").ToString
            If cVType = "SAMPLE ISSUE" Then ItemGrid.Item(5, i).Value = CurrDr.Item("Tr_Wiss").ToString

            ItemGrid.Item(6, i).Value = CurrDr.Item("Tr_Purity").ToString
            ItemGrid.Item(7, i).Value = CurrDr.Item("Tr_Wstg").ToString
            ItemGrid.Item(8, i).Value = CurrDr.Item("Tr_TrdCp").ToString
            ItemGrid.Item(9, i).Value = CurrDr.Item("Tr_RatePer").ToString
            ItemGrid.Item(10, i).Value = CurrDr.Item("StoneName").ToString
            ItemGrid.Item(11, i).Value = CurrDr.Item("StoneWt").ToString
            ItemGrid.Item(12, i).Value = CurrDr.Item("StoneRate").ToString
            ItemGrid.Item(13, i).Value = CurrDr.Item("Making_Charges").ToString
            ItemGrid.Item(14, i).Value = CurrDr.Item("MakingPer").ToString
            ItemGrid.Item(15, i).Value = CurrDr.Item("Tr_IGST").ToString
            ' Column 16 is loaded from Tr_PureWRec for both types and then recomputed by
            ' CalculateTotals for rows with an item code. Column 17 is never loaded; only
            ' CalculateTotals fills it.
            ItemGrid.Item(16, i).Value = CurrDr.Item("Tr_PureWRec").ToString

            ItemGrid.Item(18, i).Value = CurrDr.Item("Itm_Code").ToString
            ItemGrid.Item(19, i).Value = CurrDr.Item("Itm_HsnCode").ToString
            ItemGrid.Item(20, i).Value = CurrDr.Item("Tr_DaysRate").ToString
            ItemGrid.Item(21, i).Value = CurrDr.Item("Tr_Remark").ToString

            ' DeleteGrid keeps each line's quantities as they were loaded, so DeleteEntries
            ' reverses stock by the saved figures even after the user edits rows in ItemGrid.
            ' The weight is the one column 5 was read from, and the pure weight comes from the
            ' column its save wrote, Tr_PureWRec for a receive and Tr_PureWIss for an issue.
            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, i).Value = CurrDr.Item("Itm_Code").ToString
            DeleteGrid.Item(1, i).Value = CurrDr.Item("Tr_QIss").ToString
            DeleteGrid.Item(2, i).Value = ItemGrid.Item(5, i).Value
            DeleteGrid.Item(3, i).Value = CurrDr.Item(If(cVType = "SAMPLE RECEIVE", "Tr_PureWRec", "Tr_PureWIss")).ToString

            DeleteGrid.Item(4, i).Value = i + 1
            DeleteGrid.Item(5, i).Value = CurrDr.Item("StoneWt").ToString
            i = i + 1
        Loop

        CurrDr.Close()

        ' Totals are recomputed from the loaded rows, so the gross, making, round-off and amount
        ' boxes that MoveFields filled from the header are overwritten.
        CalculateTotals()

    End Sub

    ''' <summary>
    ''' Acts only when the current column is 1 and column 0 holds text, and passes that column 0
    ''' text to FillItemInGrid as the item code. Any error simply ends the method.
    ''' </summary>
    Private Sub ItemDetail()
        Try

            If cCol = 1 And ItemGrid.Item(0, cRow).Value <> "" Then
                ICode = ItemGrid.Item(0, cRow).Value
                FillItemInGrid(ICode)
            End If


        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Fills the current row from Item_Detail for the given code. A missing name, pack, code or HSN
    ''' code becomes '-', and a missing category becomes OTHERS, which then goes into the metal
    ''' column.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Item_Detail WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", ColItemCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            CurrDr.Read()

            ItemGrid.Item(0, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Name")) = False, CurrDr.Item("Itm_Name"), "-")
            ItemGrid.Item(1, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Pack")) = False, CurrDr.Item("Itm_Pack"), "-")
            ItemGrid.Item(3, cRow).Value = IIf(IsDBNull(CurrDr.Item("Cat_Name")) = False, CurrDr.Item("Cat_Name"), "OTHERS")

            ' Rate per is reset to 1 and tax to 0, so a newly picked item starts unscaled and
            ' untaxed until the metal handlers set column 9.
            ItemGrid.Item(9, cRow).Value = 1
            ItemGrid.Item(15, cRow).Value = 0

            ItemGrid.Item(18, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Code")) = False, CurrDr.Item("Itm_Code"), "-")
            ItemGrid.Item(19, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_HsnCode")) = False, CurrDr.Item("Itm_HsnCode"), "-")

            cCol = 2
            CurrDr.Close()
        Else
            ' An unknown code leaves the row as it was and sets cCol to 0 without moving the
            ' current cell.
            CurrDr.Close()
            cCol = 0
            Exit Sub
        End If


        ' Setting CurrentCell raises CellEnter, which writes the same row and column back into
        ' cRow and cCol.
        ItemGrid.CurrentCell = ItemGrid.Item(cCol, cRow)
        ItemGrid.Rows(cRow).Cells(cCol).Selected = True

    End Sub

    ''' <summary>
    ''' Recomputes each filled row's pure weight and amount, and the form totals, from ItemGrid
    ''' alone. The Dim lines declare locals that shadow class fields of the same names, so the only
    ''' fields changed here are MetalName, i, tVatable and the t totals. MetalName is left holding
    ''' the last filled row's metal.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim DivBy As Double, Qty As Double, Rate As Double, Tax As Double
        Dim xPcs As Integer
        Dim Making As Double, Purity As Double
        Dim MakingPer As String, ICode As String
        Dim Itotal As Integer, TotPcs As Integer, LineTotal As Double
        Dim Amount1 As Double, Amount2 As Double
        Dim xAlloy As Double, PureWT As Double
        Dim xStoneRate As Double, xStoneWt As Double
        Dim xTotalGrWt As Double = 0
        Dim xTotalPureWt As Double = 0
        Dim xVat As Double, xPayable As Double
        tGross = 0 : tVat = 0 : tMaking = 0
        i = 0

        Try
            ' Rows with an empty name are skipped, so they add nothing to the item count, weights
            ' or money.
            For i = 0 To (ItemGrid.Rows.Count - 1)
                ICode = ""
                Amount1 = 0 : Amount2 = 0
                If ItemGrid.Item(0, i).Value = "" Then
                    Continue For
                End If

                Itotal = Itotal + 1
                MetalName = ItemGrid.Item(3, i).Value
                xPcs = Val(ItemGrid.Item(4, i).Value)
                Qty = Val(ItemGrid.Item(5, i).Value)
                Purity = Val(ItemGrid.Item(6, i).Value)
                xAlloy = Val(ItemGrid.Item(7, i).Value)
                Rate = Val(ItemGrid.Item(8, i).Value)
                ' Rate per turns the typed rate into a per-unit rate: a gold rate of 60000 with 10
                ' in column 9 becomes 6000. A zero or unset rate per leaves the rate as typed.
                DivBy = ItemGrid.Item(9, i).Value
                If DivBy <> 0 Then Rate = Rate / DivBy
                Making = Val(ItemGrid.Item(13, i).Value)
                MakingPer = ItemGrid.Item(14, i).Value
                Tax = Val(ItemGrid.Item(15, i).Value)
                ICode = ItemGrid.Item(18, i).Value
                xStoneWt = Val(ItemGrid.Item(11, i).Value)
                xStoneRate = Val(ItemGrid.Item(12, i).Value)


                ' When the purity is positive and the metal is GOLD or SILVER, Rate is scaled by
                ' purity plus the column 7 percent, and Line2 prices the weight with that scaled
                ' rate; otherwise the plain per-unit rate is used. Traced: 6000 per gram, purity
                ' 91.6, column 7 at 0 and weight 5 give 6000 × 91.6 / 100 × 5 = 27480.
                If Not Purity > 0 Then GoTo Line1
                If MetalName = "GOLD" Then
                    Rate = Rate * (Purity + xAlloy) / 100
                    Amount1 = Math.Round(((Rate * Qty) / DivBy), 2)
                ElseIf MetalName = "SILVER" Then
                    Rate = Rate * (Purity + xAlloy) / 100
                    Amount1 = Math.Round(((Rate * Qty) / DivBy), 2)
                Else
                    Amount1 = Math.Round(Rate * Qty, 2)
                End If
                GoTo Line2
Line1:
                Amount1 = Math.Round(Rate * Qty, 2)
Line2:
                Amount1 = Math.Round(Rate * Qty, 2)

                ' Stone value is stone weight times stone rate and is added into the metal amount,
                ' so it counts in the gross: 0.5 at 2000 adds 1000, giving 28480.
                Amount2 = xStoneWt * xStoneRate

                Amount1 = Amount1 + Amount2
                ' Making is per piece for PCS, per unit of weight for GM, and a flat amount for
                ' any other value: 500 per GM on 5 grams gives 2500, so the traced line totals
                ' 30980.
                If MakingPer = "PCS" Then
                    Making = Making * xPcs
                ElseIf MakingPer = "GM" Then
                    Making = Making * Qty
                End If

                LineTotal = Amount1 + Making

                ' xVat is the tax amount: the percent from hidden column 15 applied to metal,
                ' stone and making together.
                xVat = Math.Round(LineTotal * Tax / 100, 2)
                ' Pure weight uses the same percentages as the rate: 5 × (91.6 + 0) / 100 = 4.58.
                PureWT = Qty * (Purity + xAlloy) / 100

                xTotalGrWt = xTotalGrWt + Qty
                TotPcs = TotPcs + xPcs
                tGross = tGross + Amount1
                tVat = tVat + xVat
                tVatable = tVatable + LineTotal
                tMaking = tMaking + Making
                xTotalPureWt = xTotalPureWt + PureWT


                ' Columns 16 and 17 are written only for rows with an item code. Column 17 is
                ' metal and stone plus making plus tax: with 3 percent tax on 30980, that is 28480
                ' + 2500 + 929.4 = 31909.4.
                If Not ICode = "" Then
                    ItemGrid.Item(16, i).Value = Math.Round(PureWT, 2).ToString
                    ItemGrid.Item(17, i).Value = Math.Round((Amount1 + Making + xVat), 2).ToString

                End If

            Next

            txtMakingCharge.Text = tMaking
            txtItems.Text = Itotal.ToString
            txtPcs.Text = TotPcs
            txtGross.Text = tGross
            txtPureWt.Text = xTotalPureWt
            txtGrWt.Text = xTotalGrWt

            ' The payable amount adds gross, making and the typed others, but not the tax. It is
            ' rounded to whole units by Math.Round, which rounds halves to even, and the
            ' difference goes to round-off: 1234.56 gives 1235 and 0.44, while 1234.5 gives 1234
            ' and -0.5.
            xPayable = Math.Round(Val(txtGross.Text) + Val(txtMakingCharge.Text) + Val(txtOthers.Text), 2)
            txtRoundOff.Text = Math.Round((Math.Round(xPayable, 0) - Math.Round(xPayable, 2)), 2)
            txtInvAmt.Text = Math.Round(xPayable, 0)

            Exit Sub
        Catch ex As Exception
            ' Any error, such as a cell that cannot convert, is only shown. The total boxes keep
            ' their previous values, since they are written only after the loop.
            MessageBox.Show(ex.Message & "  Calculate Totals")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the current row's rate and rate per from the DailyRatesMas row for the picker's date,
    ''' chosen by MetalName, so MetalName must already hold that row's metal. Any other metal gets
    ''' only rate per 1. With no rate row for the date, the rate stays as typed and rate per falls
    ''' back to 10 for GOLD, 1000 for SILVER and 1 otherwise.
    ''' </summary>
    Private Sub GetMetalRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM DailyRatesMas WHERE DateValue(Today_date)='" & DateValue(dtpVoucherDate.Value) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            ' Only the first matching row is read. All four rates are kept in class fields, and
            ' GetKaratRate reuses GoldRate afterwards.
            CurrDr.Read()
            SilverRate = Val(CurrDr.Item("Today_SilverRate").ToString)
            SilverGm = Val(CurrDr.Item("SilverGm").ToString)
            GoldRate = Val(CurrDr.Item("Today_GoldRate").ToString)
            GoldGm = Val(CurrDr.Item("GoldGm").ToString)

            If MetalName = "GOLD" Then
                ItemGrid.Item(8, cRow).Value = GoldRate.ToString
                ItemGrid.Item(9, cRow).Value = GoldGm.ToString


            ElseIf MetalName = "SILVER" Then

                ItemGrid.Item(8, cRow).Value = SilverRate.ToString
                ItemGrid.Item(9, cRow).Value = SilverGm.ToString

            Else
                ItemGrid.Item(9, cRow).Value = 1
            End If


        Else
            If MetalName = "GOLD" Then
                ItemGrid.Item(9, cRow).Value = 10
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(9, cRow).Value = 1000
            Else
                ItemGrid.Item(9, cRow).Value = 1
            End If
        End If
        CurrDr.Close()


    End Sub


    ''' <summary>
    ''' Reads the purity percent for Karat from Karat_Mas into PurityPer, which keeps its old value
    ''' when no row matches. For a GOLD row it then writes GoldRate into column 8, so GetMetalRate
    ''' must run first to load that rate.
    ''' </summary>
    Private Sub GetKaratRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Karat_Mas WHERE Karat_Name=" & Karat & "", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            CurrDr.Read()

            PurityPer = Val(CurrDr.Item("Purity_Per").ToString)

        End If
        CurrDr.Close()

        GoldRate = GoldRate
        If MetalName = "GOLD" Then
            ItemGrid.Item(8, cRow).Value = GoldRate.ToString
        End If
    End Sub

    ''' <summary>
    ''' Sets xChecked only when every row with a name also has a metal. The first row without one
    ''' stops the scan with a message, and Save then ends without writing.
    ''' </summary>
    Private Sub CheckEntery()
        xChecked = False

        For i = 0 To (ItemGrid.Rows.Count - 1)

            Dim xCheck As String

            xCheck = ItemGrid.Item(0, i).Value
            If Not xCheck = "" Then

                MetalName = ItemGrid.Item(3, i).Value
                If MetalName = "" Then
                    MsgBox("Please select the correct metal..")
                    ItemGrid.Focus()
                    Exit Sub

                End If
            End If
        Next
        xChecked = True

    End Sub

    ''' <summary>
    ''' Removes the stored header and lines for xControlNo and reverses each DeleteGrid line's stock
    ''' in Item_Mas. Every command carries CurrTrans, so the caller must have begun the transaction
    ''' and must commit or roll it back. Lines with zero weight are skipped, matching the save,
    ''' which moves no stock for them.
    ''' </summary>
    Private Sub DeleteEntries()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn, CurrTrans)
        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDb.OleDbCommand("DELETE FROM Item_Trn WHERE Cno=?", CurrConn, CurrTrans)
        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
        CurrCmd.ExecuteNonQuery()

        Dim xStone As Double, xGemBal As Double
        ' An error in the loop is passed on to the caller, which rolls back the transaction.
        Try

            For i = 0 To (DeleteGrid.Rows.Count - 1)


                xCode = ""
                If DeleteGrid.Item(0, i).Value <> "" Then
                    xCode = DeleteGrid.Item(0, i).Value
                    xPcs = Val(DeleteGrid.Item(1, i).Value)
                    Qty = Val(DeleteGrid.Item(2, i).Value)
                    xPureWt = Val(DeleteGrid.Item(3, i).Value)
                    SlNo = Val(DeleteGrid.Item(4, i).Value)
                    xStone = Val(DeleteGrid.Item(5, i).Value)
                    ' An issue took its goods out of stock and a receipt brought them in, so the
                    ' delete puts back or takes out the same figures; neither moved Itm_QBal.
                    If cVType = "SAMPLE ISSUE" Then Qty = -Qty : xPureWt = -xPureWt : xStone = -xStone : xPcs = 0

                    If Not Qty = 0 Then
                        CurrCmd = New OleDb.OleDbCommand("Select * FROM Item_Mas Where Itm_Code=? ", CurrConn, CurrTrans)
                        CurrCmd.Parameters.AddWithValue("?", xCode & "")
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()
                            ' Each balance is read, adjusted in code, rounded to two places and
                            ' written back. An issued 5.25, negated above, put back on a balance
                            ' of 94.75 gives 94.75 - (-5.25) = 100.
                            Dim xItemBalPcs As Double = Math.Round(Val(CurrDr.Item("Itm_QBal").ToString) - xPcs, 2)
                            Dim xItemBalQty As Double = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) - Qty, 2)
                            Dim xItemBalWt As Double = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) - xPureWt, 2)
                            xGemBal = Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) - xStone, 2)

                            If Not CurrDr.IsClosed Then CurrDr.Close()
                            CurrCmd = New OleDb.OleDbCommand("UPDATE Item_Mas SET Itm_QBal=" & xItemBalPcs & ", Itm_WBal=" & xItemBalQty & ",Itm_PureWt=" & xItemBalWt & ",Itm_GemBal=" & xGemBal & " WHERE Itm_Code=?", CurrConn, CurrTrans)
                            CurrCmd.Parameters.AddWithValue("?", xCode & "")
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                ' The reader is closed at the end of each pass so the next Item_Mas query can run
                ' on the same connection.
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Next

        Catch ex As Exception

            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the remark box moves focus to Save, the last step of entry.
    ''' </summary>
    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Repeats the payable and round-off step from the end of CalculateTotals, using the boxes as
    ''' they stand and without reading the grid.
    ''' </summary>
    Private Sub CheckPInvValue()

        Dim rNd As Double
        rNd = Math.Round(Val(txtGross.Text) + Val(txtMakingCharge.Text) + Val(txtOthers.Text), 2)

        txtRoundOff.Text = Math.Round((Math.Round(rNd, 0) - Math.Round(rNd, 2)), 2)
        txtInvAmt.Text = Math.Round(rNd, 0)
    End Sub

    ''' <summary>
    ''' Enter on the voucher number pads it to six digits and loads that voucher by number, type and
    ''' year alone, unlike MoveFields, which also needs the party code; the party code is then taken
    ''' from the stored header.
    ''' </summary>
    Private Sub txtRefNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Cons_Party WHERE VchrNo=? And Vtype=? And Fin_Yr=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
            CurrCmd.Parameters.AddWithValue("?", cVType & "")
            CurrCmd.Parameters.AddWithValue("?", FinYear & "")
            CurrDr = CurrCmd.ExecuteReader

            ' A number with no voucher has no lines, so the lines of the voucher shown before stay
            ' out, as in MoveFields.
            xControlNo = ""
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                ' Flag changes only when the number exists. An unknown number keeps the previous
                ' state, so after Add it stays 1 and Save still creates the voucher.
                Flag = 2
                xControlNo = CurrDr.Item("Cno").ToString
                txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
                txtVoucherDate.Text = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
                dtpVoucherDate.Value = DateValue(CurrDr.Item("Vchrdt"))
                txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
                txtCsName.Text = CurrDr.Item("Pr_Name").ToString
                LCode = txtCsCode.Text
                LName = txtCsName.Text
                txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
                txtCsCity.Text = CurrDr.Item("City_Name").ToString
                txtCsPin.Text = CurrDr.Item("City_Pin").ToString
                txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
                txtGross.Text = CurrDr.Item("Cn_Gross").ToString
                txtMakingCharge.Text = CurrDr.Item("Cn_Making").ToString
                txtOthers.Text = CurrDr.Item("Cn_Others").ToString
                txtRoundOff.Text = CurrDr.Item("Cn_Se").ToString
                txtInvAmt.Text = CurrDr.Item("Cn_Net").ToString
                txtPaidAmt.Text = CurrDr.Item("Cn_Amtpay").ToString
                txtRemark.Text = CurrDr.Item("Cn_Narr").ToString
                cmdSave.Enabled = False

            End If
            CurrDr.Close()

            ' FillGridItems fills rows from 0, so both grids start empty as in MoveFields.
            ItemGrid.Rows.Clear()
            DeleteGrid.Rows.Clear()
            FillGridItems()
            txtCsCode.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Starts a new voucher. All boxes and both grids are emptied, so no stored lines would be
    ''' reversed; the next number is proposed and the date text set to today. Flag 1 with Save
    ''' enabled lets the next save insert.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ClearFields()

        ItemGrid.Rows.Clear()
        DeleteGrid.Rows.Clear()
        GetRefNumber()

        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        txtVoucherNo.Focus()
        Flag = 1
        cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Places the report name, the report file and a query for the lines of the voucher on screen
    ''' in ReportName, PrintFileName and strSQL, then opens rptViewer under the same MDI parent.
    ''' Quotes in the Cno are doubled because it goes into the SQL text.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportName = "APPROVAL GOODS"
        PrintFileName = "ApprovalGoods.RPT"
        strSQL = "Select * FROM Print_File WHERE CNo='" & Replace(xControlNo, "'", "''") & "' "
        Dim frm As New rptViewer
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    ''' <summary>
    ''' Saves the voucher on screen in one transaction after the party and metal checks. Numbers
    ''' enter the SQL text through Val, and dates are formatted into it; text values go through
    ''' positional ? parameters. OleDb binds these in the order they are added, so the Add calls
    ''' must follow the order of the ? marks.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim LineTotal As Double, TaxPer As Double
        Dim GoldRate As Double = 0, GoldQty As Double
        Dim GoldTaxable As Double = 0, GoldTaxAmt As Double = 0
        Dim RoundOff As Double, InvAmt As Double
        Dim xTask As String, DaysRate As Double, xNarr As String
        Dim xStoneName As String, xStoneWt As Double, xStoneRate As Double
        Dim xStone As Double = 0, amount3 As Double = 0, SilvrGm As Double
        Dim xStonerate1 As Double, amount1 As Double = 0
        Dim CGST As Double = 0, SGST As Double = 0, IGST As Double = 0
        Dim CgstTaxable As Double = 0, SGSTTaxable As Double = 0, IGSTTaxable As Double = 0

        xChecked = False
        ' GetParty reloads the party by code and sets xGrpCode. Only group 777 may be saved, and
        ' an unknown code leaves an empty group and stops here.
        GetParty()

        If xGrpCode <> "777" Then
            MsgBox("This is not a APPROVAL GOODS PARTY. Please Select Correct Party.")
            txtCsCode.Text = ""
            txtCsCode.Focus()
            Exit Sub
        End If

        CheckEntery()
        If xChecked = False Then Exit Sub

        ' CurrDate, today's date, and vDate, the picker's date, are formatted month first because
        ' they go into the SQL as text; the voucher date saved is the picker's, not the text
        ' box's.
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        ' BillLedger is cleared so the form, when next loaded, starts a new voucher instead of
        ' reopening the ledger bill.
        BillLedger = False

        ' A new voucher's key joins year, party code, upper-cased number and type: year FY1, party
        ' P01 and number 000012 as an issue give FY1P01000012SAMPLE ISSUE. A loaded voucher keeps
        ' its stored Cno even if its number or party was changed.
        If xControlNo = "" Then xControlNo = FinYear & txtCsCode.Text & UCase(txtVoucherNo.Text) & cVType

        ' Paymd is C when the paid amount equals the invoice amount, such as 1235 paid on 1235,
        ' and R for any difference, overpayment included.
        If Val(txtInvAmt.Text) - Val(txtPaidAmt.Text) = 0 Then
            Paymd = "C"
        Else
            Paymd = "R"
        End If

        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        ' The connection is closed and reopened from CurrString, so the transaction starts on a
        ' fresh connection with no reader left open on it.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        ' The commands in the Try reuse CurrCmd, which is bound here to the transaction, or are
        ' made with CurrTrans as in DeleteEntries. OleDb rejects a command on a connection with a
        ' pending transaction unless that command carries the transaction, so any new command
        ' added below must also be given CurrTrans.
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        ' CurrCmd is reused rather than created, so its connection and transaction are pointed at
        ' the new ones here.
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Dim xRefNo As String, mRecNo As Double

        Try
            ' A voucher that was loaded or put into Modify first has its stored header and lines
            ' deleted and its stock reversed from DeleteGrid, on this transaction. The save below
            ' then rewrites the whole voucher rather than patching rows.
            If Flag = 2 Then DeleteEntries()

            'UPDATE HEADER
            CurrCmd.Parameters.Clear()
            ' The header is looked up by Cno. After DeleteEntries it no longer exists, so a loaded
            ' voucher is inserted again; the Update branch runs only when a new voucher's Cno
            ' already has a stored header.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? "
            CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrCmd.Parameters.Clear()
                ' The Update also writes the GST taxable and tax columns and Taxable3 and Tax3
                ' from locals that stay 0 in this method, and puts the voucher number into
                ' Cn_PurRef. Its ten parameters follow the ? order: Cno, VType, VchrNo, Fin_Yr,
                ' Pr_Code, Cn_Paymd, COMPANY_CODE, Cn_Narr, Cn_PurRef, then the WHERE Cno.
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno=?,Cdt='" & CurrDate & "',VType=?,VchrNo=?,VchrDt='" & vDate & "',Fin_Yr=?,Pr_Code=?,Cn_Gross=" & Val(txtGross.Text) & ",Cn_Making=" & Val(txtMakingCharge.Text) & ",Cn_Others=" & Val(txtOthers.Text) & ",Cn_Se=" & Val(txtRoundOff.Text) & ",Cn_Net=" & Val(txtInvAmt.Text) & ",Cn_Amtpay=" & Val(txtPaidAmt.Text) & ",Cn_Paymd=?,Cn_Canc='N',COMPANY_CODE=?,Cn_Narr=?,Cn_PurRef=?,CN_IGSTTaxableAmt=" & IGSTTaxable & ",CN_IGSTamt=" & IGST & ",CN_SGSTTaxableAmt=" & SGSTTaxable & ",CN_SGSTamt=" & SGST & ",CN_CGSTTaxableAmt=" & CgstTaxable & ",CN_CGSTamt=" & CGST & ",Taxable3=" & GoldTaxable & ",Tax3=" & GoldTaxAmt & " WHERE Cno=?"
                CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
                CurrCmd.Parameters.AddWithValue("?", cVType & "")
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", FinYear & "")
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", Paymd & "")
                CurrCmd.Parameters.AddWithValue("?", CompCode & "")
                CurrCmd.Parameters.AddWithValue("?", txtRemark.Text)
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
            Else
                CurrCmd.Parameters.Clear()
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE,Cn_Narr) VALUES (?,'" & CurrDate & "',?,?,'" & vDate & "', ?,?," & Val(txtGross.Text) & "," & Val(txtMakingCharge.Text) & "," & Val(txtOthers.Text) & "," & Val(txtRoundOff.Text) & "," & Val(txtInvAmt.Text) & "," & Val(txtPaidAmt.Text) & ",?,'N',?,?)"
                CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
                CurrCmd.Parameters.AddWithValue("?", cVType & "")
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", FinYear & "")
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", Paymd & "")
                CurrCmd.Parameters.AddWithValue("?", CompCode & "")
                CurrCmd.Parameters.AddWithValue("?", txtRemark.Text)
            End If
            ' The lookup's reader must close before the same connection can run the Update or
            ' Insert.
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()


            'UPDATE DETAILS
            For i = 0 To (ItemGrid.Rows.Count - 1)

                xCode = ""
                If ItemGrid.Item(0, i).Value = "" Then Continue For


                ArtName = ItemGrid.Item(0, i).Value
                Unit = ItemGrid.Item(1, i).Value

                ' The narration is upper-cased and stripped of line breaks, and anything under two
                ' characters is stored as '-', so 'a' becomes '-'.
                xTask = UCase(ItemGrid.Item(2, i).Value)

                xTask = xTask.Replace(vbCr, "").Replace(vbLf, "")
                If Len(xTask) < 2 Then xTask = "-"
                If xTask = "" Then xTask = "-"

                MetalName = ItemGrid.Item(3, i).Value
                xPcs = Val(ItemGrid.Item(4, i).Value)
                Qty = Val(ItemGrid.Item(5, i).Value)
                Purity = Val(ItemGrid.Item(6, i).Value)
                xAlloy = Val(ItemGrid.Item(7, i).Value)
                Rate = Val(ItemGrid.Item(8, i).Value)
                DivBy = ItemGrid.Item(9, i).Value
                DaysRate = Val(ItemGrid.Item(20, i).Value)
                xNarr = ItemGrid.Item(21, i).Value

                xStoneName = ItemGrid.Item(10, i).Value
                xStoneWt = Val(ItemGrid.Item(11, i).Value)
                xStoneRate = Val(ItemGrid.Item(12, i).Value)

                If xStoneName = "" Then
                    xStoneName = "-"
                Else
                    xStoneName = UCase(xStoneName)
                End If

                Making = Val(ItemGrid.Item(13, i).Value)
                MakingPer = ItemGrid.Item(14, i).Value
                ' Tax is written as 0 into Tr_IGST, whatever column 15 holds.
                Tax = 0
                ' Pure weight comes from column 16, so it matches the other figures only if
                ' CalculateTotals ran after the last edit of the row.
                xPureWt = Val(ItemGrid.Item(16, i).Value)
                xCode = ItemGrid.Item(18, i).Value
                xHsnCode = ItemGrid.Item(19, i).Value
                ' SlNo is the grid index plus one, so a skipped row leaves a gap: if only rows 0
                ' and 2 are saved, their numbers are 1 and 3.
                SlNo = i + 1

                ' A line with zero weight is neither stored nor moves stock, however many pieces
                ' it has.
                If Not Qty = 0 Then

                    If cVType = "SAMPLE ISSUE" Then


                        CurrCmd.Parameters.Clear()
                        ' Issue lines put pieces in Tr_QIss, weight in Tr_WIss and pure weight in
                        ' Tr_PureWIss, and write 0 to the receive columns; FillGridItems and
                        ' DeleteEntries read these same columns back for an issue.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QIss,Tr_WIss,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_IGST,Tr_Dis,Tr_RatePer,MakingPer,Tr_WRec,Tr_QRec,Tr_PureWRec,Tr_PureWIss,SlNo,StoneWt,StoneRate,StonePurity,StoneName,Tr_Nrr,Tr_HSNCode,Tr_DaysRate,Tr_Remark) VALUES (?,?,'" & CurrDate & "',?, ?,?,'" & vDate & "',?,?, ?, " & xPcs & ", " & Qty & ", " & Purity & ", " & xAlloy & ", " & Rate & "," & Making & ", " & Tax & ",'0', " & DivBy & ", ?, " & 0 & ", " & 0 & "," & 0 & "," & xPureWt & "," & (i + 1) & ", " & xStoneWt & ", " & xStoneRate & "," & 0 & ",?,?,?," & DaysRate & ",?) "
                        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
                        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
                        CurrCmd.Parameters.AddWithValue("?", cVType & "")
                        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                        CurrCmd.Parameters.AddWithValue("?", xCode & "")
                        CurrCmd.Parameters.AddWithValue("?", Unit & "")
                        CurrCmd.Parameters.AddWithValue("?", MetalName & "")
                        CurrCmd.Parameters.AddWithValue("?", MakingPer & "")
                        CurrCmd.Parameters.AddWithValue("?", xStoneName & "")
                        CurrCmd.Parameters.AddWithValue("?", xTask & "")
                        CurrCmd.Parameters.AddWithValue("?", xHsnCode & "")
                        CurrCmd.Parameters.AddWithValue("?", xNarr & "")

                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()

                        CurrCmd.Parameters.Clear()
                        CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code=? "
                        CurrCmd.Parameters.AddWithValue("?", xCode & "")
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader
                        ' An item code not found in Item_Mas still gets its line stored, but no
                        ' balance changes.
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()

                            ' An issue lowers the item's weight and pure weight balances, rounded
                            ' to two places, and its stone balance, rounded to four, by the line's
                            ' figures: a weight balance of 100 less 5.25 gives 94.75.
                            Dim xItemBalQty As Double = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) - Qty, 2)
                            Dim xItemBalWt As Double = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) - xPureWt, 2)
                            xStone = Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) - xStoneWt, 4)

                            If Not CurrDr.IsClosed Then CurrDr.Close()
                            CurrCmd.Parameters.Clear()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_WBal=" & xItemBalQty & ",Itm_PureWt=" & xItemBalWt & ",Itm_GemBal=" & xStone & " WHERE Itm_Code=? "
                            CurrCmd.Parameters.AddWithValue("?", xCode & "")
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If

                    If cVType = "SAMPLE RECEIVE" Then
                        CurrCmd.Parameters.Clear()
                        ' Receive lines fill Tr_QRec, Tr_Wrec and Tr_PureWRec. The parameters
                        ' are the same thirteen, in the same order, as on the issue path.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QRec,Tr_Wrec,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_IGST,Tr_Dis,Tr_RatePer,MakingPer,Tr_PureWRec,Tr_PureWIss,SlNo,StoneWt,StoneRate,StonePurity,StoneName,Tr_Nrr,Tr_HSNCode,Tr_DaysRate,Tr_Remark) VALUES (?,?,'" & CurrDate & "',?, ?,?,'" & vDate & "',?,?, ?, " & xPcs & ", " & Qty & ", " & Purity & ", " & xAlloy & ", " & Rate & "," & Making & ", " & Tax & ",'0', " & DivBy & ", ?," & xPureWt & "," & 0 & "," & (i + 1) & ", " & xStoneWt & ", " & xStoneRate & "," & 0 & ",?,?,?," & DaysRate & ",?) "
                        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
                        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
                        CurrCmd.Parameters.AddWithValue("?", cVType & "")
                        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                        CurrCmd.Parameters.AddWithValue("?", xCode & "")
                        CurrCmd.Parameters.AddWithValue("?", Unit & "")
                        CurrCmd.Parameters.AddWithValue("?", MetalName & "")
                        CurrCmd.Parameters.AddWithValue("?", MakingPer & "")
                        CurrCmd.Parameters.AddWithValue("?", xStoneName & "")
                        CurrCmd.Parameters.AddWithValue("?", xTask & "")
                        CurrCmd.Parameters.AddWithValue("?", xHsnCode & "")
                        CurrCmd.Parameters.AddWithValue("?", xNarr & "")

                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()

                        CurrCmd.Parameters.Clear()
                        CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code=? "
                        CurrCmd.Parameters.AddWithValue("?", xCode & "")
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()

                            ' A receipt raises the same three balances by the line's figures, the
                            ' mirror of the issue path.
                            Dim xItemBalQty As Double = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) + Qty, 2)
                            Dim xItemBalWt As Double = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) + xPureWt, 2)
                            xStone = Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) + xStoneWt, 4)

                            If Not CurrDr.IsClosed Then CurrDr.Close()
                            CurrCmd.Parameters.Clear()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_WBal=" & xItemBalQty & ",Itm_PureWt=" & xItemBalWt & ",Itm_GemBal=" & xStone & " WHERE Itm_Code=? "
                            CurrCmd.Parameters.AddWithValue("?", xCode & "")
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()

            Next

            ' Flag 3 blocks a second save of the same screen until Modify reloads the voucher and
            ' sets Flag back to 2.
            Flag = 3
            CurrTrans.Commit()

            MsgBox("The SAMPLE RECEVING has been saved.")

            CurrConn.Close()

        Catch ex As Exception

            ' On any error the header, lines and stock changes, including those made by
            ' DeleteEntries, are rolled back together, and the screen stays as it was for another
            ' try.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Removing a row changes only ItemGrid. DeleteGrid still holds the loaded lines, so the next
    ''' save of a loaded voucher reverses their stock and writes only the remaining rows.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ItemGrid.Rows.Remove(ItemGrid.CurrentRow)

        CalculateTotals()

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        ' Modify re-enables Save and sets Flag 2, so the next save deletes and rewrites the
        ' voucher already shown. A voucher saved in this session (Flag 3) is first reloaded, so
        ' DeleteGrid holds the lines that save stored and the next save reverses those.
        If Flag = 3 Then MoveFields()
        Flag = 2
        txtCsCode.Focus()
        cmdSave.Enabled = True

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MessageBox.Show("Are you sure. Want to delete the bill ?", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' This deletes the header and lines of the voucher on screen and reverses its stock
            ' from DeleteGrid, on one transaction, so an error part way undoes both and is shown
            ' instead of the success message; the screen is not cleared, but DeleteGrid is, so a
            ' second Delete or a later save does not reverse the same stock again.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                DeleteEntries()
                CurrTrans.Commit()
                DeleteGrid.Rows.Clear()
                MessageBox.Show("Records Delete!")
            Catch ex As Exception
                CurrTrans.Rollback()
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Finds the lowest VchrNo for this type and year and loads it through MoveFields with its
    ''' party code. With no vouchers, the boxes keep their values and MoveFields reloads whatever
    ''' they name.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY VchrNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cVType & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            CurrDr.Read()

            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub

    ''' <summary>
    ''' Steps the number down by one, padded to six digits, and takes the party code from that
    ''' voucher's header so MoveFields can match both. When the number has no voucher, the old party
    ''' code stays, MoveFields finds nothing and the grids come up empty while the other header
    ''' boxes keep their text. Going back from 000001 gives 000000.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click

        txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And VchrNo=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cVType & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            CurrDr.Read()

            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        MoveFields()
    End Sub

    ''' <summary>
    ''' Works like Previous but one number up. There is no upper stop, so stepping past the last
    ''' voucher shows empty grids.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And VchrNo=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cVType & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            CurrDr.Read()

            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        MoveFields()

    End Sub

    ''' <summary>
    ''' Finds the highest VchrNo for this type and year, the mirror of Top, and loads it with its
    ''' party code.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY VchrNo Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cVType & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            CurrDr.Read()

            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the text box in dd/MM/yyyy form whenever the picker changes, including when MoveFields
    ''' or the voucher-number key sets the picker from a stored date.
    ''' </summary>
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")


    End Sub

    ''' <summary>
    ''' Enter passes the typed date to ConvertDate, shows ReturnDate and, when xValidDate is a date,
    ''' moves the picker to it. A bad date keeps focus on the box and does not touch the grid.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub

            End If

            ' The grid then gets a row to type into: an empty grid gets one, and a last row whose
            ' name is filled gets a new blank row after it. Focus goes to column 0 of the last
            ' row.
            If ItemGrid.RowCount = 0 Then ItemGrid.Rows.Add()

            ItemGrid.Focus()

            Try
                If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then ItemGrid.Rows.Add()
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try

            ItemGrid.CurrentCell = ItemGrid.Item(0, ItemGrid.Rows.Count - 1)
            ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty party code opens masParty filtered to group 777 and takes the chosen code
    ''' from LCode; FilterCode is cleared afterwards so later help lookups are not filtered. The
    ''' code is then checked the same way Save checks it.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress

        If e.KeyChar = Chr(13) Then
            If txtCsCode.Text = "" Then
                FilterCode = "777"
                ProcedureName = "PHELP"
                Using PartyHelp As New masParty
                    PartyHelp.ShowDialog()
                End Using
                txtCsCode.Text = LCode
                FilterCode = ""
            End If
            GetParty()

            If xGrpCode <> "777" Then
                MsgBox("This is not a APPROVAL GOODS PARTY. Please Select Correct Party.")
                txtCsCode.Text = ""
                txtCsCode.Focus()
                Exit Sub
            End If
            txtVoucherDate.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Fills the party boxes and xGrpCode from Party_Mas for the code in txtCsCode, and copies the
    ''' code and name into LCode and LName.
    ''' </summary>
    Private Sub GetParty()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            CurrDr.Read()

            txtCsName.Text = CurrDr.Item("Pr_Name")
            LCode = txtCsCode.Text
            LName = txtCsName.Text
            txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
            txtCsCity.Text = CurrDr.Item("City_Name").ToString
            txtCsPin.Text = CurrDr.Item("City_Pin").ToString
            txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
            xGrpCode = CurrDr.Item("Grp_Code").ToString
        Else
            ' No group, so the callers' approval-party check stops on an unknown code too.
            xGrpCode = ""
            CurrDr.Close()
            MsgBox("No Customer available.")
            txtCsCode.Focus()
            Exit Sub
        End If
        CurrDr.Close()

    End Sub

    ''' <summary>
    ''' Each cell entry records its row and column for the key handlers and resets the EnterKey
    ''' flag.
    ''' </summary>
    Private Sub ItemGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex


    End Sub

    ''' <summary>
    ''' Enter drives actions that depend on the current column of the current row. In column 1, an
    ''' empty name opens the masItem help and takes IName and ICode from it, and the row is then
    ''' filled from ICode.
    ''' </summary>
    Private Sub ItemGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemGrid.KeyPress

        If e.KeyChar = Chr(13) Then

            If cCol = 1 Then
                NotSelected = True
                If Trim(ItemGrid.Item(0, cRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using Ihelp As New masItem
                        Ihelp.ShowDialog()
                    End Using

                    ItemGrid.Item(0, cRow).Value = IName
                    ItemGrid.Item(15, cRow).Value = ICode
                End If

                FillItemInGrid(ICode)

                ProcedureName = ""
            End If
            If cCol = 3 Then MetalName = ItemGrid.Item(3, cRow).Value
            ' In columns 4 and 8, rate per follows the metal: 10 for GOLD, 1000 for SILVER and 1
            ' for anything else, so a GOLD rate is read per 10 units and a SILVER rate per 1000.
            If cCol = 4 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then

                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
            End If
            If cCol = 8 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then

                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
            End If


            ' Past column 21 the row is finished: rate per is set again, totals are recomputed, a
            ' blank row is added unless the last row is still empty, and the cursor moves to
            ' column 0 of the next row.
            If cCol > 21 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then

                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If

                CalculateTotals()

                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then ItemGrid.Rows.Add()
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try

                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Repeats the Enter actions on key release for columns 4, 8 and past 21, with two additions.
    ''' Delete in column 0 blanks the name and pack, which makes totals, checks and save skip the
    ''' row. In column 4, on a new voucher, the day's rate is fetched before the karat rate, because
    ''' GetKaratRate reuses the GoldRate that GetMetalRate loads. Errors are ignored.
    ''' </summary>
    Private Sub ItemGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyUp
        Try
            If e.KeyData = Keys.Delete And cCol = 0 Then
                ItemGrid.Item(0, cRow).Value = ""
                ItemGrid.Item(1, cRow).Value = ""


            End If


            If cCol = 3 Then MetalName = ItemGrid.Item(3, cRow).Value
            If cCol = 4 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then

                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If

                If Flag = 1 Then
                    GetMetalRate()
                    GetKaratRate()
                End If

            End If
            If cCol = 8 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then

                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
            End If


            If cCol > 21 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then

                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If

                CalculateTotals()

                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then ItemGrid.Rows.Add()
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try

                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)


            End If
            ' Home records column 0, so the next handler acts as if the first column were current.
            If e.KeyData = Keys.Home Then
                cCol = 0

            End If


        Catch ex As Exception
        End Try
    End Sub

End Class
