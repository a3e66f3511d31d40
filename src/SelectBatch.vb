' Shows the open batches of one item in a grid, lets the user pick one or mark it on hold, and
' hands the picked batch back through shared variables. On load, rows are read from Batch_Trn into
' batchGrid, and CellEnter keeps bRow pointing at the current row. The key and double-click
' handlers act on bRow: F9 and F10 write the hold flag straight to the database, and Enter or a
' double-click on a row not on hold calls DataGridValue and closes the form. BatchSelected starts
' as "NO" and becomes "YES" only on a successful pick, so the caller can tell a pick from a
' cancel.
Imports System.Windows.Forms.DataGridView
Imports System.Data.OleDb
Public Class SelectBatch
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' Row and column of the cell last entered, set only by CellEnter; every handler reads or
    ''' writes the grid through bRow.
    ''' </summary>
    Dim bRow, bCol As Integer
    Dim CPInclTax As Double
    Dim xCP, ItmTax As Double
    Dim Bt_Bal, Bt_Sp, Bt_Cp, Bt_Mrp, BtTax, BtSur, FinalBalance, PartySP As Double
    Dim Vchrno As String
    Dim tTax, TotalBalance, BatchConversion As Double
    Dim xFlag As Integer
    Dim Exp, xVType, xVdt, Supp As String
    Dim BatchRow As Integer

    Private Sub FrmSelectBatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset first, so closing the form any way other than a pick leaves "NO".
        BatchSelected = "NO"
        lblIName.Text = IName + "  " + ProcedureName
        ChangeBatch = True
        xVType = VchrType
        xFlag = 0
        batchGrid.Font = New Font("Verdana", 10, FontStyle.Bold, GraphicsUnit.Point)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            Dim NoOfRow As Integer = 0

            batchGrid.Rows.Clear()
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

            ' Only batches with weight still left (received minus issued above zero) are listed,
            ' oldest voucher first. OleDb matches the ? placeholder by position, so the parameter
            ' name plays no part.
            CurrCmd = New OleDbCommand("SELECT * FROM Batch_Trn WHERE Itm_Code=? And Bt_Qrec-Bt_Qiss>0 ORDER BY [VchrDt]", CurrConn)
            ' Appending "" turns a Nothing item code into an empty string, so the query still runs
            ' and simply returns no rows.
            CurrCmd.Parameters.AddWithValue("@ICode", ICode & "")
            CurrDr = CurrCmd.ExecuteReader
            ' Cells are filled by fixed index 0 to 12, and DataGridValue and the hold handlers
            ' read the same indexes, so column order must stay in step with them.
            While CurrDr.Read
                batchGrid.Rows.Add()
                batchGrid.Item(0, NoOfRow).Value = CurrDr("Bt_Metal").ToString
                ' Val of an empty or null field gives 0, so a missing count counts as none issued;
                ' for example 5 pieces received and 2 issued shows 3.
                batchGrid.Item(1, NoOfRow).Value = Val(CurrDr("Bt_Pcs").ToString) - Val(CurrDr("Bt_PcsIss").ToString)
                ' Balance weight rounded to four places, e.g. received 10.5 and issued 2.25 gives
                ' 8.25.
                batchGrid.Item(2, NoOfRow).Value = Math.Round(Val(CurrDr("Bt_Qrec").ToString) - Val(CurrDr("Bt_Qiss").ToString), 4)
                batchGrid.Item(3, NoOfRow).Value = Math.Round(Val(CurrDr("PkgWt").ToString), 4)
                batchGrid.Item(4, NoOfRow).Value = Math.Round(Val(CurrDr("Bt_Purity").ToString), 2)
                batchGrid.Item(5, NoOfRow).Value = Math.Round(Val(CurrDr("Bt_Wstg").ToString), 2)
                batchGrid.Item(6, NoOfRow).Value = Math.Round(Val(CurrDr("Bt_Badla").ToString), 2)
                batchGrid.Item(7, NoOfRow).Value = CurrDr("VchrNo").ToString
                batchGrid.Item(8, NoOfRow).Value = CurrDr("VchrDt")
                batchGrid.Item(9, NoOfRow).Value = CurrDr("Itm_Type").ToString
                batchGrid.Item(10, NoOfRow).Value = CurrDr("Bt_Hold").ToString
                batchGrid.Item(11, NoOfRow).Value = CurrDr("Cno").ToString
                batchGrid.Item(12, NoOfRow).Value = CurrDr("BatchId").ToString
                NoOfRow = NoOfRow + 1
            End While
            CurrDr.Close()
            CurrConn.Close()
            batchGrid.Focus()
            ' With no rows, Rows(0) raises and the catch below shows the message; the form stays
            ' open and empty.
            batchGrid.Rows(0).Cells(0).Selected = True

        Catch myerror As Exception
            MessageBox.Show(myerror.Message & " frmSelectBatch. DataLoad.")
        End Try

    End Sub

    ''' <summary>
    ''' Copies the bRow row into the shared variables read as the chosen batch. Voucher number,
    ''' date, type and Cno (columns 7, 8, 9, 11) are not copied. A null cell value makes ToString
    ''' raise, which the calling handler's catch reports.
    ''' </summary>
    Private Sub DataGridValue()
        IMetal = batchGrid.Item(0, bRow).Value.ToString
        BatQty = Val(batchGrid.Item(1, bRow).Value.ToString)
        BatWt = Val(batchGrid.Item(2, bRow).Value.ToString)
        BtPacking = Val(batchGrid.Item(3, bRow).Value.ToString)
        MetalPurity = Val(batchGrid.Item(4, bRow).Value.ToString)
        MetalWstg = Val(batchGrid.Item(5, bRow).Value.ToString)
        BatchBadla = Val(batchGrid.Item(6, bRow).Value.ToString)
        BtHold = batchGrid.Item(10, bRow).Value.ToString
        BatchID = Val(batchGrid.Item(12, bRow).Value.ToString)

    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Clears the shared LCode and LName; BatchSelected keeps the "NO" set on load.
        LCode = ""
        LName = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Me.Close()
    End Sub
    Private Sub batchGrid_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles batchGrid.KeyUp
        Try
            ' The connection is opened only for the hold keys, since the load closed it after
            ' reading.
            If (e.KeyCode = Keys.F9 Or e.KeyCode = Keys.F10) AndAlso CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' F9 marks the current batch on hold in both grid and table and paints the row red;
            ' F10 below clears it and paints it white. KeyDown holds the same code, so one press
            ' runs the update on key down and again on key up.
            If e.KeyCode = Keys.F9 Then
                batchGrid.Item(10, bRow).Value = "Y"
                CurrCmd = New OleDbCommand("Update Batch_Trn Set Bt_Hold='Y' Where BatchId=" & Val(batchGrid.Item(12, bRow).Value) & "", CurrConn)
                CurrCmd.ExecuteNonQuery()
                batchGrid.Rows(bRow).DefaultCellStyle.BackColor = Color.Red
                batchGrid.Focus()
            End If
            If e.KeyCode = Keys.F10 Then
                batchGrid.Item(10, bRow).Value = "N"
                CurrCmd = New OleDbCommand("Update Batch_Trn Set Bt_Hold='N' Where BatchId=" & Val(batchGrid.Item(12, bRow).Value) & "", CurrConn)
                CurrCmd.ExecuteNonQuery()
                batchGrid.Rows(bRow).DefaultCellStyle.BackColor = Color.White
                batchGrid.Focus()
            End If
            ' By key up the grid has already moved and CellEnter has updated bRow, so the newly
            ' reached row is copied.
            If e.KeyCode = Keys.Down Then
                DataGridValue()
            End If
            If e.KeyCode = Keys.Up Then
                DataGridValue()
            End If


            ' Enter walks the cells left to right and wraps to column 0 of the next row; on the
            ' last cell of the last row it stays put.
            If e.KeyCode = Keys.Enter Then
                Dim lastColIndex As Integer = batchGrid.ColumnCount
                Dim lastRowIndex As Integer = batchGrid.RowCount

                Dim curCell As DataGridViewCell = batchGrid.CurrentCell

                If curCell.ColumnIndex = lastColIndex - 1 Then
                    If curCell.RowIndex < lastRowIndex - 1 Then
                        batchGrid.CurrentCell = batchGrid.Item(0, curCell.RowIndex + 1)
                    End If
                Else


                    Try

                        ' you may have to check these carefully when you
                        ' have any "invisible" and/or frozen columns or rows
                        batchGrid.CurrentCell = _
                            batchGrid.Item(curCell.ColumnIndex + 1, _
                             curCell.RowIndex)
                    Catch ex As Exception
                        ' If the next column cannot be reached, focus is set back on the same
                        ' cell.
                        batchGrid.CurrentCell = batchGrid.Item(curCell.ColumnIndex, curCell.RowIndex)
                    End Try
                End If
                e.Handled = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & " frmSelectBatch. KeyUp.")
        End Try
    End Sub

    Private Sub batchGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles batchGrid.KeyPress
        Dim BtHold As String
        Try
            ' If the current cell cannot be read, a blank value is used, which counts as not on
            ' hold.
            BtHold = batchGrid.Item(10, bRow).Value.ToString
        Catch ex As Exception
            BtHold = " "
        End Try
        Try
            ' Enter selects the batch unless its hold column is "Y"; the hold check reads the
            ' grid, so an F9 or F10 given while the form is open takes effect at once.
            If e.KeyChar = ChrW(Keys.Enter) Then
                If BtHold = "Y" Then
                    MsgBox("You Can't Select This Batch. This is on Hold.")
                Else
                    BatchSelected = "YES"
                    DataGridValue()
                    Me.Close()
                End If
            End If
            ' Escape cancels without copying any row.
            If e.KeyChar = ChrW(Keys.Escape) Then
                BatchSelected = "NO"
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " frmSelectBatch. KeyDown.")
        End Try
    End Sub

    Private Sub batchGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles batchGrid.KeyDown
        Try
            If (e.KeyCode = Keys.F9 Or e.KeyCode = Keys.F10) AndAlso CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If e.KeyCode = Keys.F9 Then
                batchGrid.Item(10, bRow).Value = "Y"
                CurrCmd = New OleDbCommand("Update Batch_Trn Set Bt_Hold='Y' Where BatchId=" & Val(batchGrid.Item(12, bRow).Value) & "", CurrConn)
                CurrCmd.ExecuteNonQuery()
                batchGrid.Rows(bRow).DefaultCellStyle.BackColor = Color.Red
                batchGrid.Focus()
            End If
            If e.KeyCode = Keys.F10 Then
                batchGrid.Item(10, bRow).Value = "N"
                CurrCmd = New OleDbCommand("Update Batch_Trn Set Bt_Hold='N' Where BatchId=" & Val(batchGrid.Item(12, bRow).Value) & "", CurrConn)
                CurrCmd.ExecuteNonQuery()
                batchGrid.Rows(bRow).DefaultCellStyle.BackColor = Color.White
                batchGrid.Focus()
            End If

            ' On key down the grid has not moved yet, so this copies the row being left, not the
            ' one being entered.
            If e.KeyCode = Keys.Down Then
                DataGridValue()
            End If
            If e.KeyCode = Keys.Up Then
                DataGridValue()
            End If

            If e.KeyCode = Keys.Enter Then
                Dim lastColIndex As Integer = batchGrid.ColumnCount
                Dim lastRowIndex As Integer = batchGrid.RowCount

                Dim curCell As DataGridViewCell = batchGrid.CurrentCell

                If curCell.ColumnIndex = lastColIndex - 1 Then
                    If curCell.RowIndex < lastRowIndex - 1 Then
                        batchGrid.CurrentCell = batchGrid.Item(0, curCell.RowIndex + 1)
                    End If
                Else


                    Try

                        ' you may have to check these carefully when you
                        ' have any "invisible" and/or frozen columns or rows
                        batchGrid.CurrentCell = _
                            batchGrid.Item(curCell.ColumnIndex + 1, _
                             curCell.RowIndex)
                    Catch ex As Exception
                        batchGrid.CurrentCell = batchGrid.Item(curCell.ColumnIndex, curCell.RowIndex)
                    End Try
                End If
                e.Handled = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & " frmSelectBatch. KeyDown.")
        End Try
    End Sub

    Private Sub batchGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles batchGrid.DoubleClick
        Dim batchHold As String
        Try
            ' Same hold check and selection as Enter in KeyPress, using the row last entered
            ' rather than the clicked spot.
            batchHold = batchGrid.Item(10, bRow).Value.ToString
        Catch ex As Exception
            batchHold = " "
        End Try
        Try
            If batchHold = "Y" Then
                MsgBox("You Can't Select This Batch. This is on Hold.")
            Else
                BatchSelected = "YES"
                DataGridValue()
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & " frmSelectBatch. KeyDown.")
        End Try
    End Sub

    Private Sub batchGrid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles batchGrid.CellEnter
        ' Each newly entered cell resets the shared EnterKey flag to False.
        EnterKey = False
        ' Row index is kept for the other handlers; entering a header gives -1, and the Item
        ' lookups that use it then raise and are caught.
        bRow = e.RowIndex
        bCol = e.ColumnIndex
    End Sub
End Class
