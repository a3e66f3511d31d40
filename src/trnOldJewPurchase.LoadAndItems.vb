' Runs a data-entry form for old-purchase vouchers. On load it lays out the form and starts a new
' voucher, numbered one past the highest stored for this voucher type and financial year. Pressing
' Enter in the voucher number field looks that number up in Print_File, fills the header fields,
' loads its rows into ItemGrid and mirrors key columns into DeleteGrid. Item codes typed into the
' grid are resolved against Item_Mas, and CalculateTotals recomputes line values and the totals
' shown. Every query reuses the shared CurrConn, CurrCmd and CurrDr.
Imports System.Data.OleDb
Imports JalriVia.MainModule

Partial Public Class trnOldJewPurchase
    Inherits System.Windows.Forms.Form

    Private Sub trnOldJewPurchase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Every Print_File and Consolidate_Trn lookup below filters on cVType, so it must be set
        ' before cmdAdd_Click runs GetVchrNo.
        cVType = "OLD PURCHASE"
        If ScreenResOK = True Then
            Center_Form()
        Else
            ' When ScreenResOK is False the panel is not centred; instead the form scrolls and
            ' resizes itself to fit its contents.
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' Calling the Add handler directly starts the form in new-voucher mode with a fresh
        ' number.
        cmdAdd_Click(sender, e)
        ' Blank rows are then added only in code, by the date field's Enter handler.
        ItemGrid.AllowUserToAddRows = False
    End Sub
    Sub Center_Form()
        Dim a As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height excludes the bottom 15% of the working area; for example, 1000 pixels
        ' gives 850, and the panel is centred within that band.
        Dim b As Integer = (Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height) * (15 / 100))
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (a - Panel1.Width) / 2
        Panel1.Top = (b - Panel1.Height) / 2
    End Sub
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ClearFields()
        ' ClearFields empties txtVoucherNo, so GetVchrNo must run after it to put the new number
        ' back.
        GetVchrNo()
        ItemGrid.Rows.Clear()
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        txtVoucherNo.Focus()
        ' Flag 1 marks a new voucher; MoveFields sets it to 2 when an existing voucher is loaded.
        Flag = 1
        cmdSave.Enabled = True
    End Sub
    Private Sub ClearFields()
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtGross.Clear()
    End Sub
    Private Sub GetVchrNo()
        Try
            x = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' Max always returns a single row, holding NULL when no voucher of this type and year
            ' exists yet.
            CurrCmd = New OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType=? And Fin_Yr=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("VType", "" & cVType)
            CurrCmd.Parameters.AddWithValue("Fin_Yr", "" & FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                Do While (CurrDr.Read = True)
                    Try
                        ' A NULL maximum becomes 0, so the first voucher of a year is numbered 1.
                        x = (IIf(IsDBNull(CurrDr("id")) = False, CurrDr("id"), 0))
                    Catch ex As Exception
                        x = 0
                    End Try
                Loop
                CurrDr.Close()
            End If
            x += 1
            txtVoucherNo.Text = x.ToString()
            ' The number is left-padded to six characters; for example, a maximum of 41 gives 42
            ' and then "000042".
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        Catch ex As Exception
            MessageBox.Show(("" & (ex.Message + " Error in GetVchrNo.")))
        End Try
    End Sub
    Private Sub txtVoucherNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If (e.KeyChar = ChrW(Keys.Return)) Then
            MoveFields()
            txtCsCode.Focus()
        End If
    End Sub
    Private Sub MoveFields()
        ' The number is padded the same way as in GetVchrNo, so that typing "42" matches the
        ' stored "000042".
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Vchrno=? And Vtype=? And Fin_Yr=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("Vchrno", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("Vtype", "" & cVType)
        CurrCmd.Parameters.AddWithValue("Fin_Yr", "" & FinYear)
        CurrDr = CurrCmd.ExecuteReader
        ' When the voucher exists, its header is loaded and Save is disabled; otherwise the fields
        ' keep whatever they held.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Flag = 2
            xControlNo = CurrDr("Cno").ToString

            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            dtpVoucherDate.Value = DateValue(CurrDr("Vchrdt"))
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtGross.Text = CurrDr("Cn_NET").ToString
            cmdSave.Enabled = False
        End If
        CurrDr.Close()
        ' This runs even when no header row was found, in which case both grids end up empty.
        FillGridItems()
    End Sub
    Private Sub FillGridItems()
        i = 0
        ItemGrid.Rows.Clear()
        DeleteGrid.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Rows come back in SLNO order, and the shared counter i gives the index of each newly
        ' added grid row.
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Vchrno=? And Vtype=? And Fin_Yr=? ORDER BY SLNO", CurrConn)
        CurrCmd.Parameters.AddWithValue("Vchrno", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("Vtype", "" & cVType)
        CurrCmd.Parameters.AddWithValue("Fin_Yr", "" & FinYear)
        CurrDr = CurrCmd.ExecuteReader

        Do While CurrDr.Read()
            ItemGrid.Rows.Add()
            ItemGrid.Item(0, i).Value = CurrDr("Itm_Name").ToString
            ItemGrid.Item(1, i).Value = CurrDr("Itm_Pack").ToString
            ItemGrid.Item(2, i).Value = CurrDr("Tr_Metal").ToString
            ItemGrid.Item(3, i).Value = CurrDr("Tr_Qrec").ToString
            ItemGrid.Item(4, i).Value = CurrDr("Tr_Wrec").ToString
            ItemGrid.Item(5, i).Value = CurrDr("Tr_Purity").ToString
            ItemGrid.Item(6, i).Value = CurrDr("Tr_Wstg").ToString
            ItemGrid.Item(7, i).Value = CurrDr("Tr_TrdCp").ToString
            ItemGrid.Item(8, i).Value = CurrDr("Tr_RatePer").ToString
            ItemGrid.Item(9, i).Value = CurrDr("Tr_PureWRec").ToString
            ' Column 10, the line total, is left empty here and is filled by CalculateTotals
            ' below.
            ItemGrid.Item(11, i).Value = CurrDr("Itm_Code").ToString
            ' DeleteGrid keeps each loaded row's code, pieces, weight, pure weight and SrlNo at the
            ' same index as ItemGrid.
            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, i).Value = CurrDr("Itm_Code").ToString
            DeleteGrid.Item(1, i).Value = CurrDr("Tr_Qrec").ToString
            DeleteGrid.Item(2, i).Value = CurrDr("Tr_Wrec").ToString
            DeleteGrid.Item(3, i).Value = CurrDr("Tr_PureWRec").ToString
            DeleteGrid.Item(4, i).Value = CurrDr("SrlNo").ToString
            i = i + 1
        Loop
        CurrDr.Close()
        CalculateTotals()
    End Sub
    Private Sub dtpVoucherDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub txtVoucherDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If (e.KeyChar = ChrW(Keys.Return)) Then
            ' ConvertDate reads the typed text and sets ReturnDate and xValidDate, which the next
            ' lines depend on.
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            If (ItemGrid.RowCount = 0) Then ItemGrid.Rows.Add()
            ItemGrid.Focus()
            Try
                ' A new row is added only if the last row already has content in column 0, so at
                ' most one blank entry row exists at a time; if reading that cell throws, a row is
                ' added anyway.
                If (ItemGrid.Item(0, (ItemGrid.RowCount - 1)).Value <> "") Then ItemGrid.Rows.Add()
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try
            ItemGrid.CurrentCell = ItemGrid(0, (ItemGrid.Rows.Count - 1))
            ItemGrid.Rows((ItemGrid.Rows.Count - 1)).Cells(0).Selected = True
        End If
    End Sub
    Private Sub ItemDetail()
        Try
            ' Only an entry made while cCol is 1 and column 0 of row cRow is non-empty is treated
            ' as an item code; any error in the lookup is silently ignored.
            If ((cCol = 1) And (ItemGrid.Item(0, cRow).Value <> "")) Then
                ICode = ItemGrid.Item(0, cRow).Value
                FillItemInGrid(ICode)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' On a match, the code typed in column 0 is replaced by the item name, the code moves to
    ''' column 11, rate-per is set to 1, and the cursor moves to column 2. For an unknown code, cCol
    ''' is reset to 0 and the selection is left unchanged.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("Itm_Code", ColItemCode)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ItemGrid.Item(0, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Name")) = False, CurrDr("Itm_Name"), "-")
            ItemGrid.Item(1, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Pack")) = False, CurrDr("Itm_Pack"), "-")
            ItemGrid.Item(8, cRow).Value = 1
            ItemGrid.Item(11, cRow).Value = IIf(IsDBNull(CurrDr("Itm_Code")) = False, CurrDr("Itm_Code"), "-")
            cCol = 2
            CurrDr.Close()
        Else
            CurrDr.Close()
            cCol = 0
            Exit Sub
        End If
        ItemGrid.CurrentCell = ItemGrid(cCol, cRow)
        ItemGrid.Rows(cRow).Cells(cCol).Selected = True
    End Sub
    Private Sub CalculateTotals()
        ' Worked GOLD example: rate 6000, purity 91.6, wastage 2, weight 10 and rate-per 1 give an
        ' effective rate of 6000 × 93.6 / 100 = 5616, a line amount of 56160 and a pure weight of
        ' 9.36.
        Dim Qty, xRate, Making, xRatePer, TotAmt, MakingAmt, xTot, xPurity, xWstg, xPureQty As Double
        Dim tItems, tPcs, Pcs As Integer
        Dim xLineAmt As Object
        Dim xCode As String
        tGross = 0
        tTax = 0
        tMaking = 0
        i = 0

        Try
            For i = 0 To (ItemGrid.Rows.Count - 1)
                xCode = ""
                ' Rows whose column 0 is empty are skipped entirely and are not counted as items.
                If (ItemGrid.Item(0, i).Value = "") Then GoTo GoNext
                tItems = tItems + 1
                MetalName = ItemGrid.Item(2, i).Value
                Pcs = Val(ItemGrid.Item(3, i).Value)
                Qty = Val(ItemGrid.Item(4, i).Value)
                xPurity = Val(ItemGrid.Item(5, i).Value)
                xWstg = Val(ItemGrid.Item(6, i).Value)
                xRate = Val(ItemGrid.Item(7, i).Value)
                ' Rate-per is taken as it stands, without Val, because it serves as the divisor
                ' for GOLD and SILVER lines.
                xRatePer = ItemGrid.Item(8, i).Value
                xCode = ItemGrid.Item(11, i).Value

                If (MetalName = "GOLD") Then
                    xRate = xRate * (xPurity + xWstg) / 100
                    xLineAmt = System.Math.Round(((xRate * Qty) / xRatePer), 2)
                ElseIf (MetalName = "SILVER") Then
                    xLineAmt = System.Math.Round(((xRate * Qty) / xRatePer), 2)
                Else
                    ' Any other metal is priced as rate × weight, ignoring rate-per.
                    xLineAmt = System.Math.Round((xRate * Qty), 2)
                End If

                ' Pure weight always uses purity plus wastage, whatever the metal.
                xPureQty = (Qty * (xPurity + xWstg)) / 100
                TotAmt = TotAmt + xLineAmt
                MakingAmt = System.Math.Round(((xLineAmt * Making) / 100), 2)
                tPcs = tPcs + Pcs
                tGross = tGross + xLineAmt

                ' Rows without an item code still add to the totals, but their pure weight and
                ' line total columns are not written.
                If (xCode <> "") Then
                    ItemGrid.Item(9, i).Value = System.Math.Round(xPureQty, 2).ToString
                    ItemGrid.Item(10, i).Value = System.Math.Round((xLineAmt + xTot + MakingAmt), 2).ToString
                End If
GoNext:
            Next
            ' These totals are recomputed from the whole grid on each call, so they always match
            ' the current rows.
            txtItems.Text = tItems.ToString
            txtPcs.Text = tPcs
            txtGross.Text = tGross
        Catch ex As Exception
            MessageBox.Show(ex.Message + "  Calculate Totals")
        End Try
    End Sub
End Class
