' Works out a wholesale sale bill from two grids: dgvSale holds the items issued and dgvRecd holds
' the metal received. CalculateTotals turns each row into net and fine weights, amounts and making
' charges, and writes the totals to text boxes. CalculateFinalBalances then nets those boxes into
' a final metal and money balance, and chkAdjustLabour can move the labour charge from money into
' metal. The cell-enter handlers record the current cell in SSRow/SSCol and SRRow/SRCol, and the
' key handlers read those fields, so a cell must be entered before its key events are acted on.
' The navigation buttons set txtRefNo and leave loading of the voucher to MoveFields.
Partial Public Class trnSaleKachhiWS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When this is 1, a KeyUp in sale column 9 sets the making basis in column 10 to "Total".
    ''' </summary>
    Dim Flag As Integer
    Dim cVType As String
    ''' <summary>
    ''' SSRow/SSCol hold the current dgvSale cell, and SRRow/SRCol hold the current dgvRecd cell;
    ''' they are set on CellEnter.
    ''' </summary>
    Dim SSRow As Integer
    Dim SSCol As Integer
    Dim SRRow As Integer
    Dim SRCol As Integer
    Dim tGross As Double
    ''' <summary>
    ''' Running making-charge total, rebuilt from zero on each CalculateTotals pass.
    ''' </summary>
    Dim tMaking As Double
    Dim xControlno As String
    ''' <summary>
    ''' Set only by CheckIssQty; it is True only when every sale row with an item code passed all of
    ''' its stock checks.
    ''' </summary>
    Dim SaveBillOK As Boolean

    ''' <summary>
    ''' Removes the voucher's rows from Item_Trn, then from Consolidate_Trn, inside CurrTrans, so
    ''' both deletes commit or roll back with the caller's transaction.
    ''' </summary>
    Private Sub DeleteRecord()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()


        strSQL = "DELETE FROM Item_Trn WHERE Cno=?"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn, CurrTrans)
        ' A Nothing control number is sent as an empty string rather than as a null parameter.
        CurrCmd.Parameters.AddWithValue("?", If(xControlno, ""))
        CurrCmd.ExecuteNonQuery()
        strSQL = "DELETE FROM Consolidate_Trn WHERE Cno=?"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn, CurrTrans)
        CurrCmd.Parameters.AddWithValue("?", If(xControlno, ""))
        CurrCmd.ExecuteNonQuery()
        Dim i As Integer = 0

        Dim xSupCode As Double
        Dim xItmCode As String
        Dim xPcs As Double
        Dim xWeight As Double
        Dim xRate As Double
        Dim xAmount As Double
        Dim xMCDV As Double
        Dim xMCount As Double
        Dim xPDetail As String
        Dim xFlag As Integer
        Dim xClBalWt As Double
        Dim xClBalAmt As Double

        ' Reads each DeleteGrid row into locals: column 11 is the item code, columns 1–8 hold pcs,
        ' weight, rate, amount and balances, column 9 is a supplier code and column 12 is a flag.
        For i = 0 To DeleteGrid.RowCount - 1
            xItmCode = DeleteGrid(11, i).Value
            xPcs = Val(DeleteGrid(1, i).Value)
            xWeight = Val(DeleteGrid(2, i).Value)
            xRate = Val(DeleteGrid(3, i).Value)
            xAmount = Val(DeleteGrid(4, i).Value)
            xMCDV = Val(DeleteGrid(5, i).Value)
            xMCount = Val(DeleteGrid(6, i).Value)
            xClBalWt = Val(DeleteGrid(7, i).Value)
            xClBalAmt = Val(DeleteGrid(8, i).Value)
            xSupCode = Val(DeleteGrid(9, i).Value)
            xPDetail = DeleteGrid(10, i).Value
            xFlag = Val(DeleteGrid(12, i).Value)
        Next

    End Sub

    Private Sub cmdTop_Click(sender As System.Object, e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        BillLedger = False

        ' Ascending order, so the first row read is the lowest voucher number for this VType and
        ' financial year; if there are none, txtRefNo keeps its old value.
        CurrCmd = New OleDb.OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY [VchrNo]", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(cVType, ""))
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()

    End Sub

    Private Sub cmdPrevious_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrevious.Click
        BillLedger = False
        ' Steps back by one with no check that such a voucher exists; MoveFields handles whatever
        ' number results.
        txtRefNo.Text = (Val(txtRefNo.Text) - 1).ToString

        MoveFields()

    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        BillLedger = False
        txtRefNo.Text = (Val(txtRefNo.Text) + 1).ToString

        MoveFields()

    End Sub

    Private Sub cmdBottom_Click(sender As System.Object, e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        BillLedger = False

        ' The same query as cmdTop but in descending order, so it reads the highest voucher
        ' number.
        CurrCmd = New OleDb.OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY [VchrNo]Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(cVType, ""))
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()


    End Sub


    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub



    Private Sub dgvSale_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSale.CellEnter
        EnterKey = False

        SSRow = e.RowIndex
        SSCol = e.ColumnIndex


    End Sub

    Private Sub dgvSale_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvSale.KeyDown
        ' Deleting in the name column also clears the item code in column 11; CalculateTotals and
        ' CheckIssQty then skip the row.
        If SSCol = 0 And e.KeyCode = Keys.Delete Then
            dgvSale(0, SSRow).Value = ""
            dgvSale(11, SSRow).Value = ""

        End If

    End Sub

    Private Sub dgvSale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgvSale.KeyPress
        If e.KeyChar = Chr(13) Then
            If SSCol = 1 Then
                NotSelected = True
                ' Enter on column 1 with no item name opens the item lookup form in "IHELP" mode;
                ' the choice comes back through the shared IName/ICode.
                If Trim(dgvSale(0, SSRow).Value) = "" Then
                    ProcedureName = "IHELP"


                    Using frm = New masItem()
                        frm.ShowDialog()
                    End Using

                    dgvSale(0, SSRow).Value = IName
                    dgvSale(11, SSRow).Value = ICode

                    ' Looks the code up again in Item_Mas to put the stored name and code in the
                    ' row and move focus to column 1.
                    FillItemInGrid(ICode)
                End If
                ProcedureName = ""
            End If

            ' Enter on column 10 or later closes the row: totals are recomputed, and a blank row
            ' is added when the last row has a name.
            If SSCol >= 10 Then
                CalculateTotals()
                Try
                    If dgvSale(0, dgvSale.RowCount - 1).Value <> "" Then dgvSale.Rows.Add()
                Catch ex As Exception
                    ' If the last row's name cannot be compared (for example a new row with no
                    ' value), a row is added anyway.
                    dgvSale.Rows.Add()
                End Try
                If SSRow + 1 < dgvSale.RowCount Then dgvSale.CurrentCell = dgvSale(0, SSRow + 1)


            End If
        End If
    End Sub

    Private Sub dgvSale_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvSale.KeyUp
        Try
            If SSCol = 4 Then
                ' Net weight is the weight minus packing weight per piece times pieces, e.g. 105 −
                ' 0.5 × 10 = 100.
                dgvSale(4, SSRow).Value = Math.Round((Val(dgvSale(1, SSRow).Value) - Val(dgvSale(3, SSRow).Value) * Val(dgvSale(2, SSRow).Value)), 3)
            End If
            If SSCol = 7 Then
                ' Fine weight is net × (column 5 + column 6) / 100, e.g. 100 × (92 + 3) / 100 =
                ' 95.
                dgvSale(7, SSRow).Value = Math.Round(Val(dgvSale(4, SSRow).Value) * (Val(dgvSale(5, SSRow).Value) + Val(dgvSale(6, SSRow).Value)) / 100, 3)
            End If
            If SSCol = 9 Then
                If Flag = 1 Then Me.dgvSale(10, SSRow).Value = "Total"
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub FillItemInGrid(ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(ColItemCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            dgvSale(0, SSRow).Value = IIf(Not IsDBNull(CurrDr("Itm_Name")), CurrDr("Itm_Name"), "-")
            dgvSale(11, SSRow).Value = IIf(Not IsDBNull(CurrDr("Itm_Code")), CurrDr("Itm_Code"), "-")
            SSCol = 1
        Else
            ' When the code is not found, SSCol is reset to 0 and the current cell is not moved.
            CurrDr.Close()
            SSCol = 0
            Exit Sub
        End If

        If CurrDr.IsClosed = False Then CurrDr.Close()

        dgvSale.CurrentCell = dgvSale(SSCol, SSRow)
        dgvSale.Rows(SSRow).Cells(SSCol).Selected = True
    End Sub

    ''' <summary>
    ''' Recomputes every derived cell and total from scratch, so it can be called after any edit;
    ''' any exception is shown in a message box, and the rest of the pass is skipped.
    ''' </summary>
    Private Sub CalculateTotals()

        tGross = 0.0
        Dim tWeight As Double
        Dim tWeightT As Double
        Dim rWeightT As Double
        Dim rBadla As Double
        Dim rFineWt As Double
        Dim tDiff As Double
        Dim tIssueAmount As Double = 0.0
        tMaking = 0.0
        Dim tRecdAmount As Double = 0.0
        Dim rFineRate As Double

        Dim tRows As Integer
        Dim tPcs As Integer
        Dim xPDetail As String

        Dim MCDV As Double
        Dim tMakingCal As Double
        Dim tTunch As Double
        Dim tWastage As Double

        Dim rPCODE As String

        Dim tPackingWt As Double
        Dim tFineRate As Double

        Dim rWeight As Double
        Dim rTunch As Double
        Dim rPcs As Integer

        Dim i As Integer = 0


        Try
            For i = 0 To dgvSale.Rows.Count - 1
                xPDetail = ""
                ' Rows without an item code in column 11 are not counted.
                If dgvSale(11, i).Value = "" Then Continue For

                tRows += 1
                tWeight = Val(dgvSale(1, i).Value)
                tPcs = Val(dgvSale(2, i).Value)
                tPackingWt = Val(dgvSale(3, i).Value)
                dgvSale(4, i).Value = Math.Round(tWeight - tPackingWt * tPcs, 3)
                tFineRate = Val(dgvSale(8, i).Value)
                tTunch = Val(dgvSale(5, i).Value)
                tWastage = Val(dgvSale(6, i).Value)

                dgvSale(7, i).Value = Math.Round(Val(dgvSale(4, i).Value) * (tTunch + tWastage) / 100, 3)


                MCDV = Val(dgvSale(9, i).Value)
                rPCODE = dgvSale(10, i).Value

                tDiff = Val(dgvSale(7, i).Value)


                ' The making basis in column 10 picks the formula: PCS gives rate × pieces (50 ×
                ' 10 = 500), WEIGHT gives rate × gross weight from column 1, Total gives the rate
                ' as a flat amount, and anything else gives 0.
                If rPCODE = "PCS" Then
                    tMakingCal = MCDV * tPcs
                ElseIf rPCODE = "WEIGHT" Then
                    tMakingCal = MCDV * tWeight
                ElseIf rPCODE = "Total" Then
                    tMakingCal = MCDV
                Else
                    tMakingCal = 0
                End If

                xPDetail = dgvSale(11, i).Value

                tWeightT += Val(dgvSale(7, i).Value)
                ' Each row's amount is its fine weight × the rate in column 8, e.g. 95 × 60 =
                ' 5700.
                tIssueAmount += Val(dgvSale(7, i).Value) * tFineRate
                tMaking += tMakingCal
            Next

            txtMetalIssued.Text = tWeightT
            txtMetalAmount.Text = tIssueAmount


            txtLabourChg.Text = tMaking


            txtSaleInMetal.Text = tWeightT

            ' Labour is included in the sale amount here unless chkAdjustLabour is checked, when
            ' labour is settled in metal.
            txtSaleInAmount.Text = If(chkAdjustLabour.Checked, tIssueAmount, tIssueAmount + tMaking)


            i = 0

            For i = 0 To dgvRecd.Rows.Count - 1

                ' Received rows count only when column 0 holds a name.
                If dgvRecd(0, i).Value <> "" Then
                    tRows = tRows + 1
                    rPcs = Val(dgvRecd(1, i).Value)
                    rWeight = Val(dgvRecd(2, i).Value.ToString)
                    ' A Nothing cell makes ToString throw, so these Try blocks fall back to 0.
                    Try
                        rTunch = Val(dgvRecd(3, i).Value.ToString)
                    Catch ex As Exception
                        rTunch = 0
                    End Try

                    Try
                        rBadla = Val(dgvRecd(4, i).Value.ToString)
                    Catch ex As Exception
                        rBadla = 0
                    End Try

                    rTunch = Val(dgvRecd(3, i).Value)
                    ' Fine metal received, e.g. weight 200 at tunch 100 gives 200. The next line
                    ' takes off the per-thousand deduction from column 4.
                    rFineWt = System.Math.Round(rWeight * rTunch / 100, 3)
                    rFineWt = Val(rFineWt - rFineWt * rBadla / 1000)

                    rFineRate = Val(dgvRecd(8, i).Value)
                    ' The computed deduction and fine weight are written back to columns 4 and 5,
                    ' and the total is summed from column 5.
                    dgvRecd(4, i).Value = Math.Round(rBadla, 3)
                    dgvRecd(5, i).Value = Math.Round(rFineWt, 3)


                    rWeightT += Val(dgvRecd(5, i).Value)


                    tRecdAmount += rFineWt * rFineRate

                    tMaking += tMakingCal
                End If
            Next

            txtMetalReceived.Text = rWeightT
            txtRecdMetalValue.Text = tRecdAmount

            ' Must run last because it reads the text boxes filled above.
            CalculateFinalBalances()
        Catch ex As Exception
            MessageBox.Show(ex.Message & "  Calculate Totals")
        End Try
    End Sub

    Private Sub chkAdjustLabour_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAdjustLabour.CheckedChanged
        Dim AvRate As Double

        ' The average rate per unit of fine metal issued, e.g. amount 6000 over 100 gives 60.
        AvRate = Math.Round(Val(txtMetalAmount.Text) / Val(txtMetalIssued.Text), 4)

        If chkAdjustLabour.Checked = True Then

            ' Labour is converted to metal at that rate, e.g. 300 / 60 = 5; when the rate is not
            ' positive it gives 0.
            txtLabourInMetal.Text = If(AvRate > 0, Math.Round(Val(txtLabourChg.Text) / AvRate, 2), 0.0)
            txtSaleInMetal.Text = Val(txtMetalIssued.Text) + Val(txtLabourInMetal.Text)
            ' The labour is taken out of the money amount when it moves into metal, and added back
            ' when the box is cleared, so repeated toggling leaves the amount balanced.
            txtSaleInAmount.Text = Val(txtSaleInAmount.Text) - Val(txtLabourChg.Text)
        End If


        If chkAdjustLabour.Checked = False Then
            txtLabourInMetal.Text = "0"
            txtSaleInAmount.Text = Val(txtSaleInAmount.Text) + Val(txtLabourChg.Text)
            txtSaleInMetal.Text = Val(txtMetalIssued.Text) + Val(txtLabourInMetal.Text)

        End If
        CalculateFinalBalances()
    End Sub

    ''' <summary>
    ''' Metal balance is issued + labour in metal − received, e.g. 95 + 5 − 80 = 20; the money
    ''' balance is the sale amount minus the value of the metal received.
    ''' </summary>
    Private Sub CalculateFinalBalances()
        ' NetAmount
        txtFinalMetal.Text = Val(txtMetalIssued.Text) + Val(txtLabourInMetal.Text) - Val(txtMetalReceived.Text)
        txtFinalAmt.Text = Val(txtSaleInAmount.Text) - Val(txtRecdMetalValue.Text)
    End Sub

    Private Sub dgvRecd_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecd.CellEnter
        EnterKey = False

        SRRow = e.RowIndex
        SRCol = e.ColumnIndex


        If SRCol = 0 Then
            ' Entering column 0 or 1 of a "SILVER 49" row forces column 3 to 100.
            If Me.dgvRecd(0, SRRow).Value = "SILVER 49" Then
                Me.dgvRecd(3, SRRow).Value = "100"
            End If
        End If

        If SRCol = 1 Then
            If Me.dgvRecd(0, SRRow).Value = "SILVER 49" Then
                Me.dgvRecd(3, SRRow).Value = "100"
            End If
        End If

    End Sub

    Private Sub dgvRecd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgvRecd.KeyPress
        If e.KeyChar = Chr(13) Then
            If SRCol = 1 Then
                NotSelected = True
                If Trim(dgvRecd(0, SRRow).Value) = "" Then
                    ProcedureName = "IHELP"


                    Using frm = New masItem()
                        frm.ShowDialog()
                    End Using

                    dgvRecd(0, SRRow).Value = IName
                    ' The received grid keeps the item code in column 6, not column 11.
                    dgvRecd(6, SRRow).Value = ICode
                End If
                ProcedureName = ""
            End If
            ' Enter past column 8 recomputes totals and moves to column 0 of the next row.
            If SRCol > 8 Then
                CalculateTotals()
                Try
                    If dgvRecd(0, dgvRecd.RowCount - 1).Value <> "" Then dgvRecd.Rows.Add()
                Catch ex As Exception
                    dgvRecd.Rows.Add()
                End Try
                dgvRecd.CurrentCell = dgvRecd(0, SRRow + 1)

            End If

        End If
    End Sub

    Private Sub dgvRecd_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvRecd.KeyUp
        Try
            If SRCol = 0 Then
                If Me.dgvRecd(0, SRRow).Value = "SILVER 49" Then
                    Me.dgvRecd(3, SRRow).Value = "100"
                End If
            End If


            If SRCol = 1 Then
                If Me.dgvRecd(0, SRRow).Value = "SILVER 49" Then
                    Me.dgvRecd(3, SRRow).Value = "100"
                End If
            End If

            ' Does the same fine-weight calculation as CalculateTotals for the current received
            ' row, e.g. 200 × 100 / 100 = 200, less 200 × 5 / 1000 gives 199.
            If SRCol = 5 Then
                dgvRecd(5, SRRow).Value = Math.Round(Val(dgvRecd(2, SRRow).Value) * Val(dgvRecd(3, SRRow).Value) / 100, 3)
                dgvRecd(5, SRRow).Value = Val(dgvRecd(5, SRRow).Value) - Val(dgvRecd(5, SRRow).Value) * Val(dgvRecd(4, SRRow).Value) / 1000
                dgvRecd(5, SRRow).Value = Math.Round(Val(dgvRecd(5, SRRow).Value), 3)

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stops at the first failing row and selects a cell in it; on failure SaveBillOK stays False.
    ''' </summary>
    Private Sub CheckIssQty()
        Dim i As Integer
        i = 0

        SaveBillOK = False
        For i = 0 To dgvSale.RowCount - 1
            If dgvSale(11, i).Value = "" Then Continue For
            ' Column 12 at 0 means no stock entry was chosen for the row.
            If Val(dgvSale(12, i).Value) = 0 Then
                MsgBox("You have not selected proper stock...")
                dgvSale.Rows(i).Cells(0).Selected = True
                Exit Sub
            End If
            ' Pieces in column 2 may not exceed the available pieces in column 13, and weight in
            ' column 1 may not exceed column 14.
            If Val(dgvSale(2, i).Value) > Val(dgvSale(13, i).Value) Then
                MsgBox("Your are issuing more PCS then available pcs ie. " & Str(Val(dgvSale(13, i).Value)) & ". Please check")
                dgvSale.Rows(i).Cells(1).Selected = True
                Exit Sub
            End If
            If Val(dgvSale(1, i).Value) > Val(dgvSale(14, i).Value) Then
                MsgBox("Your are issuing more weight then available weight ie. " & Str(Val(dgvSale(14, i).Value)) & ". Please check")
                dgvSale.Rows(i).Cells(2).Selected = True
                Exit Sub
            End If
        Next
        SaveBillOK = True

    End Sub


End Class
