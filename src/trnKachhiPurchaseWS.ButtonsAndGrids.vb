' Drives a purchase voucher form: choosing a party, filling a purchase grid and a received-metal
' grid, recomputing fine-silver and making totals, and moving between saved vouchers. Entering a
' party code loads the party's details and latest balances, then puts focus in the purchase grid.
' Each grid's CellEnter handler stores the current row and column in shared fields, and the grid's
' KeyPress, KeyUp and KeyDown handlers read those fields. Pressing Enter on the last columns calls
' CalculateTotals, which rewrites derived cells and the summary boxes and then runs
' CalculateFinalBalances. The navigation buttons only set txtRefNo and leave loading to
' MoveFields, and all queries share CurrConn, CurrCmd and CurrDr, opening the connection when it
' is closed.
Imports System.Data.OleDb
Partial Public Class trnKachhiPurchaseWS
    Inherits System.Windows.Forms.Form

    'Common Variables for usage
    'PURCHASE GRID
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        ' Chr(13) is the Enter key, so the lookup runs only when Enter is pressed.
        If e.KeyChar = Chr(13) Then
            ' An empty code opens the party help dialog under the "PHELP" procedure name, and the
            ' chosen code is read back from LCode after the dialog closes.
            If Me.txtCsCode.Text = "" Then
                FilterCode = ""
                ProcedureName = "PHELP"
                Using frm = New masParty
                    frm.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' OleDb binds parameters by the order of the ? placeholders, not by the names given to
            ' AddWithValue.
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCsCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtCsName.Text = CurrDr("Pr_Name")
                txtCsAddress.Text = CurrDr("Pr_Address").ToString
                txtCsCity.Text = CurrDr("City_Name").ToString
                txtCsPin.Text = CurrDr("City_Pin").ToString
                txtCsPhone.Text = CurrDr("Pr_Phone").ToString
                ' Previous balances are filled in before focus moves to the grid.
                GetOldBalances()
                dgvPurchase.Focus()
                ' A blank row is added only when the last row's item cell holds text; on an empty
                ' grid the index -1 throws, and the Catch adds the first row.
                Try
                    If dgvPurchase.Item(0, dgvPurchase.RowCount - 1).Value <> "" Then dgvPurchase.Rows.Add()
                Catch ex As Exception
                    dgvPurchase.Rows.Add()
                End Try
                ' Focus lands on the item column of the last row, ready for item entry.
                dgvPurchase.CurrentCell = dgvPurchase.Item(0, dgvPurchase.Rows.Count - 1)
                dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Cells(0).Selected = True

            Else
                MsgBox("No Customer available.")
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reads only the first row of a descending VchrNo sort, so the balances come from this party's
    ''' highest voucher of the current type. Outstanding values are net minus adjusted, e.g.
    ''' AdjNetFineSilverforBhav 12.5 and FineSilverAdjusted 2.5 give 10. A DBNull column becomes ""
    ''' through ToString, and Val turns that into 0.
    ''' </summary>
    Private Sub GetOldBalances()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Consolidate_trn WHERE Pr_Code=? And VType=?  ORDER BY [VchrNo]DESC ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCsCode.Text)
        ' Concatenating "" turns a Nothing cVType into an empty string, so the parameter is never
        ' null.
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtOldFineSilver.Text = Val(CurrDr("AdjNetFineSilverforBhav").ToString) - Val(CurrDr("FineSilverAdjusted").ToString)
            txtOldLabour.Text = Val(CurrDr("NetLabour").ToString) - Val(CurrDr("LabourAdjusted").ToString)
            txtOldAmount.Text = Val(CurrDr("Cn_Net").ToString)
            txtOldInvNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()
    End Sub
    ''' <summary>
    ''' Resets the form for a new voucher and sets Flag to 1, the add mode that dgvPurchase_KeyUp
    ''' checks before defaulting the unit type to "Total".
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ClearFields()
        dgvPurchase.Rows.Clear()
        dgvRecd.Rows.Clear()
        GetRefNumber()
        BillLedger = False
        xControlno = ""
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        Flag = 1
        txtRefNo.Focus()
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Sets edit mode only; nothing else in this handler changes the form.
        Flag = 2
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            DeleteRecord()
            MsgBox("Record Deleted...")
        End If
    End Sub
    Private Sub cmdTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        BillLedger = False
        ' Ascending order makes the first row the lowest voucher number for this type and
        ' financial year. If there are no rows, txtRefNo keeps its value and MoveFields reloads
        ' it.
        CurrCmd = New OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY [VchrNo]", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Steps the number arithmetically, so "15" becomes "14"; Val of non-numeric text is 0,
        ' which gives "-1".
        txtRefNo.Text = (Val(txtRefNo.Text) - 1).ToString
        BillLedger = False
        MoveFields()
    End Sub
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtRefNo.Text = (Val(txtRefNo.Text) + 1).ToString
        BillLedger = False
        MoveFields()
    End Sub
    Private Sub cmdBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        BillLedger = False
        ' Descending order makes the first row the highest voucher number, i.e. the last voucher.
        CurrCmd = New OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY [VchrNo]Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub dgvPurchase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPurchase.KeyDown
        ' Delete in the item column clears both the shown name and column 11, and CalculateTotals
        ' skips any row whose column 11 is empty.
        If cIRCol = 0 And e.KeyCode = Keys.Delete Then
            dgvPurchase(0, cIRRow).Value = ""
            dgvPurchase(11, cIRRow).Value = ""
        End If
    End Sub
    Private Sub dgvPurchase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvPurchase.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter on column 1 with no item name opens the item help dialog under "IHELP", then
            ' FillItemInGrid looks up ICode and writes the name and code back from Item_Mas.
            If cIRCol = 1 Then
                NotSelected = True
                If Trim(dgvPurchase(0, cIRRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using frm = New masItem
                        frm.ShowDialog()
                    End Using
                    dgvPurchase(0, cIRRow).Value = IName
                    dgvPurchase(11, cIRRow).Value = ICode
                End If
                FillItemInGrid(ICode)
                ProcedureName = ""
            End If
            ' Enter on column 10 or later recomputes totals, makes sure a trailing row exists, and
            ' moves to the item column of the next row.
            If cIRCol >= 10 Then
                CalculateTotals()
                Try
                    If dgvPurchase(0, dgvPurchase.RowCount - 1).Value <> "" Then dgvPurchase.Rows.Add()
                Catch ex As Exception
                    dgvPurchase.Rows.Add()
                End Try
                dgvPurchase.CurrentCell = dgvPurchase(0, cIRRow + 1)
            End If
        End If
    End Sub
    Private Sub dgvPurchase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPurchase.KeyUp
        Try
            ' Net weight is gross minus pieces times packing weight, because multiplication binds
            ' first; e.g. 10.5 - 2 × 0.25 = 10. CalculateTotals repeats this formula.
            If cIRCol = 4 Then dgvPurchase(4, cIRRow).Value = Math.Round(Val(dgvPurchase(1, cIRRow).Value) - Val(dgvPurchase(2, cIRRow).Value) * Val(dgvPurchase(3, cIRRow).Value), 3)
            ' Fine silver is net weight times (tunch + wastage) percent; e.g. 10 × (91.5 + 1.5) /
            ' 100 = 9.3.
            If cIRCol = 7 Then dgvPurchase(7, cIRRow).Value = Math.Round(Val(dgvPurchase(4, cIRRow).Value) * (Val(dgvPurchase(5, cIRRow).Value) + Val(dgvPurchase(6, cIRRow).Value)) / 100, 3)
            If cIRCol = 9 Then
                ' In add mode, reaching the rate column puts "Total" in the unit-type cell, so
                ' CalculateTotals takes the rate as a lump sum.
                If Flag = 1 Then dgvPurchase(10, cIRRow).Value = "Total"
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The key handlers have no cell coordinates of their own, so they rely on the position stored
    ''' here.
    ''' </summary>
    Private Sub dgvPurchase_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPurchase.CellEnter
        EnterKey = False
        cIRRow = e.RowIndex
        cIRCol = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' On a match, the item name and code go into columns 0 and 11 and selection moves to column 1.
    ''' On no match, cIRCol is reset to 0 and the method returns without moving the selection.
    ''' DBNull columns are shown as "-".
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Itm_Code", ColItemCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            dgvPurchase(0, cIRRow).Value = IIf(IsDBNull(CurrDr("Itm_Name")) = False, CurrDr("Itm_Name"), "-")
            dgvPurchase(11, cIRRow).Value = IIf(IsDBNull(CurrDr("Itm_Code")) = False, CurrDr("Itm_Code"), "-")
            cIRCol = 1
        Else
            CurrDr.Close()
            cIRCol = 0
            Exit Sub
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        dgvPurchase.CurrentCell = dgvPurchase(cIRCol, cIRRow)
        dgvPurchase.Rows(cIRRow).Cells(cIRCol).Selected = True
    End Sub
    ''' <summary>
    ''' Rebuilds the purchase fine and making totals row by row, then the received fine total,
    ''' writing each rounded cell back before summing it. Any exception stops the pass and is shown
    ''' in a message box.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim cUnitRate As Double
        Dim cWeight As Double
        Dim cPcs As Integer
        tGross = 0.0
        tVAT = 0.0
        tMaking = 0.0
        Dim cFineTotal As Double
        Dim cFineRecd As Double
        Dim cfineSilver As Double
        Dim cLotName As String
        Dim cMaking As Double
        Dim cPcsType As String
        Dim cTunch As Double
        Dim cWstg As Double
        Dim cPkgWt As Double
        Dim cBadla As Double
        Dim cInputPurity As Double
        Dim r As Integer = 0
        Dim c As Integer = 0
        Dim InputBadla As Double = 0
        Dim OutputBadla As Double = 0
        Try
            For r = 0 To dgvPurchase.Rows.Count - 1
                cLotName = ""
                ' A Nothing cell compares equal to "" in Visual Basic, so blank trailing rows are
                ' skipped as well.
                If dgvPurchase(11, r).Value = "" Then
                    Continue For
                End If
                c = c + 1
                cWeight = Val(dgvPurchase(1, r).Value)
                cPcs = CInt(Val(dgvPurchase(2, r).Value))
                cPkgWt = Val(dgvPurchase(3, r).Value)
                dgvPurchase(4, r).Value = Math.Round(cWeight - (cPkgWt * cPcs), 3)
                cTunch = Val(dgvPurchase(5, r).Value)
                cWstg = Val(dgvPurchase(6, r).Value)
                dgvPurchase(7, r).Value = Math.Round(Val(dgvPurchase(4, r).Value) * (cTunch + cWstg) / 100, 3)
                cInputPurity = Val(dgvPurchase(8, r).Value)
                cUnitRate = Val(dgvPurchase(9, r).Value)
                cPcsType = dgvPurchase(10, r).Value
                ' The making charge depends on the unit type: PCS is rate × pieces, KG is rate ×
                ' gross weight from column 1, and Total is the rate itself. For example, rate 50
                ' with 4 pieces under PCS gives 200.
                If cPcsType = "PCS" Then
                    cMaking = cUnitRate * cPcs
                ElseIf cPcsType = "KG" Then
                    cMaking = cUnitRate * cWeight
                ElseIf cPcsType = "Total" Then
                    cMaking = cUnitRate
                End If
                cLotName = dgvPurchase(11, r).Value
                ' Sums the rounded fine value already written to column 7, so the total matches
                ' what the grid shows.
                cFineTotal = cFineTotal + Val(dgvPurchase(7, r).Value)
                tMaking = tMaking + cMaking
            Next
            txtFineSilverToRec.Text = cFineTotal
            txtMakingCharge.Text = tMaking
            'RECD
            r = 0
            ' Received fine is weight × purity / 100, rounded, less badla per thousand; e.g. 100
            ' at 60 gives 60, and badla 5 takes off 0.3, leaving 59.7.
            For r = 0 To dgvRecd.Rows.Count - 1
                If dgvRecd(0, r).Value <> "" Then
                    c = c + 1
                    cPcs = Val(dgvRecd(1, r).Value)
                    cWeight = Val(dgvRecd(2, r).Value.ToString)
                    ' ToString on an empty (Nothing) cell throws, so purity and badla fall back to
                    ' 0.
                    Try
                        cInputPurity = Val(dgvRecd(3, r).Value.ToString)
                    Catch ex As Exception
                        cInputPurity = 0
                    End Try
                    Try
                        cBadla = Val(dgvRecd(4, r).Value.ToString)
                    Catch ex As Exception
                        cBadla = 0
                    End Try
                    cInputPurity = Val(dgvRecd(3, r).Value)
                    cfineSilver = Math.Round(cWeight * cInputPurity / 100, 3)
                    cfineSilver = cfineSilver - ((cfineSilver * cBadla) / 1000)
                    dgvRecd(4, r).Value = Math.Round(cBadla, 3)
                    dgvRecd(5, r).Value = Math.Round(cfineSilver, 3)
                    cFineRecd = cFineRecd + Val(dgvRecd(5, r).Value)
                    tMaking = tMaking + cMaking
                End If
            Next
            txtFineSilverRecd.Text = cFineRecd

            ' Runs only after both fine totals and the making charge have been written to their
            ' text boxes.
            CalculateFinalBalances()
        Catch ex As Exception
            MessageBox.Show(ex.Message + "  Calculate Totals")
        End Try

    End Sub
    ''' <summary>
    ''' Tracks the received grid in its own cIGRow and cIGCol fields. Entering column 0 or 1 of a
    ''' "SILVER 49" row forces purity to 100.
    ''' </summary>
    Private Sub dgvRecd_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecd.CellEnter
        EnterKey = False
        cIGRow = e.RowIndex
        cIGCol = e.ColumnIndex
        If cIGCol = 0 Then
            If dgvRecd(0, cIGRow).Value = "SILVER 49" Then
                dgvRecd(3, cIGRow).Value = "100"
            End If
        End If
        If cIGCol = 1 Then
            If dgvRecd(0, cIGRow).Value = "SILVER 49" Then
                dgvRecd(3, cIGRow).Value = "100"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter on column 0 or 1 with no item opens item help and then batch selection. When a batch
    ''' is chosen, its purity, badla, ID, available pieces and available weight fill columns 3, 4,
    ''' 7, 9 and 10, which CheckIssQty checks later.
    ''' </summary>
    Private Sub dgvRecd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvRecd.KeyPress
        If e.KeyChar = Chr(13) Then
            If cIGCol = 0 Or cIGCol = 1 Then
                NotSelected = True
                If Trim(dgvRecd(0, cIGRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using frm = New masItem
                        frm.ShowDialog()
                    End Using
                    dgvRecd(0, cIGRow).Value = IName
                    dgvRecd(6, cIGRow).Value = ICode

                    Using frm = New SelectBatch
                        frm.ShowDialog()
                    End Using
                    If BatchSelected = "YES" Then
                        dgvRecd(3, cIGRow).Value = MetalPurity
                        dgvRecd(4, cIGRow).Value = BatchBadla
                        dgvRecd(7, cIGRow).Value = BatchID
                        dgvRecd(9, cIGRow).Value = BatQty
                        dgvRecd(10, cIGRow).Value = BatWt
                    End If
                End If
                ProcedureName = ""
            End If
            ' Column 10 of the received grid works like the purchase grid's last columns: totals,
            ' a trailing row, then the next row.
            If cIGCol = 10 Then
                CalculateTotals()
                Try
                    If dgvRecd(0, dgvRecd.RowCount - 1).Value <> "" Then dgvRecd.Rows.Add()
                Catch ex As Exception
                    dgvRecd.Rows.Add()
                End Try
                dgvRecd.CurrentCell = dgvRecd(0, cIGRow + 1)
            End If
        End If
    End Sub
    Private Sub dgvRecd_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRecd.KeyUp
        Try
            If cIGCol = 0 Then
                If dgvRecd(0, cIGRow).Value = "SILVER 49" Then
                    dgvRecd(3, cIGRow).Value = "100"
                End If
            End If
            If cIGCol = 1 Then
                If dgvRecd(0, cIGRow).Value = "SILVER 49" Then
                    dgvRecd(3, cIGRow).Value = "100"
                End If
            End If

            ' These three steps give the same rounded, badla-reduced fine value that
            ' CalculateTotals computes for column 5.
            If cIGCol = 5 Then dgvRecd(5, cIGRow).Value = Math.Round(Val(dgvRecd(2, cIGRow).Value) * Val(dgvRecd(3, cIGRow).Value) / 100, 3)
            If cIGCol = 5 Then dgvRecd(5, cIGRow).Value = Val(dgvRecd(5, cIGRow).Value) - ((Val(dgvRecd(5, cIGRow).Value) * Val(dgvRecd(4, cIGRow).Value)) / 1000)
            If cIGCol = 5 Then dgvRecd(5, cIGRow).Value = Math.Round(Val(dgvRecd(5, cIGRow).Value), 3)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Delete in the item column clears the name in column 0 and column 11.
    ''' </summary>
    Private Sub dgvRecd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvRecd.KeyDown
        If cIGCol = 0 And e.KeyCode = Keys.Delete Then
            dgvRecd(0, cIGRow).Value = ""
            dgvRecd(11, cIGRow).Value = ""
        End If
    End Sub
    ''' <summary>
    ''' SaveBillOK stays False unless every visited row passes all checks. The first failure shows a
    ''' message, selects the offending cell and exits. A row fails with a zero batch ID, pieces
    ''' above the batch's available pieces (e.g. 5 against 3), or weight above its available weight.
    ''' </summary>
    Private Sub CheckIssQty()
        Dim r As Integer = 0
        SaveBillOK = False
        For r = 0 To -(r = dgvRecd.RowCount - 1)
            If Val(dgvRecd(7, r).Value) = 0 Then
                MsgBox("You have not selected proper stock...")
                dgvRecd.Rows(r).Cells(0).Selected = True
                Exit Sub
            End If
            If Val(dgvRecd(1, r).Value) > Val(dgvRecd(9, r).Value) Then
                MsgBox("Your are issuing more PCS then available pcs ie. " + Str(dgvRecd(9, r).Value) + ". Please check")
                dgvRecd.Rows(r).Cells(1).Selected = True
                Exit Sub
            End If
            If Val(dgvRecd(2, r).Value) > Val(dgvRecd(10, r).Value) Then
                MsgBox("Your are issuing more weight then available weight ie. " + Str(dgvRecd(10, r).Value) + ". Please check")
                dgvRecd.Rows(r).Cells(2).Selected = True
                Exit Sub
            End If
        Next
        SaveBillOK = True
    End Sub
End Class
