''' <summary>
''' A Windows form for entering and browsing metal issue vouchers, each stored as one header row in
''' Consolidate_Trn and its item lines in Item_Trn, tied together by a shared control number (Cno).
''' Loading sets the voucher type and starts a blank voucher with the next free number. Pressing
''' Enter moves the user from the ref no to the date, then to the party code, then into the grid,
''' and each of these steps reloads the voucher stored under that number through MoveFields. The
''' navigation buttons also pick a number and call MoveFields. Flag tracks the form's state: 1 for a
''' new voucher, 2 once a stored voucher is loaded or Edit is pressed, and 3 after a save. Every
''' method shares the global connection, command and reader (CurrConn, CurrCmd, CurrDr), so each
''' reader is closed before the next command runs.
''' </summary>
Public Class trnIssueMfgr
    ''' <summary>
    ''' Voucher type set once on load. Every query filters by it, and it also forms the tail of the
    ''' control number.
    ''' </summary>
    Dim cVType As String
    ''' <summary>
    ''' Grid cell last entered, written by dgvIssue_CellEnter and read by the grid's Enter handling
    ''' and FillItemInGrid.
    ''' </summary>
    Dim cRow As Integer
    Dim cCol As Integer
    Dim Flag As Integer
    ''' <summary>
    ''' Control number of the voucher on screen. MoveFields takes it from the loaded header (empty
    ''' when none is found), and cmdSave_Click rebuilds it from the fields.
    ''' </summary>
    Dim xControlNo As String
    Dim xDate As String
    ''' <summary>
    ''' Dates built at save time in MM/dd/yyyy form and written into the SQL text as quoted
    ''' literals.
    ''' </summary>
    Dim vDate As String
    Dim CurrDate As String

    ''' <summary>
    ''' On a suitable screen the input panel is centred; otherwise the form scrolls and sizes itself
    ''' to its contents.
    ''' </summary>
    Private Sub trnIssueMfgr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        ' The type must be set before cmdAdd_Click, because GetRefNo filters the numbering by it.
        cVType = "METAL ISSUE"
        cmdAdd_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Maximizes the form and centres Panel1 in the working area, less 15% of its height. For
    ''' example, a working height of 1080 gives 918, so a 600-pixel panel gets a Top of 159.
    ''' </summary>
    Sub Center_Form()
        Dim ScreenWidth As Integer
        ScreenWidth = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim ScreenHeight As Integer
        ScreenHeight = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height - (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.Left = (ScreenWidth - Me.Panel1.Width) / 2
        Me.Panel1.Top = (ScreenHeight - Me.Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in each row header. The header widens to the text width plus 20
    ''' pixels when needed and never shrinks.
    ''' </summary>
    Private Sub dgvIssue_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvIssue.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)

        If Me.dgvIssue.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            Me.dgvIssue.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If

        Dim b As Brush = SystemBrushes.ControlText
        ' The number sits 15 pixels in from the row's left edge and is centred vertically in the
        ' row.
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub

    ''' <summary>
    ''' Empties every header box and both grids. The ref box is emptied too, so GetRefNo must refill
    ''' it afterwards.
    ''' </summary>
    Private Sub ClearFields()
        txtRefNo.Clear()
        txtVoucherDate.Clear()
        txtRemark.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtGSTno.Clear()

        dgvIssue.Rows.Clear()
        DeleteGrid.Rows.Clear()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' The save reads the picker, so a new voucher starts on today, not on the date of the one
        ' shown before.
        dtpVoucherDate.Value = Date.Now.Date
        ClearFields()
        ' Flag 1 marks the voucher as new. GetRefNo runs after ClearFields so the proposed number
        ' is not wiped.
        Flag = 1
        GetRefNo()
    End Sub
    ''' <summary>
    ''' Proposes the next ref no as the highest stored number plus one. For example, stored numbers
    ''' 1, 2 and 10 give 11.
    ''' </summary>
    Private Sub GetRefNo()
        Try
            Dim xRefNo As Integer = 0
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            ' Numbers run separately for each voucher type and financial year. VchrNo is text, so
            ' Val makes Max compare numbers and 11 follows 10, not "9".
            strSQL = "Select Max(Val(Vchrno)) as ID FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "'"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            ' An aggregate query returns one row even when nothing matches. With no vouchers of
            ' this type and year, ID comes back null, becomes 0, and the first number is 1.
            If CurrDr.HasRows Then
                CurrDr.Read()
                xRefNo = IIf(Not IsDBNull(CurrDr("ID")), CurrDr("ID"), 0)
            Else
                xRefNo = 0
            End If
            xRefNo = xRefNo + 1
            txtRefNo.Text = xRefNo.ToString

            If Not CurrDr.IsClosed Then
                CurrDr.Close()
            End If
            txtRefNo.Focus()
        Catch ex As Exception
            ' On failure the message is shown and the ref box keeps whatever it held.
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try
    End Sub

    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        ' Enter loads any voucher stored under the typed number before moving on to the date.
        If e.KeyChar = Chr(Keys.Enter) Then
            Call MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Loads one voucher header and its lines. With BillLedger off it finds the header by type,
    ''' year and ref no; with it on, it uses the control number in LedgerCno.
    ''' </summary>
    Private Sub MoveFields()

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        If BillLedger = False Then
            strSQL = "Select * FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "' And VchrNo=? "
        Else
            strSQL = "Select * FROM Consolidate_Trn WHERE Cno='" & LedgerCno & "' "
        End If

        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        If BillLedger = False Then
            CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
        End If
        CurrDr = CurrCmd.ExecuteReader
        ' A number with no voucher has no lines, so the lines of the voucher shown before stay out.
        xControlNo = ""
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' Finding a header marks the voucher as stored. When none is found, Flag and the
            ' header boxes keep their previous values.
            Flag = 2
            xControlNo = CurrDr("Cno").ToString
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            ' Setting the picker also rewrites the date box through dtpVoucherDate_ValueChanged,
            ' in the same dd/MM/yyyy form.
            dtpVoucherDate.Value = CurrDr("Vchrdt")

            txtRefNo.Text = CurrDr("VchrNo").ToString
            ' Only the party code is loaded here. The party's name, address and other details are
            ' filled by the party code's Enter handler.
            txtCsCode.Text = CurrDr("Pr_Code").ToString

        End If
        CurrDr.Close()

        Dim xRow As Integer = 0
        dgvIssue.Rows.Clear()
        DeleteGrid.Rows.Clear()

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' Only lines with an issued quantity above zero are loaded, in their saved serial order,
        ' so the grid rows come back in the order they were entered.
        strSQL = "Select * FROM Item_Trn WHERE Cno=? And Tr_Qiss>0 Order By Slno "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xControlNo & "")
        CurrDr = CurrCmd.ExecuteReader()


        Do While CurrDr.Read()
            dgvIssue.Rows.Add()
            dgvIssue(0, xRow).Value = CurrDr("Itm_name2")
            dgvIssue(1, xRow).Value = CurrDr("TR_QISS")
            dgvIssue(2, xRow).Value = CurrDr("Tr_PCS")
            dgvIssue(3, xRow).Value = CurrDr("Tr_Purity")
            dgvIssue(4, xRow).Value = CurrDr("Tr_PureWIss")
            dgvIssue(5, xRow).Value = CurrDr("Making_Charges")
            dgvIssue(6, xRow).Value = CurrDr("MakingPer")
            dgvIssue(7, xRow).Value = CurrDr("Tr_Nrr").ToString
            dgvIssue(11, xRow).Value = CurrDr("Itm_Code")

            ' DeleteGrid receives the same columns at the same row index as dgvIssue.
            DeleteGrid.Rows.Add()
            DeleteGrid(0, xRow).Value = CurrDr("Itm_name2")
            DeleteGrid(1, xRow).Value = CurrDr("TR_QISS")
            DeleteGrid(2, xRow).Value = CurrDr("Tr_PCS")
            DeleteGrid(3, xRow).Value = CurrDr("Tr_Purity")
            DeleteGrid(4, xRow).Value = CurrDr("Tr_PureWIss")
            DeleteGrid(5, xRow).Value = CurrDr("Making_Charges")
            DeleteGrid(6, xRow).Value = CurrDr("MakingPer")
            DeleteGrid(7, xRow).Value = CurrDr("Tr_Nrr").ToString
            DeleteGrid(11, xRow).Value = CurrDr("Itm_Code")

            xRow += 1
        Loop
        If Not CurrDr.IsClosed Then
            CurrDr.Close()
        End If
    End Sub
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The code reads two globals after ConvertDate: ReturnDate goes into the box, and
            ' xValidDate decides whether the date is accepted.
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                ' An invalid date keeps the focus on the date box, and the picker is left
                ' unchanged.
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtCsCode.Focus()
        End If
    End Sub
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' Keeps the text box in step whenever the picker changes, including when cmdAdd_Click or
        ' MoveFields sets it.
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then

            ' An empty code opens the party list unfiltered, and the chosen code comes back
            ' through LCode.
            If txtCsCode.Text = "" Then
                ProcedureName = "PHELP"
                FilterCode = ""
                Using masParty As New masParty
                    masParty.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                txtCsName.Text = CurrDr("Pr_Name")
                txtCsAddress.Text = CurrDr("Pr_Address").ToString
                txtCsCity.Text = CurrDr("City_Name").ToString
                txtCsPin.Text = CurrDr("City_Pin").ToString
                txtCsPhone.Text = CurrDr("Pr_Phone").ToString
                txtGSTno.Text = CurrDr("PR_GSTNO").ToString
            Else
                MsgBox("No Customer available.")
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()

            ' After the party details are filled, the voucher stored under the current ref no is
            ' reloaded, and its lines replace whatever the grid held.
            GetCityState(txtCsCity.Text)
            Call MoveFields()
            ' Makes sure the grid ends with a blank row to type into. On an empty grid the index
            ' RowCount - 1 is -1 and throws, so the Catch adds the first row.
            Try
                If dgvIssue(0, dgvIssue.RowCount - 1).Value <> "" Then
                    dgvIssue.Rows.Add()
                End If
            Catch Ex As Exception
                dgvIssue.Rows.Add()
            End Try
            ' Puts the cursor in the item name column of the last row.
            dgvIssue.CurrentCell = dgvIssue(0, dgvIssue.Rows.Count - 1)
            dgvIssue.Rows(dgvIssue.Rows.Count - 1).Cells(0).Selected = True
        End If
    End Sub

    Private Sub dgvIssue_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIssue.CellEnter
        ' Records the cell just entered for the grid's Enter handling and clears the global
        ' EnterKey.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub
    Private Sub dgvIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvIssue.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' An empty item name opens the item list, whose choice comes back through ICode.
            If cCol = 1 Then
                If Trim(dgvIssue(0, cRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using frm As New masItem
                        frm.ShowDialog()
                    End Using
                End If
                ' FillItemInGrid receives whatever code ICode holds, and ProcedureName is cleared
                ' afterwards so the list opens normally elsewhere.
                FillItemInGrid(ICode)
                ProcedureName = ""
            End If
            ' Fine metal is the weight times the tunch percent. For example, 250 at 99 gives 247.5.
            If cCol = 4 Then dgvIssue(4, cRow).Value = Math.Round(Val(dgvIssue(1, cRow).Value) * Val(dgvIssue(3, cRow).Value) / 100, 3)
        End If
    End Sub
    ''' <summary>
    ''' Looks up an item by code. A found item writes its name into column 0 and its code into
    ''' column 11, with "-" standing in for a null value, then moves the cursor to the weight
    ''' column.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", ColItemCode & "")
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            dgvIssue(0, cRow).Value = IIf(Not IsDBNull(CurrDr("Itm_Name")), CurrDr("Itm_Name"), "-")
            dgvIssue(11, cRow).Value = IIf(Not IsDBNull(CurrDr("Itm_Code")), CurrDr("Itm_Code"), "-")
            cCol = 1
        Else
            CurrDr.Close()
            ' An unknown code resets cCol and leaves the current cell where it was.
            cCol = 0
            Exit Sub
        End If
        If Not CurrDr.IsClosed Then
            CurrDr.Close()
        End If
        ' Changing CurrentCell fires dgvIssue_CellEnter, which stores the new cell in cRow and
        ' cCol.
        dgvIssue.CurrentCell = dgvIssue(cCol, cRow)
        dgvIssue.Rows(cRow).Cells(cCol).Selected = True
    End Sub

    Private Sub DeleteRecord()


    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")

        BillLedger = False
        ' The control number keys the header and every line of this voucher. It joins the
        ' financial year, party code, upper-cased ref no padded to six places and voucher type,
        ' so party "P1" with ref "7" gives FinYear & "P1000007METAL ISSUE". The fixed width keeps
        ' party "P1" with ref "23" apart from party "P12" with ref "3". A different party with the
        ' same ref no gets a different key.
        xControlNo = FinYear & txtCsCode.Text & Microsoft.VisualBasic.Right("000000" & UCase(txtRefNo.Text), 6) & cVType
        ' A voucher marked saved is refused until cmdAdd_Click or MoveFields changes Flag.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        If Flag = 2 Then
            DeleteRecord()
        End If
        ' The connection is reopened with CurrString and all later work goes through CurrCmd bound
        ' to CurrTrans, so the header and every line commit or roll back together.
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try
            Dim RwNo As Integer = 0
            Dim Na As String
            Dim xItemCode As String
            Dim xWt As Double
            Dim xPieces As Double
            Dim xPurity As Double
            Dim xPureWt As Double
            Dim xLabour As Double
            Dim xMakingPer As String
            Dim xNarr As String

            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? "
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("?", xControlNo)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            ' An existing header under this control number is updated in place; otherwise a new
            ' header is inserted.
            If CurrDr.HasRows Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Company_Code='" & CompCode & "',Cno=?,Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo=?,VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code=?, Cn_Narr=? WHERE Cno=?"
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", xControlNo)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRemark.Text)
                CurrCmd.Parameters.AddWithValue("?", xControlNo)
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Company_Code,Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Narr) VALUES " _
                    & "('" & CompCode & "',?,'" & CurrDate & "','" & cVType & "',?,'" & vDate & "', '" & FinYear & "',?,? ) "
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", xControlNo)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRemark.Text)
            End If
            ' The lookup reader is closed before the same command runs again on the connection.
            If Not CurrDr.IsClosed Then
                CurrDr.Close()
            End If
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' A voucher saved again replaces its lines, so they are not stored twice.
            CurrCmd.CommandText = "DELETE FROM Item_Trn WHERE Cno=?"
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("?", xControlNo)
            CurrCmd.ExecuteNonQuery()

            ' Rows with an empty item name, such as the trailing blank row, are skipped. Numeric
            ' cells go through Val, so text that is not a number is stored as 0.
            For RwNo = 0 To dgvIssue.Rows.Count - 1
                Na = ""
                If dgvIssue(0, RwNo).Value <> "" Then
                    xItemCode = dgvIssue(11, RwNo).Value
                    xWt = Val(dgvIssue(1, RwNo).Value)
                    xPieces = Val(dgvIssue(2, RwNo).Value)
                    xPurity = Val(dgvIssue(3, RwNo).Value)
                    xPureWt = Val(dgvIssue(4, RwNo).Value)
                    xLabour = Val(dgvIssue(5, RwNo).Value)
                    xMakingPer = dgvIssue(6, RwNo).Value
                    xNarr = UCase(CStr(dgvIssue(7, RwNo).Value))
                    ' Issue lines store their weight and fine weight in the issue columns, with
                    ' zero in the receipt and wastage columns. SLNO is the grid row index, so
                    ' filled rows 0 and 2 are stored as 0 and 2, and MoveFields sorts by it.
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,TR_QISS,TR_QREC,Tr_PureWIss,Tr_PureWRec,Tr_PCS,Tr_Purity,Tr_Wstg,Making_Charges,MakingPer,SLNO,Itm_Name2,Tr_Nrr) VALUES " _
                                    & "('" & CompCode & "',?,'" & CurrDate & "','" & cVType & "', ?,?,'" & vDate & "',?," & xWt & ",'0'," & xPureWt & ",'0'," & xPieces & "," & xPurity & "," & 0 & "," & xLabour & ",?," & RwNo & ",?,?) "
                    CurrCmd.Parameters.Clear()
                    CurrCmd.Parameters.AddWithValue("?", xControlNo)
                    CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                    CurrCmd.Parameters.AddWithValue("?", xItemCode & "")
                    CurrCmd.Parameters.AddWithValue("?", xMakingPer & "")
                    CurrCmd.Parameters.AddWithValue("?", dgvIssue(0, RwNo).Value)
                    CurrCmd.Parameters.AddWithValue("?", xNarr & "")

                    If Not CurrDr.IsClosed Then
                        CurrDr.Close()
                    End If
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If

            Next RwNo

            Flag = 3

            ' Flag 3 is set, the transaction commits, and then a fresh voucher is started.
            CurrTrans.Commit()
            CurrConn.Close()
            MsgBox("The Issue has been saved.")
            cmdAdd_Click(sender, e)

        Catch ex As Exception
            ' Any failure in the header or lines undoes the whole voucher.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Marks the shown voucher as stored, so the next save takes the Flag 2 path.
        Flag = 2
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

    End Sub

    ''' <summary>
    ''' Shows the first voucher of this type and year. BillLedger is reset so MoveFields searches by
    ''' number. VchrNo is sorted as text, so numbers 1, 2 and 10 give "1" first.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        BillLedger = False
        CurrCmd = New OleDb.OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [VchrNo]", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("VchrNo").ToString
        End If
        ' When no voucher exists, the ref box keeps its number and MoveFields reloads that number.
        CurrDr.Close()
        Call MoveFields()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' This steps the number by one rather than to the next stored voucher, so a missing number
        ' shows an empty grid under the header shown before.
        txtRefNo.Text = Val(txtRefNo.Text) - 1
        Call MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' An empty or non-numeric ref counts as 0 under Val, so Next gives 1.
        txtRefNo.Text = Val(txtRefNo.Text) + 1
        Call MoveFields()
    End Sub

    ''' <summary>
    ''' Shows the last voucher in text order. For numbers 1, 2 and 10 the descending text sort puts
    ''' "2" first, so that is the one shown.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        BillLedger = False
        CurrCmd = New OleDb.OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [VchrNo]Desc", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()
        Call MoveFields()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
