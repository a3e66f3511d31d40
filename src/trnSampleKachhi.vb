' Approval goods issue and receive vouchers are entered, browsed, saved and deleted here. The kind
' of voucher comes from the global VchrType and is either SAMPLE ISSUE or SAMPLE RECEIVE. A
' voucher is one Consolidate_Trn header plus Item_Trn lines that share the control number
' xControlNo. Saving also moves weight, pure weight and stone balances in Item_Mas: down for an
' issue and up for a receive. Lines are edited in ItemGrid, and CalculateTotals derives their
' totals. DeleteGrid keeps the quantities as loaded so DeleteEntries can reverse them before a
' re-save or a deletion. Every query shares the global CurrConn, CurrCmd, CurrDr and CurrTrans, so
' each reader must be closed before the next command runs.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

''' <summary>
''' ItemGrid columns are 0 item name, 1 pack, 2 narration, 3 metal, 4 pieces, 5 weight, 6 purity, 7
''' wastage, 8 rate, 9 rate divisor, 10 to 12 stone name, weight and rate, 13 making, 14 making
''' basis, 15 tax percent, 16 pure weight, 17 line amount, 18 item code and 19 HSN code.
''' </summary>
Public Class trnSampleKachhi

    ''' <summary>
    ''' Flag is 1 after cmdAdd_Click, 2 after a stored voucher is found or Edit is pressed, and 3
    ''' after a successful commit. Save refuses to run at 3 and calls DeleteEntries first at 2.
    ''' KeyUp fetches daily rates only at 1.
    ''' </summary>
    Dim Flag As Integer
    Dim dr1 As OleDbDataReader
    Dim x As Integer
    ''' <summary>
    ''' cVType is copied from VchrType on load and steers every branch between issue and receive.
    ''' xControlNo is the Cno key shared by the header and the lines; when it is empty nothing
    ''' stored is loaded, and save then builds a new key.
    ''' </summary>
    Dim cVType, xControlNo, xCsCr As String
    ''' <summary>
    ''' cRow and cCol follow the current grid cell through CellEnter. i is a class-level counter
    ''' reused by FillGridItems, CalculateTotals, CheckEntery, DeleteEntries and the save loop, so
    ''' none of those may be called from inside another one's loop.
    ''' </summary>
    Dim cRow, cCol, i As Integer
    ''' <summary>
    ''' tGross and tMaking are rebuilt by CalculateTotals. GoldRate and SilverRate keep the last
    ''' values GetMetalRate found, and PurityPer keeps the last value GetKaratRate found, even when
    ''' a later lookup finds no row.
    ''' </summary>
    Dim tGross, tOthers, tPayable, tPaid, tMaking, TaxPer, Karat, PurityPer, GoldRate As Double
    Dim SilverRate, GoldGm, SilverGm As Double
    Dim MetalName, xHsnCode, vDate As String
    Dim Qty, Rate, Tax As Double
    Dim xPcs As Integer
    Dim xChecked As Boolean
    Dim xGrpCode, xCode As String
    Dim DivBy, Purity, Making, xAlloy, xPureWt As Double
    Dim MakingPer, Unit, ArtName, Paymd, CsId As String
    Dim SlNo As Integer
    Dim xCp As Double
    ''' <summary>
    ''' Tax base and tax summed by CalculateTotals; neither one feeds the payable amount.
    ''' </summary>
    Dim tVatable, tVat As Double
    ''' <summary>
    ''' The heading follows the voucher type. When the caller sets BillLedger, the voucher named by
    ''' LedgerBillNo and LedgerParty is opened through MoveFields. Otherwise the form starts a new
    ''' voucher exactly as the Add button does.
    ''' </summary>
    Private Sub trnSampleKachhi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cVType = VchrType

        If (cVType = "SAMPLE ISSUE") Then HeaderText.Text = "Approval Goods Issue"
        If (cVType = "SAMPLE RECEIVE") Then HeaderText.Text = "Approval Goods Receive"

        ' With a usable screen size the form is maximised and its panel centred; otherwise the
        ' form sizes to its content and scrolls.
        If (ScreenResOK = True) Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' Rows are only ever added by code, from the date Enter key and the last-column Enter.
        ' Every loop over Rows therefore sees committed rows with no trailing placeholder row.
        ItemGrid.AllowUserToAddRows = False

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
    ''' The usable height is the working area less 15 percent. Example: a 1366 by 1000 working area
    ''' gives 850, so a 1000 by 600 panel gets Left (1366-1000)/2 = 183 and Top (850-600)/2 = 125.
    ''' </summary>
    Public Sub Center_Form()
        Dim wwidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim wheight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15

        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = CInt((wwidth - Panel1.Width) / 2)
        Me.Panel1.Top = CInt((wheight - Panel1.Height) / 2)
    End Sub

    ''' <summary>
    ''' OleDb binds ? placeholders by position. AddParam calls must follow the order of ? in the
    ''' command text, and they must come after CurrCmd is created or its parameters are cleared. A
    ''' Nothing value is sent as an empty string, and every value goes in as text.
    ''' </summary>
    Private Sub AddParam(ByVal ParamValue As String)
        CurrCmd.Parameters.AddWithValue("?", If(ParamValue, ""))
    End Sub

    ''' <summary>
    ''' Proposes the next voucher number: the highest VchrNo for this type and financial year plus
    ''' one, zero-padded to six characters. Example: a highest number of 000041 gives 000042.
    ''' </summary>
    Private Sub GetRefNumber()
        Dim xRefNo As Integer
        Try
            xRefNo = 0
            If (CurrConn.State = ConnectionState.Closed) Then
                CurrConn.Open()
            End If
            strSQL = "Select Max(VchrNo) as ID FROM Consolidate_Trn WHERE VType=? And FIN_YR=?"

            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            AddParam(cVType)
            AddParam(FinYear)
            CurrDr = CurrCmd.ExecuteReader
            ' When no voucher of this type exists, Max yields a null whose text is empty. Val
            ' turns that into 0, so numbering starts at 000001.
            If (CurrDr.HasRows = True) Then
                CurrDr.Read()
                Try
                    xRefNo = Val(CurrDr.Item("ID").ToString)
                Catch ex As Exception
                    xRefNo = 0
                End Try
            Else
                xRefNo = 0
            End If
            xRefNo = xRefNo + 1
            txtVoucherNo.Text = xRefNo.ToString
            ' Right keeps only the last six characters, so numbers past 999999 lose their leading
            ' digits.
            txtVoucherNo.Text = VB.Right("000000" & Trim(txtVoucherNo.Text), 6)
            If (CurrDr.IsClosed = False) Then CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try
    End Sub

    ''' <summary>
    ''' xControlNo is emptied so the next save builds a fresh control number. The remark, item
    ''' count, pure weight and the grids are not touched here; cmdAdd_Click clears ItemGrid itself.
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
    ''' Loads a header by voucher number, party, type and year. When found, Flag becomes 2 and Save
    ''' stays disabled until Modify or Add. When not found, xControlNo stays empty and the header
    ''' boxes keep what they showed before.
    ''' </summary>
    Private Sub MoveFields()
        ' Both grids are emptied first, so a voucher that is not found shows no lines and leaves
        ' nothing for DeleteEntries to reverse.
        ItemGrid.Rows.Clear()
        DeleteGrid.Rows.Clear()
        xControlNo = ""
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        ' The party code is part of the key, so txtCsCode must already hold the voucher's party.
        ' The navigation buttons set it before calling here.
        CurrCmd = New OleDbCommand("SELECT * FROM Cons_Party WHERE Vchrno=? And Pr_Code=? And Vtype=? And Fin_Yr=?", CurrConn)
        AddParam(txtVoucherNo.Text)
        AddParam(txtCsCode.Text)
        AddParam(cVType)
        AddParam(FinYear)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            Flag = 2
            xControlNo = CurrDr.Item("Cno").ToString
            cmdSave.Enabled = False
            ' Setting dtpVoucherDate raises its ValueChanged handler, which rewrites
            ' txtVoucherDate in the same dd/MM/yyyy form. Save reads the picker, not the text box.
            txtVoucherDate.Text = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            dtpVoucherDate.Value = DateValue(CurrDr.Item("Vchrdt"))
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString : txtCsName.Text = CurrDr.Item("Pr_Name").ToString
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
        ' FillGridItems runs even when nothing was found. Its CalculateTotals call replaces the
        ' stored gross, making, round-off and invoice totals shown above with values recomputed
        ' from the lines.
        Call FillGridItems()
    End Sub

    ''' <summary>
    ''' Rows are read in SlNo order. The Wt column comes from the receive or the issue field
    ''' depending on voucher type. DeleteGrid keeps the stored pieces, weight and pure weight of the
    ''' voucher's side and the stone weight for later reversal.
    ''' </summary>
    Private Sub FillGridItems()
        ' i doubles as the row index. This holds only because callers empty both grids first, so
        ' each record lands on the row just added.
        i = 0
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Cno=? ORDER BY SlNo", CurrConn)
        AddParam(xControlNo)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            ItemGrid.Rows.Add()
            ItemGrid.Item(0, i).Value = CurrDr.Item("Itm_Name").ToString
            ItemGrid.Item(1, i).Value = CurrDr.Item("Itm_Pack").ToString
            ItemGrid.Item(2, i).Value = CurrDr.Item("Tr_Nrr").ToString
            ItemGrid.Item(3, i).Value = CurrDr.Item("Tr_Metal").ToString
            ' Pieces come from the issue or the receive column of the stored line, according to
            ' the voucher type.
            ItemGrid.Item(4, i).Value = CurrDr.Item(If(cVType = "SAMPLE ISSUE", "Tr_QIss", "Tr_Qrec")).ToString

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
            ItemGrid.Item(16, i).Value = CurrDr.Item("Tr_PureWRec").ToString
            ' Column 16 is loaded from Tr_PureWRec for both types. CalculateTotals then recomputes
            ' columns 16 and 17 for every row that has an item code.
            ItemGrid.Item(18, i).Value = CurrDr.Item("Itm_Code").ToString
            ItemGrid.Item(19, i).Value = CurrDr.Item("Itm_HsnCode").ToString

            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, i).Value = CurrDr.Item("Itm_Code").ToString
            DeleteGrid.Item(1, i).Value = CurrDr.Item(If(cVType = "SAMPLE RECEIVE", "Tr_Qrec", "Tr_QIss")).ToString
            DeleteGrid.Item(2, i).Value = CurrDr.Item(If(cVType = "SAMPLE RECEIVE", "Tr_Wrec", "Tr_WIss")).ToString
            DeleteGrid.Item(3, i).Value = CurrDr.Item(If(cVType = "SAMPLE RECEIVE", "Tr_PureWRec", "Tr_PureWIss")).ToString
            ' The position is renumbered from 1 in SlNo order rather than copied from the stored
            ' SlNo.
            DeleteGrid.Item(4, i).Value = i + 1
            DeleteGrid.Item(5, i).Value = CurrDr.Item("StoneWt").ToString
            i = i + 1
        End While
        CurrDr.Close()
        ' Header totals on screen are replaced by values recomputed from the lines just loaded.
        Call CalculateTotals()
    End Sub

    ''' <summary>
    ''' Acts only when the current column is 1 and column 0 holds text, treating that text as an
    ''' item code for FillItemInGrid. Any exception is swallowed.
    ''' </summary>
    Private Sub ItemDetail()
        Try
            If cCol = 1 And ItemGrid.Item(0, cRow).Value <> "" Then
                ICode = ItemGrid.Item(0, cRow).Value
                Call FillItemInGrid(ICode)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the current row cRow from Item_Detail. A missing name or pack becomes "-", a missing
    ''' category becomes OTHERS in the metal column, the divisor is reset to 1 and the tax percent
    ''' to 0. A category other than GOLD or SILVER later takes the plain rate-times-weight path in
    ''' CalculateTotals, and it passes CheckEntery as long as it is not empty.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Detail WHERE Itm_Code=?", CurrConn)
        AddParam(ColItemCode)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            ItemGrid.Item(0, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Name")) = False, CurrDr.Item("Itm_Name"), "-")
            ItemGrid.Item(1, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Pack")) = False, CurrDr.Item("Itm_Pack"), "-")
            ItemGrid.Item(3, cRow).Value = IIf(IsDBNull(CurrDr.Item("Cat_Name")) = False, CurrDr.Item("Cat_Name"), "OTHERS")
            ItemGrid.Item(9, cRow).Value = 1
            ItemGrid.Item(15, cRow).Value = 0
            ItemGrid.Item(18, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Code")) = False, CurrDr.Item("Itm_Code"), "-")
            ItemGrid.Item(19, cRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_HsnCode")) = False, CurrDr.Item("Itm_HsnCode"), "-")
            ' On success the cursor moves to column 2. When the code is unknown, cCol is set to 0
            ' and the cursor stays where it was.
            cCol = 2
            CurrDr.Close()
        Else
            CurrDr.Close()
            cCol = 0
            Exit Sub
        End If
        ' Setting CurrentCell raises CellEnter, which updates cRow and cCol again.
        ItemGrid.CurrentCell = ItemGrid.Item(cCol, cRow)
        ItemGrid.Rows(cRow).Cells(cCol).Selected = True
    End Sub

    ''' <summary>
    ''' Recomputes every line and the voucher totals from the grid alone. Pure weight and line
    ''' amount are written back into columns 16 and 17, and the totals go into the header boxes. Any
    ''' failure shows a message and leaves the header boxes as they were.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim tItems As Integer = 0
        Dim tPcs, xPcs As Integer
        Dim xQty, xStnWt, xStnValue As Double
        Dim xTotalPureWt As Double = 0
        tGross = 0 : tVat = 0 : tMaking = 0
        Dim xRate, GrsAmt, xPayable, xDivBy, xTunch, xWstg, xVatable, xVat, xMaking, xPurewt As Double
        Dim MakingPer, xVatItm As String
        Dim xStnRate As Double
        Dim xTotalGrWt As Double = 0
        Dim xVatPer As Double = 0
        i = 0
        Try
            For i = 0 To ItemGrid.Rows.Count - 1
                xVatItm = ""
                ' Rows whose name cell is empty or Nothing are skipped and do not count as items.
                If ItemGrid.Item(0, i).Value = "" Then Continue For
                tItems = tItems + 1
                MetalName = ItemGrid.Item(3, i).Value
                xPcs = Val(ItemGrid.Item(4, i).Value)
                xQty = Val(ItemGrid.Item(5, i).Value)   'Qty
                xTunch = Val(ItemGrid.Item(6, i).Value)
                xWstg = Val(ItemGrid.Item(7, i).Value)
                xRate = Val(ItemGrid.Item(8, i).Value)  'xRate
                ' The divisor is converted directly rather than through Val. An empty or
                ' non-numeric cell raises a conversion error that ends the whole calculation. An
                ' unset cell counts as 0, and the division below is then skipped.
                xDivBy = ItemGrid.Item(9, i).Value
                ' xRate becomes a per-unit rate. Example: 60000 per 10 g with divisor 10 gives
                ' 6000 per gram; silver rows default to divisor 1000.
                If xDivBy <> 0 Then xRate = xRate / xDivBy
                xMaking = Val(ItemGrid.Item(13, i).Value)
                MakingPer = ItemGrid.Item(14, i).Value
                xVatPer = Val(ItemGrid.Item(15, i).Value)
                xVatItm = ItemGrid.Item(18, i).Value
                xStnWt = Val(ItemGrid.Item(11, i).Value) 'Stone Wt
                xStnRate = Val(ItemGrid.Item(12, i).Value) 'Stone Rate

                ' For GOLD and SILVER with a purity above zero, the per-unit rate is scaled by
                ' purity plus wastage as a percentage: 6000 × (91.6 + 2) / 100 = 5616.
                If xTunch > 0 Then
                    If MetalName = "GOLD" Then
                        xRate = (xRate * (xTunch + xWstg)) / 100
                        GrsAmt = System.Math.Round(xRate * xQty / xDivBy, 2)
                    ElseIf MetalName = "SILVER" Then
                        xRate = (xRate * (xTunch + xWstg)) / 100
                        GrsAmt = System.Math.Round(xRate * xQty / xDivBy, 2)
                    Else
                        GrsAmt = System.Math.Round(xRate * xQty, 2)
                    End If
                Else
                    GrsAmt = System.Math.Round(xRate * xQty, 2)
                End If

                ' The gross line value is the per-unit rate worked out above times the weight:
                ' 5616 × 5 g = 28080.
                GrsAmt = System.Math.Round(xRate * xQty, 2)
                ' Stone value is stone weight times stone rate and is added to the gross: 0.5 ×
                ' 2000 = 1000, giving 29080.
                xStnValue = xStnWt * xStnRate  ' Total Stn Value
                GrsAmt = GrsAmt + xStnValue
                ' Making is charged per piece or per gram. Any other basis, including an empty
                ' one, is taken as a flat amount. Example: 500 per GM on 5 g gives 2500.
                If MakingPer = "PCS" Then
                    xMaking = xMaking * xPcs
                ElseIf MakingPer = "GM" Then
                    xMaking = xMaking * xQty
                End If
                ' Tax applies to gross plus making: 3 percent of 31580 is 947.40. Pure weight is
                ' weight times purity plus wastage: 5 × 93.6 / 100 = 4.68.
                xVatable = GrsAmt + xMaking
                xVat = System.Math.Round(xVatable * xVatPer / 100, 2)
                xPurewt = xQty * (xTunch + xWstg) / 100
                xTotalGrWt = xTotalGrWt + xQty
                tPcs = tPcs + xPcs : tGross = tGross + GrsAmt : tVat = tVat + xVat : tVatable = tVatable + xVatable
                tMaking = tMaking + xMaking : xTotalPureWt = xTotalPureWt + xPurewt
                ' Only rows with an item code in column 18 get their pure weight and line amount
                ' written back. For the example row the line amount is 29080 + 2500 + 947.40 =
                ' 32527.40.
                If xVatItm <> "" Then
                    ItemGrid.Item(16, i).Value = System.Math.Round(xPurewt, 2).ToString
                    ItemGrid.Item(17, i).Value = System.Math.Round(GrsAmt + xMaking + xVat, 2).ToString
                End If
            Next i
            txtMakingCharge.Text = tMaking
            txtItems.Text = tItems.ToString : txtPcs.Text = tPcs
            txtGross.Text = tGross
            txtPureWt.Text = xTotalPureWt
            txtGrWt.Text = xTotalGrWt
            ' Payable is gross plus making plus other charges; tax is not part of it. The invoice
            ' is that sum rounded to whole units, and the round-off is the difference: 31580.45
            ' gives 31580 and -0.45. Math.Round rounds halves to even, so 100.5 gives 100 and
            ' 101.5 gives 102.
            xPayable = System.Math.Round(Val(txtGross.Text) + Val(txtMakingCharge.Text) + Val(txtOthers.Text), 2)
            txtRoundOff.Text = System.Math.Round(System.Math.Round(xPayable, 0) - System.Math.Round(xPayable, 2), 2)
            txtInvAmt.Text = System.Math.Round(xPayable, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & "  Calculate Totals")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the daily rate row for the voucher date. For row cRow it writes the rate and per-unit
    ''' divisor of the metal in MetalName, which the caller must set first. Without a rate row, the
    ''' rate cell is left alone and the divisor falls back to 10 for gold, 1000 for silver and 1
    ''' otherwise.
    ''' </summary>
    Private Sub GetMetalRate()
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM DailyRatesMas WHERE DateValue(Today_date)='" & DateValue(dtpVoucherDate.Value) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            ' The class-level rates are replaced only when a row exists. When no row exists,
            ' GetKaratRate may afterwards write an earlier day's gold rate.
            SilverRate = Val(CurrDr.Item("Today_SilverRate").ToString) : SilverGm = Val(CurrDr.Item("SilverGm").ToString)
            GoldRate = Val(CurrDr.Item("Today_GoldRate").ToString) : GoldGm = Val(CurrDr.Item("GoldGm").ToString)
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
    ''' Looks up the purity percentage for the current Karat value into PurityPer, keeping the old
    ''' value when no row matches. For a gold row it then writes GoldRate into the rate cell, which
    ''' repeats what GetMetalRate wrote when a rate row existed.
    ''' </summary>
    Private Sub GetKaratRate()
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Karat_Mas WHERE Karat_Name=" & Karat & "", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            PurityPer = Val(CurrDr.Item("Purity_Per").ToString)
        End If
        CurrDr.Close()
        GoldRate = GoldRate
        If MetalName = "GOLD" Then ItemGrid.Item(8, cRow).Value = GoldRate.ToString
    End Sub

    ''' <summary>
    ''' Sets xChecked to True only when every named row has a metal. At the first row without one it
    ''' warns, focuses the grid and returns with xChecked still False, and save then stops.
    ''' </summary>
    Private Sub CheckEntery()
        xChecked = False
        For i = 0 To ItemGrid.Rows.Count - 1
            Dim TempItem As String
            TempItem = ItemGrid.Item(0, i).Value
            If TempItem = "" Then Continue For
            MetalName = ItemGrid.Item(3, i).Value
            If (MetalName = "") Then
                MsgBox("Please select the correct metal..")
                ItemGrid.Focus()
                Exit Sub
            End If
        Next i
        xChecked = True
    End Sub

    ''' <summary>
    ''' Removes the stored header and lines for xControlNo, then undoes their stock effect row by
    ''' row from DeleteGrid. DeleteGrid holds the values as loaded rather than as edited. Itm_QBal
    ''' is written back unchanged apart from rounding to two places. Rows with an empty code or zero
    ''' weight adjust nothing, which matches save, because save stores no zero-weight lines.
    ''' </summary>
    Private Sub DeleteEntries()
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn)
        JoinOpenTrans()
        AddParam(xControlNo)
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("DELETE FROM Item_Trn WHERE Cno=?", CurrConn)
        JoinOpenTrans()
        AddParam(xControlNo)
        CurrCmd.ExecuteNonQuery()

        Dim xStnWt, xGemBal As Double
        Try
            ' An exception anywhere in this loop ends the balance adjustments and goes to the
            ' caller. The two deletes above have already run by then.
            For i = 0 To DeleteGrid.Rows.Count - 1
                xCode = ""
                If DeleteGrid.Item(0, i).Value = "" Then
                Else
                    xCode = DeleteGrid.Item(0, i).Value
                    xPcs = Val(DeleteGrid.Item(1, i).Value)  'Pcs
                    Qty = Val(DeleteGrid.Item(2, i).Value)  'Qty
                    xPureWt = Val(DeleteGrid.Item(3, i).Value) 'Pure Wt
                    SlNo = Val(DeleteGrid.Item(4, i).Value)
                    xStnWt = Val(DeleteGrid.Item(5, i).Value)

                    If Qty <> 0 Then
                        CurrCmd = New OleDbCommand("Select * FROM Item_Mas Where Itm_Code=? ", CurrConn)
                        JoinOpenTrans()
                        AddParam(xCode)
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            CurrDr.Read()
                            ' Save took an issue out of stock and put a receive into it. Reversal
                            ' therefore adds for an issue and subtracts for a receive: undoing a 5
                            ' g issue lifts a 95 g balance to 100 g.
                            Dim xSign As Double = If(cVType = "SAMPLE ISSUE", 1, -1)
                            Dim QOBal As Double = System.Math.Round(Val(CurrDr.Item("Itm_QBal").ToString), 2)
                            Dim WOBal As Double = System.Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) + xSign * Qty, 2)
                            Dim PureBal As Double = System.Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) + xSign * xPureWt, 2)
                            xGemBal = System.Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) + xSign * xStnWt, 2)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_QBal=" & QOBal & ", Itm_WBal=" & WOBal & ",Itm_PureWt=" & PureBal & ",Itm_GemBal=" & xGemBal & " WHERE Itm_Code=?", CurrConn)
                            JoinOpenTrans()
                            AddParam(xCode)
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                ' The reader is closed on every pass so the next command on the shared connection
                ' can run.
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Next i

        Catch ex As Exception
            ' Throw without an argument passes the original exception up unchanged, so save can
            ' roll back and the delete button can report it.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Makes CurrCmd carry CurrTrans while that transaction is still pending on CurrConn.
    ''' </summary>
    Private Sub JoinOpenTrans()
        ' When no transaction is pending, the command runs on its own and each statement takes
        ' effect as it executes.
        If CurrTrans IsNot Nothing AndAlso CurrTrans.Connection Is CurrConn Then CurrCmd.Transaction = CurrTrans
    End Sub

    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        ' Enter in the remark box jumps to Save, the last step of the entry sequence.
        If (e.KeyChar = Chr(13)) Then cmdSave.Focus()
    End Sub

    ''' <summary>
    ''' Recomputes only the round-off and the whole-unit invoice amount from the header boxes, the
    ''' same way the end of CalculateTotals does, without touching the lines.
    ''' </summary>
    Private Sub CheckPInvValue()

        Dim xAmt As Double = System.Math.Round(Val(txtGross.Text) + Val(txtMakingCharge.Text) + Val(txtOthers.Text), 2)
        txtRoundOff.Text = System.Math.Round(System.Math.Round(xAmt, 0) - System.Math.Round(xAmt, 2), 2)
        txtInvAmt.Text = System.Math.Round(xAmt, 0)
    End Sub

    ''' <summary>
    ''' Enter opens a voucher by number within this type and year alone. It takes the first matching
    ''' header whatever its party, then reloads that voucher's lines.
    ''' </summary>
    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If (e.KeyChar = Chr(13)) Then
            ' Typed numbers are padded to six characters first, so 42 matches the stored 000042.
            txtVoucherNo.Text = VB.Right("000000" & Trim(txtVoucherNo.Text), 6)
            If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT * FROM Cons_Party WHERE VchrNo=? And Vtype=? And Fin_Yr=?", CurrConn)
            AddParam(txtVoucherNo.Text)
            AddParam(cVType)
            AddParam(FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If (CurrDr.HasRows = True) Then
                CurrDr.Read()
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
            ItemGrid.Rows.Clear()
            DeleteGrid.Rows.Clear()
            Call FillGridItems()
            txtCsCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ClearFields must run before GetRefNumber, because it empties the voucher number box that
    ''' GetRefNumber then fills. Flag 1 enables rate lookup in the grid, and Save is enabled again.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        ItemGrid.Rows.Clear()
        GetRefNumber()
        ' Only the text box gets today's date. The date picker keeps its previous value, and save
        ' reads the picker.
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        txtVoucherNo.Focus()
        Flag = 1
        cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' The report name, report file and record query are passed through globals before rptViewer is
    ''' opened as a child of the same MDI parent. Quotes in the control number are doubled because
    ''' it is spliced into the query text.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportName = "APPROVAL GOODS"
        PrintFileName = "ApprovalGoods.RPT"
        strSQL = "Select * FROM Print_File WHERE CNo='" & Replace(xControlNo, "'", "''") & "' "
        Dim mdiform As New rptViewer
        mdiform.MdiParent = Me.MdiParent
        mdiform.Show()
    End Sub

    ''' <summary>
    ''' Checks the party and the lines, then within one transaction replaces any stored copy of the
    ''' voucher and writes the header, lines and stock changes. The grid is saved as it stands and
    ''' CalculateTotals is not rerun here, so column 16 and the header totals must already be
    ''' current.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim xStoneName, ItemDesc As String
        Dim xStnWt, xStnRate, xGemBal As Double
        Dim SGSTTaxableAmt As Double = 0
        Dim SGSTamt As Double = 0
        Dim CGSTTaxableAmt As Double = 0
        Dim CGSTamt As Double = 0
        Dim IGSTTaxableAmt As Double = 0
        Dim IGSTamt As Double = 0
        Dim Taxable3, Tax3 As Double
        Taxable3 = 0 : Tax3 = 0
        xChecked = False
        ' GetParty also creates a fresh CurrCmd, which the transaction setup below reuses by
        ' setting its Connection and Transaction.
        Call GetParty()
        ' Only parties in group 777 may be used. An unknown party also fails this test, because
        ' GetParty leaves xGrpCode empty.
        If xGrpCode <> "777" Then
            MsgBox("This is not a APPROVAL GOODS PARTY. Please Select Correct Party.")
            txtCsCode.Text = ""
            txtCsCode.Focus()
            Exit Sub
        End If
        Call CheckEntery()
        If xChecked = False Then Exit Sub
        ' Dates go into the SQL text as month/day/year literals, unlike the day/month/year form
        ' used on screen.
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        BillLedger = False
        ' A new control number joins the financial year, party code, upper-cased voucher number
        ' and type, e.g. FY1 + P01 + 000042 + SAMPLE ISSUE. Because the party is part of it, the
        ' same voucher number gives a different key for each party.
        If xControlNo = "" Then xControlNo = FinYear & txtCsCode.Text & UCase(txtVoucherNo.Text) & cVType
        ' A fully paid voucher is marked C; any balance, positive or negative, marks it R.
        If Val(txtInvAmt.Text) - Val(txtPaidAmt.Text) = 0 Then
            Paymd = "C"
        Else
            Paymd = "R"
        End If

        ' The Flag check comes after the party lookup, so a repeated click still queries the party
        ' before being refused.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If

        ' The connection is closed and reopened from CurrString, so the transaction begins on a
        ' freshly opened connection.
        If (CurrConn.State = ConnectionState.Open) Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        ' With OleDb, every command on a connection with a pending local transaction must carry
        ' that transaction. For that reason DeleteEntries joins it, and the save then reuses
        ' CurrCmd with only its text and parameters changed.
        CurrCmd.Transaction = CurrTrans
        Try
            ' Saving an existing voucher first removes its old rows and reverses stock, then inserts
            ' everything again under the same control number. This runs inside the transaction, so
            ' a rollback restores them.
            If Flag = 2 Then
                Call DeleteEntries()
            End If
            ' The existence check runs twice, once discarded and once as a reader. After
            ' DeleteEntries the header is gone, so the UPDATE branch is taken only when a new
            ' voucher's control number matches one already stored.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? "
            CurrCmd.Parameters.Clear()
            AddParam(xControlNo)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                ' The update also zeroes the GST and third-tax columns and stores the voucher
                ' number as Cn_PurRef; the insert leaves those columns out. The ten parameters
                ' follow the ? order: Cno, VType, VchrNo, Fin_Yr, Pr_Code, Cn_Paymd, COMPANY_CODE,
                ' Cn_Narr, Cn_PurRef, then Cno again for the WHERE.
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno=?,Cdt='" & CurrDate & "',VType=?,VchrNo=?,VchrDt='" & vDate & "',Fin_Yr=?,Pr_Code=?,Cn_Gross=" & Val(txtGross.Text) & ",Cn_Making=" & Val(txtMakingCharge.Text) & ",Cn_Others=" & Val(txtOthers.Text) & ",Cn_Se=" & Val(txtRoundOff.Text) & ",Cn_Net=" & Val(txtInvAmt.Text) & ",Cn_Amtpay=" & Val(txtPaidAmt.Text) & ",Cn_Paymd=?,Cn_Canc='N',COMPANY_CODE=?,Cn_Narr=?,Cn_PurRef=?,CN_IGSTTaxableAmt=" & IGSTTaxableAmt & ",CN_IGSTamt=" & IGSTamt & ",CN_SGSTTaxableAmt=" & SGSTTaxableAmt & ",CN_SGSTamt=" & SGSTamt & ",CN_CGSTTaxableAmt=" & CGSTTaxableAmt & ",CN_CGSTamt=" & CGSTamt & ",Taxable3=" & Taxable3 & ",Tax3=" & Tax3 & " WHERE Cno=?"
                CurrCmd.Parameters.Clear()
                AddParam(xControlNo)
                AddParam(cVType)
                AddParam(txtVoucherNo.Text)
                AddParam(FinYear)
                AddParam(txtCsCode.Text)
                AddParam(Paymd)
                AddParam(CompCode)
                AddParam(txtRemark.Text)
                AddParam(txtVoucherNo.Text)
                AddParam(xControlNo)
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Making,Cn_Others,Cn_Se,Cn_Net,Cn_Amtpay,Cn_Paymd,Cn_Canc,COMPANY_CODE,Cn_Narr) VALUES (?,'" & CurrDate & "',?,?,'" & vDate & "', ?,?," & Val(txtGross.Text) & "," & Val(txtMakingCharge.Text) & "," & Val(txtOthers.Text) & "," & Val(txtRoundOff.Text) & "," & Val(txtInvAmt.Text) & "," & Val(txtPaidAmt.Text) & ",?,'N',?,?)"
                CurrCmd.Parameters.Clear()
                AddParam(xControlNo)
                AddParam(cVType)
                AddParam(txtVoucherNo.Text)
                AddParam(FinYear)
                AddParam(txtCsCode.Text)
                AddParam(Paymd)
                AddParam(CompCode)
                AddParam(txtRemark.Text)
            End If
            ' The reader must be closed before the same connection runs another command.
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            For i = 0 To ItemGrid.Rows.Count - 1
                xCode = ""
                ' Rows without a name are skipped, yet SlNo below still counts grid positions, so
                ' a blank row leaves a gap in the stored numbering.
                If ItemGrid.Item(0, i).Value = "" Then Continue For

                ArtName = ItemGrid.Item(0, i).Value
                Unit = ItemGrid.Item(1, i).Value
                ' Narration is upper-cased, stripped of line breaks, and replaced by a dash when
                ' shorter than two characters.
                ItemDesc = VB.UCase(ItemGrid.Item(2, i).Value)
                ItemDesc = ItemDesc.Replace(vbCr, "").Replace(vbLf, "")
                If Len(ItemDesc) < 2 Then ItemDesc = "-"
                If ItemDesc = "" Then ItemDesc = "-"
                MetalName = ItemGrid.Item(3, i).Value
                xPcs = Val(ItemGrid.Item(4, i).Value)
                Qty = Val(ItemGrid.Item(5, i).Value)   'Qty
                Purity = Val(ItemGrid.Item(6, i).Value)
                xAlloy = Val(ItemGrid.Item(7, i).Value)
                Rate = Val(ItemGrid.Item(8, i).Value)  'xRate
                ' As in CalculateTotals, the divisor is converted without Val, so a non-numeric
                ' value aborts the save and rolls it back.
                DivBy = ItemGrid.Item(9, i).Value
                xStoneName = ItemGrid.Item(10, i).Value
                xStnWt = Val(ItemGrid.Item(11, i).Value)
                xStnRate = Val(ItemGrid.Item(12, i).Value)
                If xStoneName = "" Then xStoneName = "-" Else xStoneName = VB.UCase(xStoneName)
                Making = Val(ItemGrid.Item(13, i).Value)
                MakingPer = ItemGrid.Item(14, i).Value
                ' Tax is stored as zero on every line, whatever tax percent the grid holds.
                Tax = 0
                ' Pure weight is taken from column 16 as CalculateTotals left it.
                xPureWt = Val(ItemGrid.Item(16, i).Value)
                xCode = ItemGrid.Item(18, i).Value
                xHsnCode = ItemGrid.Item(19, i).Value
                SlNo = i + 1

                ' Lines with zero weight are neither stored nor applied to stock.
                If Qty <> 0 Then
                    If cVType = "SAMPLE ISSUE" Then
                        ' An issue line stores pieces, weight and pure weight in the issue columns
                        ' and zeros in the receive columns. The twelve parameters follow the ?
                        ' order from Company_Code through Tr_HSNCode.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QIss,Tr_WIss,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_IGST,Tr_Dis,Tr_RatePer,MakingPer,Tr_WRec,Tr_QRec,Tr_PureWRec,Tr_PureWIss,SlNo,StoneWt,StoneRate,StonePurity,StoneName,Tr_Nrr,Tr_HSNCode) VALUES (?,?,'" & CurrDate & "',?, ?,?,'" & vDate & "',?,?, ?, " & xPcs & ", " & Qty & ", " & Purity & ", " & xAlloy & ", " & Rate & "," & Making & ", " & Tax & ",'0', " & DivBy & ", ?, " & 0 & ", " & 0 & "," & 0 & "," & xPureWt & "," & i + 1 & ", " & xStnWt & ", " & xStnRate & "," & 0 & ",?,?,?) "
                        CurrCmd.Parameters.Clear()
                        AddParam(CompCode)
                        AddParam(xControlNo)
                        AddParam(cVType)
                        AddParam(txtCsCode.Text)
                        AddParam(txtVoucherNo.Text)
                        AddParam(xCode)
                        AddParam(Unit)
                        AddParam(MetalName)
                        AddParam(MakingPer)
                        AddParam(xStoneName)
                        AddParam(ItemDesc)
                        AddParam(xHsnCode)
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()

                        CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code=? "
                        CurrCmd.Parameters.Clear()
                        AddParam(xCode)
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader
                        If (CurrDr.HasRows = True) Then
                            CurrDr.Read()
                            ' An issue lowers weight and pure weight, rounded to two places, and
                            ' stone weight, rounded to four. For the 5 g example, balances of 100,
                            ' 50 pure and 3 stone become 95, 45.32 and 2.5. An item missing from
                            ' Item_Mas keeps its line but changes no balance.
                            Dim WOBal As Double = System.Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) - Qty, 2)
                            Dim PureWBal As Double = System.Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) - xPureWt, 2)
                            xGemBal = System.Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) - xStnWt, 4)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_WBal=" & WOBal & ",Itm_PureWt=" & PureWBal & ",Itm_GemBal=" & xGemBal & " WHERE Itm_Code=? "
                            CurrCmd.Parameters.Clear()
                            AddParam(xCode)
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                    ''/////Sample Receive////
                    If cVType = "SAMPLE RECEIVE" Then
                        ' A receive line uses the receive columns. Tr_PureWIss is stored as zero,
                        ' and the issue quantity columns are left out.
                        CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Itm_Pack,Tr_Metal,Tr_QRec,Tr_Wrec,Tr_Purity,Tr_Wstg,Tr_TrdCp,Making_Charges,Tr_IGST,Tr_Dis,Tr_RatePer,MakingPer,Tr_PureWRec,Tr_PureWIss,SlNo,StoneWt,StoneRate,StonePurity,StoneName,Tr_Nrr,Tr_HSNCode) VALUES (?,?,'" & CurrDate & "',?, ?,?,'" & vDate & "',?,?, ?, " & xPcs & ", " & Qty & ", " & Purity & ", " & xAlloy & ", " & Rate & "," & Making & ", " & Tax & ",'0', " & DivBy & ", ?," & xPureWt & "," & 0 & "," & i + 1 & ", " & xStnWt & ", " & xStnRate & "," & 0 & ",?,?,?) "
                        CurrCmd.Parameters.Clear()
                        AddParam(CompCode)
                        AddParam(xControlNo)
                        AddParam(cVType)
                        AddParam(txtCsCode.Text)
                        AddParam(txtVoucherNo.Text)
                        AddParam(xCode)
                        AddParam(Unit)
                        AddParam(MetalName)
                        AddParam(MakingPer)
                        AddParam(xStoneName)
                        AddParam(ItemDesc)
                        AddParam(xHsnCode)
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()

                        CurrCmd.CommandText = "Select * FROM  Item_Mas Where Itm_Code=? "
                        CurrCmd.Parameters.Clear()
                        AddParam(xCode)
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                        CurrDr = CurrCmd.ExecuteReader
                        If (CurrDr.HasRows = True) Then
                            CurrDr.Read()
                            ' A receive raises the same three balances by the line's amounts.
                            Dim WOBal As Double = System.Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) + Qty, 2)
                            Dim PureWBal As Double = System.Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) + xPureWt, 2)
                            xGemBal = System.Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) + xStnWt, 4)
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd.CommandText = "UPDATE Item_Mas SET Itm_WBal=" & WOBal & ",Itm_PureWt=" & PureWBal & ",Itm_GemBal=" & xGemBal & " WHERE Itm_Code=? "
                            CurrCmd.Parameters.Clear()
                            AddParam(xCode)
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                If (CurrDr.IsClosed = False) Then CurrDr.Close()
            Next i
            ' Flag 3 blocks a second save of the same voucher until Add or Edit changes it.
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The SAMPLE RECEVING has been saved.")
            CurrConn.Close()
        Catch ex As Exception
            ' Rolling back also restores anything DeleteEntries removed or reversed earlier in
            ' this save.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removing a row affects only ItemGrid. DeleteGrid still holds the loaded line, so re-saving
    ''' reverses its stored stock effect and does not write the line back.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If ItemGrid.CurrentRow Is Nothing Then Exit Sub
        ItemGrid.Rows.Remove(ItemGrid.CurrentRow)
        Call CalculateTotals()
    End Sub

    ''' <summary>
    ''' Flag 2 makes the next save delete and reverse the stored entries for the current control
    ''' number before writing the voucher again.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        txtCsCode.Focus()
        cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' This handler begins no transaction of its own, so each delete and balance update takes
    ''' effect as it executes. The screen keeps showing the deleted voucher afterwards.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If (MessageBox.Show("Are you sure. Want to delete the bill ?", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes) Then
            Try
                Call DeleteEntries()
                MessageBox.Show("Records Delete!")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the lowest-numbered voucher of this type and year, handing its number and party to
    ''' MoveFields. With no vouchers, the boxes keep their values and MoveFields tries those.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY VchrNo", CurrConn)
        AddParam(cVType)
        AddParam(FinYear)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        Call MoveFields()
        txtVoucherNo.Focus()

    End Sub

    ''' <summary>
    ''' Steps one number down and opens it. The party comes from the matching header; when there is
    ''' none, the previous party stays in the box and MoveFields finds nothing. From 000001 the step
    ''' goes to 000000.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
        txtVoucherNo.Text = VB.Right("000000" & Trim(txtVoucherNo.Text), 6)
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And VchrNo=?", CurrConn)
        AddParam(cVType)
        AddParam(FinYear)
        AddParam(txtVoucherNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        Call MoveFields()
    End Sub

    ''' <summary>
    ''' Steps one number up with the same lookup. A number that does not exist yet is not skipped;
    ''' it simply shows no lines.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
        txtVoucherNo.Text = VB.Right("000000" & Trim(txtVoucherNo.Text), 6)
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And VchrNo=?", CurrConn)
        AddParam(cVType)
        AddParam(FinYear)
        AddParam(txtVoucherNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        Call MoveFields()
    End Sub

    ''' <summary>
    ''' Opens the highest-numbered voucher of this type and year, the descending counterpart of the
    ''' Top button.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY VchrNo Desc", CurrConn)
        AddParam(cVType)
        AddParam(FinYear)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        Call MoveFields()
        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' Keeps the text box showing the picker's date as day/month/year.
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Enter checks the typed date through ConvertDate, whose results are read from the globals
    ''' ReturnDate and xValidDate. A valid date moves the picker; an invalid one keeps focus here.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If (e.KeyChar = Chr(13)) Then
            Call ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If

            ' The grid is then made to end with an empty row, and the cursor is put in that row's
            ' first column, ready for an item.
            If ItemGrid.RowCount = 0 Then ItemGrid.Rows.Add()
            ItemGrid.Focus()
            Try
                ' If checking the last row throws, a row is added anyway.
                If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then ItemGrid.Rows.Add()
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try
            ItemGrid.CurrentCell = ItemGrid.Item(0, ItemGrid.Rows.Count - 1)
            ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Enter with an empty code opens masParty modally with FilterCode 777 and ProcedureName PHELP
    ''' set. It then reads the chosen code back from LCode and resets FilterCode.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If (e.KeyChar = Chr(13)) Then

            If txtCsCode.Text = "" Then
                FilterCode = "777"
                ProcedureName = "PHELP"
                Using frm As New masParty()
                    frm.ShowDialog()
                End Using
                txtCsCode.Text = LCode
                FilterCode = ""
            End If

            ' This is the same group 777 check that save makes; on success focus moves on to the
            ' date.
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
    ''' Fills the party boxes, LCode and LName from Party_Mas and sets xGrpCode. When the code is
    ''' unknown, xGrpCode is emptied and a message is shown, so callers then also show their own
    ''' group message.
    ''' </summary>
    Private Sub GetParty()
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        AddParam(txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If (CurrDr.HasRows = True) Then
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
            xGrpCode = ""
            CurrDr.Close()
            MsgBox("No Customer available.")
            txtCsCode.Focus()
            Exit Sub
        End If
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' cRow and cCol drive every other grid handler and helper, which act on the current cell
    ''' rather than on event arguments.
    ''' </summary>
    Private Sub ItemGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Enter in the item column picks an item through masItem when the name is blank, then fills
    ''' the row through FillItemInGrid using the global ICode. Enter in columns 4, 8 and 14 onwards
    ''' resets the divisor to a fixed 10, 1000 or 1 by metal, which overwrites any divisor
    ''' GetMetalRate loaded.
    ''' </summary>
    Private Sub ItemGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemGrid.KeyPress
        If (e.KeyChar = Chr(13)) Then
            If cCol = 1 Then
                NotSelected = True
                If Trim(ItemGrid.Item(0, cRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using frm As New masItem()
                        frm.ShowDialog()
                    End Using
                    ItemGrid.Item(0, cRow).Value = IName : ItemGrid.Item(15, cRow).Value = ICode
                End If
                FillItemInGrid(ICode)
                ProcedureName = ""
            End If
            If cCol = 3 Then
                MetalName = ItemGrid.Item(3, cRow).Value
            End If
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
            ' From column 14 on, Enter finishes the line. Totals are recomputed, an empty row is
            ' appended if the last row is filled, and the cursor moves to the first column of the
            ' next row.
            If cCol >= 14 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
                Call CalculateTotals()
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
    ''' Runs for every key released in the grid, not only Enter, and repeats the column rules of the
    ''' KeyPress handler. All exceptions are swallowed.
    ''' </summary>
    Private Sub ItemGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyUp
        Try
            ' Delete in the name column blanks the name and pack, so CalculateTotals, CheckEntery
            ' and save all skip the row.
            If e.KeyData = Keys.Delete And cCol = 0 Then
                ItemGrid.Item(0, cRow).Value = ""
                ItemGrid.Item(1, cRow).Value = ""
            End If

            If cCol = 3 Then
                MetalName = ItemGrid.Item(3, cRow).Value
            End If
            If cCol = 4 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
                ' Daily and karat rates are fetched only for a new voucher, so editing a stored
                ' one keeps its saved rates.
                If Flag = 1 Then
                    Call GetMetalRate()
                    Call GetKaratRate()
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
            If cCol >= 14 Then
                MetalName = ItemGrid.Item(3, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
                Call CalculateTotals()
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then ItemGrid.Rows.Add()
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid.Item(0, cRow + 1)
            End If
            ' Home sets cCol to 0 at once, so the next handler treats the first column as current.
            If e.KeyData = Keys.Home Then cCol = 0
        Catch ex As Exception
        End Try
    End Sub

End Class
