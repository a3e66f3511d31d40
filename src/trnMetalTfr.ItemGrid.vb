' Runs a voucher's item grid: each row is filled from the Item_Mas item record and a chosen batch,
' priced against the day's metal rate, and summed into the item, piece and gross totals boxes.
' CellEnter stores the current cell in cRow and cCol, and the Enter and key-up handlers branch on
' that column. Column 1 looks up the item, column 3 sets the rate quote weight, column 7 derives
' pure weight, and column 10 or beyond recalculates totals and opens the next row. FillItemInGrid
' and GetMetalRate share the CurrConn connection, command and reader, and open the connection
' first if it is closed.
Partial Public Class trnMetalTfr
    Inherits System.Windows.Forms.Form

    Friend WithEvents ItemGrid As JalriVia.DGVControl
    Friend WithEvents txtPcs As System.Windows.Forms.TextBox
    Friend WithEvents txtItems As System.Windows.Forms.TextBox
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtGross As System.Windows.Forms.TextBox

    ''' <summary>
    ''' When Flag is 1, column 3 pulls the day's rates through GetMetalRate, and finishing a row may
    ''' use the quote weights read from that day's rate row.
    ''' </summary>
    Dim Flag As Integer
    Dim x As Integer
    ''' <summary>
    ''' cRow and cCol track the grid cell being worked on; CellEnter sets them, and FillItemInGrid
    ''' and the Home key also rewrite cCol.
    ''' </summary>
    Dim cRow, cCol, i As Integer
    Dim PerPcWt As Double
    ''' <summary>
    ''' Running totals; CalculateTotals zeroes them and then rebuilds them from every non-blank row.
    ''' </summary>
    Dim tGross, tTax, tDisc As Double
    Dim GoldRate, SilverRate As Double
    ''' <summary>
    ''' Quote weights from the day's rate row; GetMetalRate zeroes them when no row exists for the
    ''' date, so finishing a row then falls back to 10 or 1000.
    ''' </summary>
    Dim GoldGm, SilverGm As Double
    Dim tMaking As Double
    Dim MetalName, Unit As String
    ''' <summary>
    ''' Per-row working values that CalculateTotals overwrites for each row it reads.
    ''' </summary>
    Dim xCp, xPureWt, xAlloy As Double
    Dim xBtId As String

    Private Sub txtCsPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsPhone.KeyPress
        ' Enter here moves focus into the grid and makes sure there is a blank last row to start
        ' on.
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
                ' A failed read of the last row's first cell still adds a row.
                ItemGrid.Rows.Add()
            End Try
            ItemGrid.CurrentCell = ItemGrid(0, ItemGrid.Rows.Count - 1)
            ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True
        End If
    End Sub
    Private Sub ItemDetail()
        Try
            ' Column 0 is read as an item code; any lookup error is swallowed.
            If cCol = 1 And ItemGrid.Item(0, cRow).Value <> "" Then
                ICode = ItemGrid.Item(0, cRow).Value
                FillItemInGrid(ICode)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FillItemInGrid(ByVal ColItemCode As String)

        ' The command and reader are shared fields, so each call replaces whatever they held
        ' before.
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(ColItemCode, ""))
        CurrDr = CurrCmd.ExecuteReader()
        ' Only the first matching row is read; an unknown code sets cCol to 0 and returns before
        ' focus moves.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            ItemGrid.Item(0, cRow).Value = IIf(Not IsDBNull(CurrDr.Item("Itm_Name")), CurrDr.Item("Itm_Name"), "-")
            ItemGrid.Item(1, cRow).Value = IIf(Not IsDBNull(CurrDr.Item("Itm_Pack")), CurrDr.Item("Itm_Pack"), "-")
            ' Column 9 starts at 1; column 3 handling later replaces it with the metal's quote
            ' weight.
            ItemGrid.Item(9, cRow).Value = 1
            ItemGrid.Item(11, cRow).Value = IIf(Not IsDBNull(CurrDr.Item("Itm_Code")), CurrDr.Item("Itm_Code"), "-")
            CurrDr.Close()
            cCol = 2
        Else
            CurrDr.Close()
            cCol = 0
            Exit Sub
        End If
        If cCol = 2 Then
            ' The batch dialog reports back through shared values such as BatchSelected and BatWt,
            ' which are read after it closes.
            Using SL As New SelectBatch
                SL.ShowDialog()
            End Using
            If BatchSelected = "YES" Then
                ItemGrid.Item(2, cRow).Value = IMetal
                ItemGrid.Item(5, cRow).Value = MetalPurity
                ItemGrid.Item(6, cRow).Value = MetalWstg
                ItemGrid.Item(12, cRow).Value = BatchID
                ItemGrid.Item(13, cRow).Value = ItemCp
                ItemGrid.Item(14, cRow).Value = BatPureWt
                ItemGrid.Item(15, cRow).Value = BatWt
                ItemGrid.Item(16, cRow).Value = BatQty
                ' Per-piece weight is batch weight over batch quantity, rounded to 2 places: a 25
                ' g batch of 3 pieces gives 8.33.
                PerPcWt = Math.Round(BatWt / BatQty, 2)
                ItemGrid.Item(4, cRow).Value = PerPcWt.ToString()
            End If
            ' Focus moves to column 3 of the same row whether or not a batch was chosen.
            cCol = 3
        End If
        ItemGrid.CurrentCell = ItemGrid(cCol, cRow)
        ItemGrid.Rows(cRow).Cells(cCol).Selected = True
    End Sub
    Private Sub CalculateTotals()
        Dim RatePer, AmtAmount As Double
        Dim ItemCount, Pcs, Qty As Integer
        Dim ItmCode As String
        Dim PerPcMk, AmtMk As Double
        Dim AmtVol, MetalRate As Double
        Dim PcWt, Purity As Double
        tGross = 0.0
        tTax = 0.0
        tDisc = 0
        tMaking = 0
        i = 0

        Try
            ' Column positions used below: 3 quantity, 4 piece weight, 5 purity, 6 wastage, 7 pure
            ' weight, 8 rate, 9 quote weight, 10 amount, 11 item code.
            For i = 0 To ItemGrid.Rows.Count - 1
                ItmCode = ""
                If ItemGrid.Item(0, i).Value = "" Then Continue For
                ItemCount += 1
                Unit = ItemGrid.Item(1, i).Value
                MetalName = ItemGrid.Item(2, i).Value
                Qty = Val(ItemGrid.Item(3, i).Value)
                Pcs = Pcs + Qty
                PcWt = Val(ItemGrid.Item(4, i).Value)
                Purity = Val(ItemGrid.Item(5, i).Value)
                xAlloy = Val(ItemGrid.Item(6, i).Value)
                xPureWt = Val(ItemGrid.Item(7, i).Value)
                MetalRate = Val(ItemGrid.Item(8, i).Value)
                ' Column 9 is converted directly, not through Val, so a value that will not
                ' convert ends the whole pass in the catch below.
                RatePer = ItemGrid.Item(9, i).Value
                ItmCode = ItemGrid.Item(11, i).Value
                xBtId = Val(ItemGrid.Item(12, i).Value)
                xCp = Val(ItemGrid.Item(13, i).Value)
                If MetalName = "GOLD" Then
                    ' Gold metal rate is scaled by purity plus wastage percent. Example: rate
                    ' 5000, purity 91.6, wastage 2 gives 5000 * 93.6 / 100 = 4680.
                    MetalRate = MetalRate * (Purity + xAlloy) / 100
                    ' Gold and silver rates are quoted per column 9 weight: after the purity
                    ' scaling above, 4680 per 10 g times 8.33 g gives 3898.44.
                    AmtAmount = Math.Round((MetalRate * PcWt) / RatePer, 2)
                ElseIf MetalName = "SILVER" Then
                    ' Silver is not purity-scaled: a rate of 60000 per 1000 g times 250 g gives
                    ' 15000.
                    AmtAmount = Math.Round((MetalRate * PcWt) / RatePer, 2)
                Else
                    ' Any other metal is priced as rate times weight with no quote weight.
                    AmtAmount = Math.Round((MetalRate * PcWt), 2)
                End If
                ' Pure weight is the piece weight scaled by purity plus wastage: 10 g at 91.6 plus
                ' 2 gives 9.36.
                AmtVol = PcWt * (Purity + xAlloy) / 100
                tGross = tGross + AmtAmount
                ' Gross includes every non-blank row, but columns 7 and 10 are rewritten only when
                ' the row has an item code.
                If ItmCode <> "" Then
                    ItemGrid.Item(7, i).Value = Math.Round(AmtVol, 2).ToString()
                    ItemGrid.Item(10, i).Value = Math.Round(AmtAmount + AmtMk + PerPcMk, 2).ToString()
                End If
            Next i

            txtItems.Text = ItemCount.ToString()
            txtPcs.Text = Pcs
            txtGross.Text = tGross
        Catch ex As Exception
            MessageBox.Show(ex.Message & "  Calculate Totals")
        End Try

    End Sub
    Private Sub GetMetalRate()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' DateValue strips the time on both sides, so any rate row stamped on the voucher's day
        ' matches.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM DailyRatesMas WHERE DateValue(Today_date)=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", DateValue(dtpVoucherDate.Value))
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            SilverRate = Val(CurrDr("Today_SilverRate").ToString())
            SilverGm = Val(CurrDr("SilverGm").ToString())
            GoldRate = Val(CurrDr("Today_GoldRate").ToString())
            GoldGm = Val(CurrDr("GoldGm").ToString())
            ' Only the rate for the current row's metal goes into column 8; other metals just get
            ' a quote weight of 1.
            If MetalName = "GOLD" Then
                ItemGrid.Item(8, cRow).Value = GoldRate.ToString()
                ItemGrid.Item(9, cRow).Value = GoldGm.ToString()
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(8, cRow).Value = SilverRate.ToString()
                ItemGrid.Item(9, cRow).Value = SilverGm.ToString()
            Else
                ItemGrid.Item(9, cRow).Value = 1
            End If
        Else
            ' Without a rate row, column 8 is left as it was and only the default quote weight is
            ' set.
            GoldGm = 0 : SilverGm = 0
            If MetalName = "GOLD" Then
                ItemGrid.Item(9, cRow).Value = 10
            ElseIf MetalName = "SILVER" Then
                ItemGrid.Item(9, cRow).Value = 1000
            Else
                ItemGrid.Item(9, cRow).Value = 1
            End If
        End If
    End Sub

    Private Sub ItemGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEnter
        ' Entering any cell clears EnterKey and records the new position for the key handlers.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub
    Private Sub ItemGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemGrid.KeyPress
        If e.KeyChar = Chr(13) Then 'Add new row if Enter is pressed in last row' 
            If cCol = 1 Then
                NotSelected = True
                ' A blank first cell opens the item help dialog, whose chosen name and code are
                ' copied in before the lookup.
                If Trim(ItemGrid.Item(0, cRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using MI As New masItem
                        MI.ShowDialog()
                    End Using
                    ItemGrid.Item(0, cRow).Value = IName
                    ItemGrid.Item(11, cRow).Value = ICode
                End If
                ' FillItemInGrid looks up ICode, which holds either the dialog's choice or the
                ' value it had before, and it moves focus on to column 3.
                FillItemInGrid(ICode)
                ProcedureName = ""
            End If
            If cCol = 3 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
                If Flag = 1 Then
                    GetMetalRate()
                End If
            End If
            If cCol = 7 Then
                ' Uses the same pure-weight formula as CalculateTotals, so recalculating totals
                ' later gives the same column 7 value for rows with an item code.
                ItemGrid.Item(7, cRow).Value = Val(ItemGrid.Item(4, cRow).Value) * (Val(ItemGrid.Item(5, cRow).Value) + Val(ItemGrid.Item(6, cRow).Value)) / 100
            End If

            ' Enter at column 10 or beyond finishes the row: totals are recalculated, and a blank
            ' row is added only when the last row already holds an item. A new voucher keeps the
            ' quote weight GetMetalRate read for the day; the default stands in when none was read.
            If cCol >= 10 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(9, cRow).Value = If(Flag = 1 AndAlso GoldGm <> 0, GoldGm, 10)
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = If(Flag = 1 AndAlso SilverGm <> 0, SilverGm, 1000)
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
                CalculateTotals()
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ' Focus goes to the next row's first cell, staying on the last row if none
                ' follows: cRow 2 in a 4-row grid goes to row 3.
                ItemGrid.CurrentCell = ItemGrid.Item(0, Math.Min(cRow + 1, ItemGrid.RowCount - 1))
            End If
        End If
    End Sub
    Private Sub ItemGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemGrid.KeyUp

        Try
            ' Delete in column 0 clears the item name and pack so the row can be entered again.
            If e.KeyData = Keys.Delete And cCol = 0 Then
                ItemGrid.Item(0, cRow).Value = ""
                ItemGrid.Item(1, cRow).Value = ""
            End If
            ' Unlike the Enter handler, this runs on any key released in column 3, so the quote
            ' weight and the rate lookup are redone on every keystroke there.
            If cCol = 3 Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(9, cRow).Value = 10
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = 1000
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
                If Flag = 1 Then
                    GetMetalRate()
                End If
            End If
            If cCol = 7 Then
                ItemGrid.Item(7, cRow).Value = Val(ItemGrid.Item(4, cRow).Value) * (Val(ItemGrid.Item(5, cRow).Value) + Val(ItemGrid.Item(6, cRow).Value)) / 100
            End If

            ' Finishing a row here repeats the Enter handler's column 10 step but checks the
            ' released key itself.
            If cCol >= 10 AndAlso e.KeyCode = Keys.Enter Then
                MetalName = ItemGrid.Item(2, cRow).Value
                If MetalName = "GOLD" Then
                    ItemGrid.Item(9, cRow).Value = If(Flag = 1 AndAlso GoldGm <> 0, GoldGm, 10)
                ElseIf MetalName = "SILVER" Then
                    ItemGrid.Item(9, cRow).Value = If(Flag = 1 AndAlso SilverGm <> 0, SilverGm, 1000)
                Else
                    ItemGrid.Item(9, cRow).Value = 1
                End If
                CalculateTotals()
                Try
                    If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid.Item(0, Math.Min(cRow + 1, ItemGrid.RowCount - 1))
            End If
            ' Home sets cCol to 0 so the key handlers treat the row as back at its first column;
            ' all errors in this handler are ignored.
            If e.KeyData = Keys.Home Then
                cCol = 0
            End If
        Catch ex As Exception
        End Try

    End Sub

End Class
