' Sets up an opening-stock voucher form: on load it reads company setup flags, starts a new
' voucher, and lets the user recall a stored voucher by number to show its item lines. Load reads
' Setup_Box into shared flags, then calls cmdAdd_Click, which clears the fields and proposes the
' next number from Consolidate_Trn. Enter on the voucher number runs MoveFields, which loads the
' header from Print_File and then FillGridItems, which fills ItemGrid and a parallel DeleteGrid
' and calls CalculateTotals. Every query shares CurrConn, CurrCmd and CurrDr, so each reader is
' closed before the next command runs.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class trnOpeningStock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The voucher type is set first because GetVchrNo, MoveFields and FillGridItems all filter on
    ''' cVType.
    ''' </summary>
    Private Sub trnOpeningStock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cVType = "OPENING STOCK"
        ' When ScreenResOK is false, the form scrolls and sizes to its content instead of being
        ' maximized with the panel centered.
        If ScreenResOK = True Then
            Center_Form()
        Else
            AutoScroll = True
            AutoSize = True
            AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Only the first matching setup row is read; if there is none, the flags keep their
        ' current values and the defaults below apply.
        CurrCmd = New OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            PicGSTManual = CurrDr("PurcGSTManual").ToString
            ApplyTounch = CurrDr("ApplyTounchGoldSale").ToString
            CalFormula = CurrDr("PurchaseFormula").ToString
        End If
        CurrDr.Close()

        ' An empty tounch flag becomes "Y", so CalculateTotals applies purity and wastage unless
        ' setup says otherwise.
        If ApplyTounch = "" Then ApplyTounch = "Y"
        ' A formula of 0 becomes 1, the branch in CalculateTotals that divides by the rate-per
        ' quantity.
        If CalFormula = 0 Then CalFormula = 1
        ' Starts in new-voucher mode, so a proposed number and today's date are ready when the
        ' form opens.
        cmdAdd_Click(sender, e)
        ItemGrid.AllowUserToAddRows = False
    End Sub
    Public Sub Center_Form()
        Dim Wid, Hgt As Integer
        Wid = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The height leaves out 15 percent of the working area, so the panel sits above true
        ' centre; a height of 1000 gives 850, and a 600-high panel gets Top 125.
        Hgt = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (Wid - Panel1.Width) / 2
        Panel1.Top = (Hgt - Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Flag 1 marks new entry; MoveFields sets Flag 2 when a stored voucher is found.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ClearFields()
        GetVchrNo()
        ItemGrid.Rows.Clear()
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        cmdSave.Enabled = True
        txtVoucherNo.Focus()
        Flag = 1
    End Sub
    Private Sub ClearFields()
        ' Clearing xControlNo stops a new voucher from carrying the control number of one loaded
        ' earlier.
        xControlNo = ""
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtGross.Clear()
    End Sub
    ''' <summary>
    ''' The next number is the highest VchrNo for this voucher type and financial year plus one,
    ''' zero-padded to six digits: a maximum of 41 gives "000042", and no vouchers gives "000001".
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            x = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType=? And Fin_Yr=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", If(cVType, ""))
            CurrCmd.Parameters.AddWithValue("?", If(FinYear, ""))
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                While CurrDr.Read
                    Try
                        ' A null maximum (no matching vouchers) or a value that fails to convert
                        ' counts as 0.
                        x = IIf(IsDBNull(CurrDr("id")) = False, CurrDr("id"), 0)
                    Catch
                        x = 0
                    End Try
                End While
                CurrDr.Close()
            End If
            x = x + 1
            txtVoucherNo.Text = x.ToString
            ' Prefixing six zeros and keeping the rightmost six characters gives a fixed-width
            ' number.
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub

    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then
            MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub
    Private Sub MoveFields()
        ' The typed number is padded the same way as in GetVchrNo, so "42" matches a stored
        ' "000042".
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Vchrno=? And Vtype=? And Fin_Yr=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("?", If(cVType, ""))
        CurrCmd.Parameters.AddWithValue("?", If(FinYear, ""))
        CurrDr = CurrCmd.ExecuteReader
        ' A found voucher switches the form to view mode: Flag 2, header fields filled and Save
        ' disabled.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Flag = 2
            xControlNo = CurrDr("Cno").ToString
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            ' Setting the picker raises its ValueChanged handler, which writes the same date back
            ' into txtVoucherDate.
            dtpVoucherDate.Value = DateValue(CurrDr("Vchrdt"))
            txtCsCode.Text = "OS"
            txtGross.Text = CurrDr("Cn_NET").ToString
            cmdSave.Enabled = False
        End If
        CurrDr.Close()
        ' The grid is reloaded whether or not a header was found; for an unknown number it ends up
        ' empty and the totals become zero.
        FillGridItems()
    End Sub
    Private Sub FillGridItems()
        ' One shared index i keeps ItemGrid and DeleteGrid aligned, so row n in each comes from
        ' the same stored line.
        i = 0
        ItemGrid.Rows.Clear()
        DeleteGrid.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Vchrno=? And Vtype=? And Fin_Yr=? ORDER BY SLNO", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("?", If(cVType, ""))
        CurrCmd.Parameters.AddWithValue("?", If(FinYear, ""))
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            ItemGrid.Rows.Add()
            ItemGrid(0, i).Value = CurrDr("Itm_Name").ToString
            ItemGrid(1, i).Value = CurrDr("Itm_Pack").ToString
            ItemGrid(2, i).Value = CurrDr("Tr_Metal").ToString
            ItemGrid(3, i).Value = CurrDr("Tr_Qrec").ToString
            ItemGrid(4, i).Value = CurrDr("Tr_Wrec").ToString
            ItemGrid(5, i).Value = CurrDr("Tr_Purity").ToString
            ItemGrid(6, i).Value = CurrDr("Tr_Wstg").ToString
            ItemGrid(7, i).Value = CurrDr("Tr_TrdCp").ToString
            ItemGrid(8, i).Value = CurrDr("Tr_RatePer").ToString
            ItemGrid(9, i).Value = CurrDr("Tr_PureWRec").ToString
            ' Columns 9 and 10 are filled by CalculateTotals, which overwrites column 9 with its
            ' own pure-weight figure.
            ItemGrid(11, i).Value = CurrDr("Itm_Code").ToString

            ' DeleteGrid keeps each line's code, quantity, weights and serial number as loaded,
            ' apart from any edits made in ItemGrid.
            DeleteGrid.Rows.Add()
            DeleteGrid(0, i).Value = CurrDr("Itm_Code").ToString
            DeleteGrid(1, i).Value = CurrDr("Tr_Qrec").ToString
            DeleteGrid(2, i).Value = CurrDr("Tr_Wrec").ToString
            DeleteGrid(3, i).Value = CurrDr("Tr_PureWRec").ToString
            DeleteGrid(4, i).Value = CurrDr("SlNo").ToString
            i = i + 1
        End While
        CurrDr.Close()
        CalculateTotals()
    End Sub
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate sets ReturnDate and xValidDate; if the date is invalid, focus stays on
            ' the date box and no grid row is added.
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If

            ' Check for Item 1.. Or None...
            If ItemGrid.RowCount = 0 Then
                ItemGrid.Rows.Add()
            End If

            ItemGrid.Focus()
            Try
                ' A blank row is added only when the last row already has an item name, so at most
                ' one empty row trails; if the check throws, a row is added anyway.
                If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                    ItemGrid.Rows.Add()
                End If
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try

            ' Puts the cursor in the first column of the last row, ready for an item code.
            ItemGrid.CurrentCell = ItemGrid.Item(0, ItemGrid.Rows.Count - 1)
            ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True
        End If
    End Sub
    Private Sub ItemDetail()
        Try
            ' The code typed in column 0 of the current row is looked up only while the current
            ' column is 1.
            If cCol = 1 And ItemGrid.Item(0, cRow).Value <> "" Then
                ICode = ItemGrid.Item(0, cRow).Value
                FillItemInGrid(ICode)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in ItemDetail.")
        End Try
    End Sub

    Private Sub FillItemInGrid(ByVal ColItemCode As String)

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Detail WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(ColItemCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ' The code in column 0 is replaced by the item name; nulls become "-", or "OTHERS" for
            ' the category, and the code itself is kept in column 11.
            ItemGrid.Item(0, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Name")) = False, CurrDr("Itm_Name"), "-")
            ItemGrid.Item(1, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Pack")) = False, CurrDr("Itm_Pack"), "-")
            ItemGrid.Item(2, cRow).Value = IIf(IsDBNull(CurrDr("Cat_Name")) = False, CurrDr("Cat_Name"), "OTHERS")
            ' Rate-per defaults to 1, so formula 1 divides by one until a rate lookup changes it.
            ItemGrid.Item(8, cRow).Value = 1
            ItemGrid.Item(11, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Code")) = False, CurrDr("Itm_Code"), "-")
            CurrDr.Close()
            ' On a match the cursor moves to column 2; when the code is not found, cCol is reset
            ' to 0 and the cursor stays where it is.
            cCol = 2
        Else
            CurrDr.Close()
            cCol = 0
            Exit Sub
        End If
        ItemGrid.CurrentCell = ItemGrid.Item(cCol, cRow)
        ItemGrid.Rows(cRow).Cells(cCol).Selected = True
    End Sub
    Private Sub CalculateTotals()
        Dim xGross As Double
        Dim xTax As Double
        Dim xMaking As Double
        tGross = 0
        tTax = 0
        tMaking = 0

        i = 0
        ' Fill Grid Data here.
        Try
            Dim xItems, xQty As Integer
            Dim xItemQty As Integer
            Dim xWstg, xRate, xNetRec, xRatePer As Double
            Dim tPurity As Double
            Dim xUnitValue As Object
            Dim xValue As Double
            Dim xRowPureWt As Double
            Dim xWithDisc As Double
            Dim xVatPer As Double
            Dim xVatAmt As Double
            Dim xMakingValue As Double
            Dim xItemCode As String
            Dim xNetAmt As Double
            While i <= ItemGrid.Rows.Count - 1
                xItemCode = ""
                ' Rows with no name are skipped, and i has to advance before Continue or the loop
                ' would never end.
                If ItemGrid.Item(0, i).Value = "" Then i = i + 1 : Continue While
                xItems = xItems + 1

                MetalName = ItemGrid.Item(2, i).Value
                xQty = Val(ItemGrid.Item(3, i).Value)
                xNetRec = Val(ItemGrid.Item(4, i).Value)
                tPurity = Val(ItemGrid.Item(5, i).Value)
                xWstg = Val(ItemGrid.Item(6, i).Value)
                xRate = Val(ItemGrid.Item(7, i).Value)
                xRatePer = ItemGrid.Item(8, i).Value
                xItemCode = ItemGrid.Item(11, i).Value

                'Calculation Formula 
                'Formula 1. Standard
                '-- Fix the Wstg > 0 then add wastage % to Recovery.
                '-- Apply Tounch
                If ApplyTounch = "Y" Then
                    ' Tounch example: rate 6000, purity 91.6, wastage 2 gives 6000 × 93.6 / 100 =
                    ' 5616; a purity of 0 leaves the rate unchanged.
                    If tPurity > 0 Then xRate = xRate * (tPurity + xWstg) / 100
                End If
                If ApplyTounch = "Y" Then
                    ' With tounch, 10 g at purity 91.6 and wastage 2 gives a pure weight of 9.36;
                    ' without it, the pure weight is the net weight.
                    xRowPureWt = xNetRec * (tPurity + xWstg) / 100
                Else
                    xRowPureWt = xNetRec
                End If

                If CalFormula = 1 Then
                    ' Formula 1 prices per rate-per unit: rate 5616, weight 10 and rate-per 10
                    ' give 5616.00; any other formula multiplies rate by weight alone.
                    xUnitValue = Math.Round((xRate * xNetRec / xRatePer), 2)
                Else
                    xUnitValue = Math.Round((xRate * xNetRec), 2)
                End If
                xGross = xGross + xUnitValue

                xVatAmt = Math.Round((xUnitValue * xVatPer) / 100, 2)
                xItemQty = xItemQty + xQty
                tGross = tGross + xUnitValue

                ' Pure weight and row amount are written back only for rows whose column 11 holds
                ' an item code.
                If xItemCode <> "" Then
                    ItemGrid.Item(9, i).Value = Math.Round(xRowPureWt, 2).ToString
                    ItemGrid.Item(10, i).Value = Math.Round(xUnitValue + xMakingValue + xVatAmt, 2).ToString
                End If
                i = i + 1
            End While
            txtItems.Text = xItems.ToString
            txtPcs.Text = xItemQty
            txtGross.Text = tGross
        Catch ex As Exception
            MessageBox.Show(ex.Message & "  Calculate Totals")
        End Try
    End Sub

    ''' <summary>
    ''' Rates are read for the picker's date. Gold and silver rows get that day's rate and gram
    ''' unit, and other metals get a rate-per of 1. With no rate row, rate-per falls back to 10 for
    ''' gold, 1000 for silver and 1 for others. MetalName must already be set, as CalculateTotals
    ''' does from each row's metal column.
    ''' </summary>
    Private Sub GetMetalRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM DailyRatesMas WHERE DateValue(Today_date)=?", CurrConn)
        ' Only the date part is passed, as a string, and compared with DateValue of the stored
        ' date so the time of day is ignored.
        CurrCmd.Parameters.AddWithValue("?", CStr(DateValue(dtpVoucherDate.Value)))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            SilverRate = Val(CurrDr("Today_SilverRate").ToString)
            SilverGm = Val(CurrDr("SilverGm").ToString)
            GoldRate = Val(CurrDr("Today_GoldRate").ToString)
            GoldGm = Val(CurrDr("GoldGm").ToString)
            If MetalName = "GOLD" Then
                ItemGrid.Item(7, cRow).Value = GoldRate.ToString
                ItemGrid.Item(8, cRow).Value = GoldGm.ToString
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(7, cRow).Value = SilverRate.ToString
                ItemGrid.Item(8, cRow).Value = SilverGm.ToString
            Else
                ItemGrid.Item(8, cRow).Value = 1
            End If
        Else
            If MetalName = "GOLD" Then
                ItemGrid.Item(8, cRow).Value = 10
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(8, cRow).Value = 1000
            Else
                ItemGrid.Item(8, cRow).Value = 1
            End If
        End If
        CurrDr.Close()
    End Sub
    ''' <summary>
    ''' Loads PurityPer for the current Karat. For gold, it writes GoldRate as last set by
    ''' GetMetalRate into the current row's rate column.
    ''' </summary>
    Private Sub GetKaratRate()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Karat_Mas WHERE Karat_Name=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", Karat)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            PurityPer = Val(CurrDr("Purity_Per").ToString)
        End If
        CurrDr.Close()
        GoldRate = GoldRate
        If MetalName = "GOLD" Then
            ItemGrid.Item(7, cRow).Value = GoldRate.ToString
        End If
    End Sub

#Region "Grid"

    ''' <summary>
    ''' Records the cell position that ItemDetail, FillItemInGrid, GetMetalRate and GetKaratRate use
    ''' as the row and column to read or fill.
    ''' </summary>
    Private Sub ItemGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

#End Region

End Class
