' Records an opening stock voucher for silver items entered in a grid, and saves it as one header
' row plus one row per item across three tables. Opening the form or pressing Add clears the grid
' and proposes the next voucher number for this voucher type and financial year. While the user
' types, grid key handlers look up items and recompute net weight, fine weight and making charges,
' and CalculateTotals rolls them into the two total boxes. Save then writes everything inside one
' transaction keyed by a control number built from the year, the reference number and the voucher
' type.
Imports System.Data.OleDb
Public Class trnOpeningStockKachhi
    ''' <summary>
    ''' Mode switch read by Save and KeyUp: 1 is a fresh voucher (set by cmdAdd_Click), 2 makes Save
    ''' call DeleteRecord first, and 3 makes Save refuse with a message.
    ''' </summary>
    Dim Flag As Integer
    Dim cVType As String
    Dim TrnCode As String
    ''' <summary>
    ''' Row and column of the grid cell last entered, set by CellEnter and read by the key handlers
    ''' and FillItemInGrid to know which cell the user is working in.
    ''' </summary>
    Dim cIRRow, cIRCol, cIGRow, cIGCol As Integer
    Dim GoldRate, SilverRate As Double
    Dim GoldGm, SilverGm As Double
    Dim MetalName As String
    Dim tGross, tVAT, tMaking As Double
    Dim vDate As String
    Dim xControlno As String
    Dim SaveBillOK As Boolean
    Private Sub trnOpeningStockKachhi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK Then
            ' On a screen that passes the resolution check the form is maximised with its panel
            ' centred; otherwise the form scrolls and sizes itself to its content.
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        cVType = "OPENING STOCK KACHHI"
        ' Every session starts as a new blank voucher with its proposed number.
        Call cmdAdd_Click(sender, e)
        If MainModule.BillLedger Then
            Call MoveFields()
        End If
    End Sub

    Sub Center_Form()
        Dim X_Resolution As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Only 85% of the working height is used, so the panel sits higher than true centre; for a
        ' working height of 1000 and a panel 600 tall, Y is 850 and Top becomes 125.
        Dim Y_Resolution As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (X_Resolution - Me.Panel1.Width) / 2
        Me.Panel1.Top = (Y_Resolution - Me.Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Prepares a value for embedding in a quoted SQL literal: Nothing and DBNull become an empty
    ''' string, and each single quote is doubled so the text stays inside its quotes.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return Replace(CStr(Value), "'", "''")
    End Function

    ''' <summary>
    ''' Resets the form to an empty new voucher; the proposed number comes from GetRefNumber, and
    ''' Flag 1 lets KeyUp default the unit column.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        txtRefNo.Clear()
        dgvOpenStock.Rows.Clear()
        Call GetRefNumber()
        BillLedger = False
        xControlno = ""
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        Flag = 1
        txtRefNo.Focus()
    End Sub

    ''' <summary>
    ''' Proposes the next voucher number as the highest stored Vchrno for this voucher type and
    ''' financial year plus one; with no matching rows Max returns NULL, which becomes 0 and gives
    ''' 1, and a highest value of 41 gives 42.
    ''' </summary>
    Private Sub GetRefNumber()
        Dim MaxNumber As Integer = 0
        Try
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            strSQL = "Select Max(Vchrno) as ID FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "'"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                MaxNumber = IIf(Not IsDBNull(CurrDr.Item("ID")), CurrDr.Item("ID"), 0)
            Else
                MaxNumber = 0
            End If

            MaxNumber += 1
            txtRefNo.Text = MaxNumber.ToString
            ' The shared reader must be closed, because an OleDb connection allows only one open
            ' reader while other commands run on it.
            If Not CurrDr.IsClosed Then CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim CName As String
        Dim ICode As String
        Dim NoPkgs As Double
        Dim i As Integer
        Dim wtperpkg, pWt, NoPcs, Gwt, Wstg, fWt As Double
        Dim Lbr As Double
        Dim Lper As String
        SaveBillOK = False
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        BillLedger = False
        ' Control number that ties the header, item and batch rows of this voucher together; it
        ' includes the upper-cased reference number, so the same number in different case maps to
        ' one voucher.
        xControlno = FinYear & "OS" & UCase(txtRefNo.Text) & cVType
        If Flag = 2 Then
            Call DeleteRecord()
        End If
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        ' The connection is reopened from the connection string so the transaction starts on a
        ' fresh connection; every statement below runs under it until commit or rollback.
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try

            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno='" & SqlText(xControlno) & "' "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            ' If a header with this control number exists it is updated in place; otherwise a new
            ' one is inserted. Either way it stores the totals from the two total boxes.
            If CurrDr.HasRows Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Company_Code='" & CompCode & "',Cno='" & SqlText(xControlno) & "',Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo='" & SqlText(txtRefNo.Text) & "',VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code='OS',FineMetalR=" & Val(txtFineSilverToRec.Text) & ",LabourChg=" & Val(txtMakingCharge.Text) & " WHERE Cno='" & SqlText(xControlno) & "'"
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Company_Code,Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,FineMetalR,LabourChg) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "','" & SqlText(txtRefNo.Text) & "','" & vDate & "', '" & FinYear & "','OS'," & Val(txtFineSilverToRec.Text) & "," & Val(txtMakingCharge.Text) & ") "
            End If
            ' The reader from the existence check must be closed before the header statement can
            ' run on the same connection.
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            For i = 0 To dgvOpenStock.Rows.Count - 1
                CName = ""
                ' Rows with an empty item name (column 0) are skipped, such as the blank row that
                ' KeyPress appends at the end of the grid.
                If dgvOpenStock(0, i).Value <> "" Then
                    ICode = dgvOpenStock(10, i).Value
                    NoPkgs = Val(dgvOpenStock(1, i).Value)
                    wtperpkg = Val(dgvOpenStock(2, i).Value)
                    pWt = Val(dgvOpenStock(3, i).Value)
                    NoPcs = Val(dgvOpenStock(4, i).Value)
                    Gwt = Val(dgvOpenStock(5, i).Value)
                    Wstg = Val(dgvOpenStock(6, i).Value)
                    fWt = Val(dgvOpenStock(7, i).Value)
                    Lbr = Val(dgvOpenStock(8, i).Value)
                    ' Column 9 holds the making unit (PCS, KG or Total) that CalculateTotals uses;
                    ' it is stored as text.
                    Lper = dgvOpenStock(9, i).Value
                    ' The grid row index is stored as SLNO, so it is the row's position in the
                    ' grid at save time; columns 1, 2, 3, 5 and 6 go into the receipt quantity,
                    ' pieces, package weight, purity and wastage fields.
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_Metal,TR_QREC,TR_QISS,Tr_PCS,PkgWt,Tr_Purity,Tr_Wstg,Making_Charges,MakingPer,SLNO,Itm_Name2) " & _
                       "VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "', 'OS','" & SqlText(txtRefNo.Text) & "','" & vDate & "','" & SqlText(ICode) & "','Silver'," & NoPkgs & ",'0'," & wtperpkg & "," & pWt & "," & Gwt & "," & Wstg & "," & Lbr & ",'" & SqlText(Lper) & "'," & i & ",'" & SqlText(dgvOpenStock(0, i).Value) & "') "
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    ' The batch row is matched on control number and item code only, so an
                    ' existing row for that pair is overwritten instead of a second one being
                    ' added.
                    strSQL = "SELECT * FROM Batch_Trn WHERE Cno='" & SqlText(xControlno) & "' And Itm_Code='" & SqlText(ICode) & "'"
                    CurrCmd.CommandText = strSQL
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        CurrCmd.CommandText = "Update Batch_Trn Set Company_Code='" & CompCode & "',Cno='" & SqlText(xControlno) & "',Cdt='" & CurrDate & "',VType='" & cVType & "',Pr_Code='OS',VchrNo='" & SqlText(txtRefNo.Text) & "',VchrDt='" & vDate & "',Bt_Metal='Silver',Itm_Code='" & SqlText(ICode) & "',Bt_QREC=" & NoPkgs & ",Bt_QISS='0',Bt_PCS=" & wtperpkg & ",PkgWt=" & pWt & ",Bt_Purity=" & Gwt & ",Bt_Wstg=" & Wstg & ",Bt_PureWt=" & fWt & ",Making_Charges=" & Lbr & ",MakingPer='" & SqlText(Lper) & "',SLNO=" & i & ",Itm_Name2='" & SqlText(dgvOpenStock(0, i).Value) & "' Where Itm_Code='" & SqlText(ICode) & "' And Cno='" & SqlText(xControlno) & "'"
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    Else
                        CurrCmd.CommandText = "INSERT INTO Batch_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Bt_Metal,Itm_Code,Bt_QREC,Bt_QISS,Bt_PCS,PkgWt,Bt_Purity,Bt_Wstg,Bt_PureWt,Making_Charges,MakingPer,SLNO,Itm_Name2) " & _
                                        "VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "','OS','" & SqlText(txtRefNo.Text) & "','" & vDate & "','Silver','" & SqlText(ICode) & "'," & NoPkgs & ",'0'," & wtperpkg & "," & pWt & "," & Gwt & "," & Wstg & "," & fWt & "," & Lbr & ",'" & SqlText(Lper) & "'," & i & ",'" & SqlText(dgvOpenStock(0, i).Value) & "') "
                        If Not CurrDr.IsClosed Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    End If

                End If
            Next
            ' Flag is set before the commit; on success cmdAdd_Click below resets it to 1 and
            ' clears the form for the next voucher.
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The PURCHASE has been saved.")
            CurrConn.Close()
            Call cmdAdd_Click(sender, e)
        Catch ex As Exception
            ' Any failure undoes every statement of this save, so the header and its item rows are
            ' written together or not at all.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the item and header rows of the current control number, then blanks the numeric and
    ''' text fields of each matching batch row instead of deleting it. It runs before Save opens its
    ''' transaction, so it is not undone if the save later fails.
    ''' </summary>
    Private Sub DeleteRecord()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        strSQL = "DELETE FROM Item_Trn WHERE Cno='" & SqlText(xControlno) & "'"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        strSQL = "DELETE FROM Consolidate_Trn WHERE Cno='" & SqlText(xControlno) & "'"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        Dim ICode As String
        Dim SlNo, tr As Integer
        tr = 0
        ' Each DeleteGrid row gives an item code in column 10 and a serial number in column 11,
        ' and the batch row must match both along with the control number.
        For tr = 0 To DeleteGrid.RowCount - 1
            ICode = DeleteGrid.Item(10, tr).Value
            SlNo = Val(DeleteGrid.Item(11, tr).Value)
            strSQL = "UPDATE Batch_Trn SET Bt_Qrec=" & 0 & ", Bt_Pcs=" & 0 & ", PkgWt=" & 0 & ", Bt_Purity=" & 0 & ", Bt_Wstg=" & 0 & ", Bt_PureWt=" & 0 & ", Bt_Badla=" & 0 & ", Making_Charges=" & 0 & ", MakingPer='',Itm_Name2='' WHERE Cno='" & SqlText(xControlno) & "' And Itm_code='" & SqlText(ICode) & "' And SlNo=" & SlNo & " "
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.ExecuteNonQuery()
        Next
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click


    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

    End Sub

    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click

    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click

    End Sub
    Private Sub MoveFields()

    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number in each row header and widens the header to the text width plus
    ''' 20 pixels whenever a number needs more room.
    ''' </summary>
    Private Sub dgvOpenStock_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvOpenStock.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)

        If dgvOpenStock.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            dgvOpenStock.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If

        Dim b As Brush = SystemBrushes.ControlText

        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub

    Private Sub dgvOpenStock_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOpenStock.CellEnter
        ' Records the entered cell so the key handlers act on the cell the user is in.
        EnterKey = False
        cIRRow = e.RowIndex
        cIRCol = e.ColumnIndex
    End Sub
    Private Sub dgvOpenStock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvOpenStock.KeyPress
        ' Only the Enter key is handled; other keys fall through to the grid's normal behaviour.
        If e.KeyChar <> Chr(13) Then Exit Sub
        If cIRCol = 1 Then
            NotSelected = True
            ' If the row has no item name yet, the item help dialog is shown and the chosen name
            ' and code are read back from the IName and ICode values it sets.
            If Trim(dgvOpenStock.Item(0, cIRRow).Value) = "" Then

                ProcedureName = "IHELP"
                Using frm As New masItem
                    frm.ShowDialog()
                End Using
                dgvOpenStock.Item(0, cIRRow).Value = IName
                dgvOpenStock.Item(10, cIRRow).Value = ICode
            End If
            ' The item code in column 10 is checked against the item master, which refreshes the
            ' name and moves to column 1, or resets the column to 0 when the code is not found.
            Call FillItemInGrid(dgvOpenStock.Item(10, cIRRow).Value)
            ProcedureName = ""
        End If
        ' Enter on the last column finishes the row: totals are recomputed, a blank row is
        ' appended if the last row already holds an item, and focus moves to the next row's first
        ' column.
        If cIRCol = 11 Then
            Call CalculateTotals()
            Try
                If dgvOpenStock.Item(0, dgvOpenStock.RowCount - 1).Value <> "" Then
                    dgvOpenStock.Rows.Add()
                End If
            Catch EX As Exception
                dgvOpenStock.Rows.Add()
            End Try
            If cIRRow + 1 < dgvOpenStock.RowCount Then
                dgvOpenStock.CurrentCell = dgvOpenStock.Item(0, cIRRow + 1)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Looks up an item code in the item master and copies its name and code into the current row,
    ''' using "-" for null fields. On a miss it leaves the row unchanged, sets the column to 0 and
    ''' returns without moving the current cell.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code='" & SqlText(ColItemCode) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            dgvOpenStock.Item(0, cIRRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Name")), "-", CurrDr.Item("Itm_Name"))
            dgvOpenStock.Item(10, cIRRow).Value = IIf(IsDBNull(CurrDr.Item("Itm_Code")), "-", CurrDr.Item("Itm_Code"))
            cIRCol = 1
        Else
            CurrDr.Close()
            cIRCol = 0
            Exit Sub
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        dgvOpenStock.CurrentCell = dgvOpenStock.Item(cIRCol, cIRRow)
        dgvOpenStock.Rows(cIRRow).Cells(cIRCol).Selected = True
    End Sub


    ''' <summary>
    ''' Recomputes each item row and the voucher totals. Net weight (column 4) is gross minus
    ''' package weight times package count, and fine weight (column 7) is net times (purity plus
    ''' wastage) / 100, both rounded to 3 places. For example, gross 10, 2 packages of 0.5 and
    ''' purity 90 plus wastage 2 give a net of 9 and a fine of 8.28.
    ''' </summary>
    Private Sub CalculateTotals()
        tGross = 0
        tVAT = 0
        tMaking = 0
        Dim Weight, ITotal As Double
        Dim ItemCount, tPcs As Integer
        Dim CName As String
        Dim Lbr, Amount, Tunch, Wstg As Double
        Dim Unit As String
        Dim tpkgwt As Double
        Dim i As Integer = 0
        Try
            i = 0
            For i = 0 To dgvOpenStock.Rows.Count - 1
                CName = ""
                ' Rows with no item code, including rows cleared by Delete, are left out of the
                ' totals.
                If dgvOpenStock.Item(10, i).Value = "" Then
                    Continue For
                End If
                ItemCount = ItemCount + 1
                Weight = Val(dgvOpenStock.Item(1, i).Value)
                tPcs = Val(dgvOpenStock.Item(2, i).Value)
                tpkgwt = Val(dgvOpenStock.Item(3, i).Value)
                dgvOpenStock.Item(4, i).Value = Math.Round(Weight - tpkgwt * tPcs, 3)
                Tunch = Val(dgvOpenStock.Item(5, i).Value)
                Wstg = Val(dgvOpenStock.Item(6, i).Value)
                dgvOpenStock.Item(7, i).Value = Math.Round(Val(dgvOpenStock.Item(4, i).Value) * (Tunch + Wstg) / 100, 3)
                Lbr = Val(dgvOpenStock.Item(8, i).Value)
                Unit = dgvOpenStock.Item(9, i).Value
                Amount = 0
                ' Making is the rate times the package count for PCS, the rate times the gross
                ' weight for KG, or the rate itself for Total; with rate 5, 2 packages and gross
                ' 10 these give 10, 50 and 5, and any other unit gives 0.
                If Unit = "PCS" Then
                    Amount = Lbr * tPcs
                ElseIf Unit = "KG" Then
                    Amount = Lbr * Weight
                ElseIf Unit = "Total" Then
                    Amount = Lbr
                End If
                CName = dgvOpenStock.Item(10, i).Value
                ITotal = ITotal + Val(dgvOpenStock.Item(7, i).Value)
                tMaking = tMaking + Amount
            Next
            ' These two boxes are the values Save stores in the header as FineMetalR and
            ' LabourChg.
            txtFineSilverToRec.Text = ITotal
            txtMakingCharge.Text = tMaking

        Catch EX As Exception
            MessageBox.Show(EX.Message & "  Calculate Totals")
        End Try
    End Sub

    Private Sub dgvOpenStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvOpenStock.KeyDown
        ' Delete on the name column clears both name and code, which removes the row from the
        ' totals and from saving.
        If cIRCol = 0 And e.KeyCode = Keys.Delete Then
            dgvOpenStock.Item(0, cIRRow).Value = ""
            dgvOpenStock.Item(10, cIRRow).Value = ""
        End If
    End Sub

    Private Sub dgvOpenStock_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvOpenStock.KeyUp
        Try
            ' The same net and fine formulas as CalculateTotals are applied to one row when a key
            ' is released on the column that holds the result.
            If cIRCol = 4 Then
                dgvOpenStock.Item(4, cIRRow).Value = Math.Round(Val(dgvOpenStock.Item(1, cIRRow).Value) - Val(dgvOpenStock.Item(2, cIRRow).Value) * Val(dgvOpenStock.Item(3, cIRRow).Value), 3)
            End If
            If cIRCol = 7 Then
                dgvOpenStock.Item(7, cIRRow).Value = Math.Round(Val(dgvOpenStock.Item(4, cIRRow).Value) * (Val(dgvOpenStock.Item(5, cIRRow).Value) + Val(dgvOpenStock.Item(6, cIRRow).Value)) / 100, 3)
            End If
            If cIRCol = 9 Then
                ' On a new voucher the unit column is always forced to Total, so making is charged
                ' as a flat amount.
                If Flag = 1 Then
                    dgvOpenStock.Item(9, cIRRow).Value = "Total"
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
