''' <summary>
''' Sale voucher entry form. It numbers a new voucher per voucher type and financial year, and looks
''' up a customer whose state decides between local tax (CGST plus SGST) and central tax (IGST). It
''' also collects item rows in a grid, totals them to a whole-number net, and on save writes the
''' header, item rows, stock issue quantities and ledger postings in one transaction. Control runs
''' from Load through cmdAdd_Click to Enter-key driven entry: voucher number, date, customer code,
''' then the grid. CalculateTotals fills both the form fields and the class totals that SaveLedgers
''' reads later. The navigation buttons load saved vouchers through MoveFields, which sets Flag to 2
''' and copies the lines into DeleteGrid so that a re-save or delete can reverse stock first. The
''' shared connection, command and reader are reused by every step, so each reader is closed before
''' the next statement runs on that connection.
''' </summary>
Public Class trnSaleWS
    ''' <summary>
    ''' cmdSave_Click reads this value: 3 refuses a second save, and 2 makes it call DeleteRecord
    ''' before writing.
    ''' </summary>
    Dim Flag As Integer 'Flag=1 -> ADD  Flag=2 -> MODIFY  Flag=3 -> SAVE (AFTER SAVE)
    ''' <summary>
    ''' Voucher type copied from VchrType at load. It filters numbering and navigation queries and
    ''' forms the last part of the control number.
    ''' </summary>
    Dim cVType As String
    Dim TrnCode As String
    ''' <summary>
    ''' Grid cell last entered, set by dgvPurchase_CellEnter. The key handlers use it to decide what
    ''' Enter or a key release does.
    ''' </summary>
    Dim cIRRow As Integer
    Dim cIRCol As Integer
    Dim cIGRow As Integer
    Dim cIGCol As Integer
    Dim GoldRate As Double
    Dim SilverRate As Double
    Dim GoldGm As Double
    Dim SilverGm As Double
    Dim MetalName As String
    ''' <summary>
    ''' Running gross built by CalculateTotals and shown in txtGross.
    ''' </summary>
    Dim tGross As Double
    Dim xTrnCode As String
    Dim vDate As String
    Dim xControlno As String
    Dim xPartyType As String
    ''' <summary>
    ''' The ...3 fields hold per-row (x) and running (t) taxable and tax amounts only for rows whose
    ''' GST rate is exactly 3. SaveLedgers turns the t totals into separate ledger lines.
    ''' </summary>
    Dim xIgstAmt3 As Double
    Dim tIgstAmt3 As Double
    Dim xIgstTax3 As Double
    Dim tIgstTax3 As Double
    Dim xSGSTTax3 As Double
    Dim xCGSTTax3 As Double
    Dim tCGSTTax3 As Double
    Dim tSGSTTax3 As Double
    Dim xLTaxable3 As Double
    Dim tLTaxable3 As Double

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Return (CStr(Value) & "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Centers the panel when ScreenResOK is set, otherwise lets the form grow and scroll. It then
    ''' starts a blank voucher.
    ''' </summary>
    Private Sub trnSaleWS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' Must be set before cmdAdd_Click, because GetRefNumber filters by cVType.
        cVType = VchrType
        cmdAdd_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Maximizes the form and centers Panel1 within the working area, minus 15 percent of its
    ''' height. For example, a 1000-pixel height gives Frm_y 850, and a 600-pixel panel then gets
    ''' Top 125.
    ''' </summary>
    Public Sub Center_Form()
        Dim Frm_x As Integer
        Dim Frm_y As Integer
        Frm_x = Screen.PrimaryScreen.WorkingArea.Size.Width
        Frm_y = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 15 / 100
        WindowState = Windows.Forms.FormWindowState.Maximized
        Panel1.Left = (Frm_x - Panel1.Width) / 2
        Panel1.Top = (Frm_y - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Paints a 1-based row number in each row header. The header widens to text width plus 20 when
    ''' needed and never shrinks here.
    ''' </summary>
    Private Sub dgvPurchase_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvPurchase.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
        If dgvPurchase.RowHeadersWidth < Convert.ToInt32(size.Width + 20) Then
            dgvPurchase.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If
        Dim b As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub

    ''' <summary>
    ''' Resets customer and total fields only; the voucher number, grid, tax list and round-off are
    ''' left as they are.
    ''' </summary>
    Private Sub ClearFields()
        txtVoucherDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtGSTno.Clear()
        txtGross.Text = "0"
        txtCGSTAmt.Text = "0"
        txtIGSTAmt.Text = "0"
        txtSGSTAmt.Text = "0"
        txtNetValue.Text = "0"
    End Sub

    ''' <summary>
    ''' Proposes the next voucher number as the highest VchrNo for this type and financial year plus
    ''' one. Errors are shown in a message and leave txtVchrNo unchanged.
    ''' </summary>
    Private Sub GetRefNumber()
        Dim RefNo As Integer
        Try
            RefNo = Nothing
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            strSQL = "Select Max(VchrNo) as ID FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "'"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' Max returns DBNull when no voucher exists yet, which becomes 0, so the first
                ' voucher of a year is numbered 1.
                RefNo = IIf(Not IsDBNull(CurrDr.Item("ID")), CurrDr.Item("ID"), 0)
            Else
                RefNo = 0
            End If
            ' For example, a stored maximum of 41 gives 42.
            RefNo = RefNo + 1
            txtVchrNo.Text = RefNo.ToString
            If CurrDr.IsClosed = False Then CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try
    End Sub

    Private Sub txtVchrNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVchrNo.KeyPress
        If e.KeyChar = ChrW(13) Then txtVoucherDate.Focus()
    End Sub

    ''' <summary>
    ''' On Enter, ConvertDate normalises the typed text into ReturnDate and xValidDate. A date that
    ''' does not parse keeps focus here, so the customer code cannot be reached.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                ' Setting the picker fires dtpVoucherDate_ValueChanged, which rewrites the box as
                ' dd/MM/yyyy.
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtCsCode.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Keeps the text box in step with the picker; cmdSave_Click reads the voucher date from the
    ''' picker, not the text.
    ''' </summary>
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' On Enter, an empty code first opens the party help dialog, which is filtered by FilterCode
    ''' and ProcedureName, and takes LCode from it. The party is then loaded, its tax type set, the
    ''' tax list rebuilt, and focus moved to the first cell of the last grid row.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = ChrW(13) Then
            If txtCsCode.Text = "" Then
                FilterCode = "006"
                ProcedureName = "PHELP"
                Using P As New masParty
                    P.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code='" & SqlText(txtCsCode.Text) & "'", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                txtCsName.Text = CurrDr.Item("Pr_Name")
                txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
                txtCsCity.Text = CurrDr.Item("City_Name").ToString
                txtCsPin.Text = CurrDr.Item("City_Pin").ToString
                txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
                txtGSTno.Text = CurrDr.Item("PR_GSTNO").ToString
                Call GetCityState(txtCsCity.Text)

                ' A party in the same state as myState is local ("L", tax split into CGST and SGST
                ' by CalculateTotals); any other is central ("C", whole tax as IGST).
                If PartyState = myState Then
                    xPartyType = "L"
                Else
                    xPartyType = "C"
                End If
                ' Must follow the xPartyType assignment, because TaxBind filters the tax list by
                ' it.
                Call TaxBind()
                Try
                    ' Adds a row only when the last row already has an item name. On an empty grid
                    ' the index -1 lookup throws, and the Catch adds the first row.
                    If dgvPurchase.Item(0, dgvPurchase.RowCount - 1).Value <> "" Then dgvPurchase.Rows.Add()
                Catch ex As Exception
                    dgvPurchase.Rows.Add()
                End Try
                dgvPurchase.CurrentCell = dgvPurchase.Item(0, dgvPurchase.Rows.Count - 1)
                dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Cells(0).Selected = True
                dgvPurchase.Focus()
            Else
                MsgBox("No Customer available.")
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lists sale tax names for the current party type, or every sale tax when the type is neither
    ''' L nor C. It then selects the first entry, so at least one matching Tax_mas row is needed.
    ''' </summary>
    Private Sub TaxBind()
        cboTaxType.Items.Clear()
        cboTaxType.Refresh()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If xPartyType = "L" Then
            strSQL = ("Select * FROM Tax_mas Where Tax_SalePurchase='S' And Tax_Type='L' ORDER BY Tax_Name")
        ElseIf xPartyType = "C" Then
            strSQL = ("Select * FROM Tax_mas Where Tax_SalePurchase='S' And Tax_Type='C' ORDER BY Tax_Name")
        Else
            strSQL = ("Select * FROM Tax_mas Where Tax_SalePurchase='S' ORDER BY Tax_Name")

        End If
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        cboTaxType.Items.Clear()
        While CurrDr.Read
            cboTaxType.Items.Add(CurrDr.Item("Tax_Name"))
        End While
        cboTaxType.Text = cboTaxType.Items(0)
    End Sub

    ''' <summary>
    ''' On Enter, acts on the column that CellEnter recorded. In column 1 it resolves the item,
    ''' using the help dialog when the name cell is blank, and fills the row. In column 6 it
    ''' recalculates totals and moves to the first cell of the next row, adding a row when the last
    ''' one is named.
    ''' </summary>
    Private Sub dgvPurchase_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvPurchase.KeyPress
        If e.KeyChar = ChrW(13) Then
            If cIRCol = 1 Then
                NotSelected = True
                If Trim(dgvPurchase.Item(0, cIRRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using I As New masItem
                        I.ShowDialog()
                    End Using
                    dgvPurchase.Item(0, cIRRow).Value = IName
                    dgvPurchase.Item(5, cIRRow).Value = ICode
                End If
                ' Looks up ICode, the code from the item help dialog, even when the name cell was
                ' already filled and the dialog was skipped.
                Call FillItemInGrid(ICode)
                ProcedureName = ""
            End If
            If cIRCol = 6 Then
                Call CalculateTotals()
                Try
                    If dgvPurchase.Item(0, dgvPurchase.RowCount - 1).Value <> "" Then dgvPurchase.Rows.Add()
                Catch ex As Exception
                    dgvPurchase.Rows.Add()
                End Try
                dgvPurchase.CurrentCell = dgvPurchase.Item(0, cIRRow + 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' While in column 3, each key release sets value = quantity (column 1) × rate (column 2); for
    ''' example, 2.5 × 80 gives 200. Val turns blanks into 0, and any exception is ignored.
    ''' </summary>
    Private Sub dgvPurchase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPurchase.KeyUp
        Try
            If cIRCol = 3 Then dgvPurchase.Item(3, cIRRow).Value = Val(dgvPurchase.Item(1, cIRRow).Value) * Val(dgvPurchase.Item(2, cIRRow).Value)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Tracks the active cell for the key handlers; EnterKey is cleared on every cell change.
    ''' </summary>
    Private Sub dgvPurchase_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPurchase.CellEnter
        EnterKey = False
        cIRRow = e.RowIndex
        cIRCol = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Fills the row from Item_Mas by code: name in column 0, code in column 5, GST rate in column
    ''' 4, and "-" for nulls. It then moves to column 1. An unknown code sets cIRCol to 0 and leaves
    ''' the selection where it was.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code='" & SqlText(ColItemCode) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            dgvPurchase.Item(0, cIRRow).Value = IIf(Not IsDBNull(CurrDr.Item("Itm_Name")), CurrDr.Item("Itm_Name"), "-")
            dgvPurchase.Item(5, cIRRow).Value = IIf(Not IsDBNull(CurrDr.Item("Itm_Code")), CurrDr.Item("Itm_Code"), "-")
            ' A "-" rate is read by Val as 0 in CalculateTotals, so such a row carries no tax.
            dgvPurchase.Item(4, cIRRow).Value = IIf(Not IsDBNull(CurrDr.Item("Itm_Igst")), CurrDr.Item("Itm_Igst"), "-")

            cIRCol = 1
        Else
            CurrDr.Close()
            cIRCol = 0
            Exit Sub
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        dgvPurchase.CurrentCell = dgvPurchase.Item(cIRCol, cIRRow)
        dgvPurchase.Rows(cIRRow).Cells(cIRCol).Selected = True
    End Sub

    ''' <summary>
    ''' For each row it computes value = round(qty × rate, 2) and tax = round(value × rate% / 100,
    ''' 2), splits the tax by party type and adds up the totals. It then shows gross, taxes, a net
    ''' rounded to whole units and the round-off. Example: a local row worth 1003.40 at 3% gives tax
    ''' 30.10, CGST and SGST 15.05 each, net 1033.50, shown as 1034 with round-off 0.50.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim xQty As Double
        Dim xRate As Double
        Dim xValue As Double
        Dim xGSTPer As Double
        Dim xGSTTax As Double
        Dim xIGSTTax As Double
        Dim xSGSTTax As Double
        Dim xCGSTTax As Double
        Dim xTrnCode As String
        Dim tCGSTTax As String
        Dim tSGSTTax As String
        Dim tIGSTTax As String

        tGross = 0
        tCGSTTax = 0
        tSGSTTax = 0
        tIGSTTax = 0
        tLTaxable3 = 0
        tIgstAmt3 = 0
        tIgstTax3 = 0
        tCGSTTax3 = 0
        tSGSTTax3 = 0

        For X As Integer = 0 To dgvPurchase.Rows.Count - 1
            xTrnCode = ""
            ' Rows without an item code in column 5 are skipped, including the blank trailing row.
            If dgvPurchase.Item(5, X).Value = "" Then GoTo 100

            ' Cleared for each row so that a row whose rate is not 3 adds nothing to the 3%
            ' totals.
            xIgstAmt3 = 0
            xIgstTax3 = 0
            xSGSTTax3 = 0
            xCGSTTax3 = 0
            xLTaxable3 = 0

            xQty = Val(dgvPurchase.Item(1, X).Value)
            xRate = Val(dgvPurchase.Item(2, X).Value)
            xValue = Math.Round(xQty * xRate, 2)
            xGSTPer = Val(dgvPurchase.Item(4, X).Value)

            dgvPurchase.Item(3, X).Value = xValue
            xGSTTax = Math.Round(((xValue * xGSTPer) / 100), 2)
            If xPartyType = "L" Then
                ' For a local 3% row, the taxable amount is kept and SGST and CGST are each
                ' charged at half the rate; 1003.40 gives 15.05 each.
                If xGSTPer = 3 Then
                    xLTaxable3 = xValue
                    xSGSTTax3 = Math.Round(((xLTaxable3 * (xGSTPer / 2)) / 100), 2)
                    xCGSTTax3 = Math.Round(((xLTaxable3 * (xGSTPer / 2)) / 100), 2)
                End If
                ' Each half is rounded separately, so CGST plus SGST can differ from the whole tax
                ' by 0.01.
                xCGSTTax = Math.Round(xGSTTax / 2, 2)
                xSGSTTax = Math.Round(xGSTTax / 2, 2)
                xIGSTTax = 0
            End If
            If xPartyType = "C" Then
                ' For a central 3% row, the taxable amount and the full-rate IGST are kept for
                ' SaveLedgers.
                If xGSTPer = 3 Then
                    xIgstAmt3 = xValue
                    xIgstTax3 = Math.Round((xIgstAmt3 * xGSTPer) / 100, 2)
                End If
                xCGSTTax = 0
                xSGSTTax = 0
                xIGSTTax = Math.Round(xGSTTax, 2)
            End If

            tIgstAmt3 = Math.Round((tIgstAmt3 + xIgstAmt3), 2)
            tIgstTax3 = Math.Round((tIgstTax3 + xIgstTax3), 2)
            tLTaxable3 = Math.Round((tLTaxable3 + xLTaxable3), 2)
            tSGSTTax3 = Math.Round((tSGSTTax3 + xSGSTTax3), 2)
            tCGSTTax3 = Math.Round((tCGSTTax3 + xCGSTTax3), 2)

            tGross = Math.Round((tGross + xValue), 2)
            tCGSTTax = Math.Round((tCGSTTax + xCGSTTax), 2)
            tSGSTTax = Math.Round((tSGSTTax + xSGSTTax), 2)
            tIGSTTax = Math.Round((tIGSTTax + xIGSTTax), 2)
100:
        Next

        txtGross.Text = tGross
        txtCGSTAmt.Text = tCGSTTax
        txtSGSTAmt.Text = tSGSTTax
        txtIGSTAmt.Text = tIGSTTax
        txtNetValue.Text = Math.Round(tGross + tCGSTTax + tSGSTTax + tIGSTTax, 2)
        ' The round-off is the whole-number net minus the exact net. Math.Round rounds halves to
        ' even, so 1033.5 becomes 1034 (+0.50) but 1032.5 becomes 1032 (−0.50).
        txtRoundOff.Text = Math.Round(Math.Round(Val(txtNetValue.Text), 0) - Val(txtNetValue.Text), 2)
        ' Overwrites the exact net shown above with its whole-number value, which is the amount
        ' saved and posted.
        txtNetValue.Text = Math.Round(tGross + tCGSTTax + tSGSTTax + tIGSTTax, 0)
    End Sub

    ''' <summary>
    ''' Loads the voucher whose number is in txtVchrNo for this type and year. If found, it sets
    ''' Flag to 2 and fills the header, the grid and DeleteGrid, the party details, the party type
    ''' and the tax name, then recalculates totals. If not found, xControlno stays blank and both
    ''' grids end up empty.
    ''' </summary>
    Private Sub MoveFields()
        xControlno = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "Select * FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "' And VchrNo='" & SqlText(txtVchrNo.Text) & "' "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            Flag = 2
            xControlno = CurrDr.Item("Cno").ToString
            txtVoucherDate.Text = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
            txtGross.Text = CurrDr.Item("Cn_Gross").ToString
            txtNetValue.Text = CurrDr.Item("Cn_Net").ToString
            txtVchrNo.Text = CurrDr.Item("VchrNo").ToString
            ' This is the class field, which the SELECT on Tax_Mas below reads. CalculateTotals
            ' declares its own local of the same name, so this value survives the recalculation.
            xTrnCode = CurrDr.Item("Cn_Form").ToString
        End If
        CurrDr.Close()

        Dim xSrNo As Integer
        xSrNo = 0

        dgvPurchase.Rows.Clear()
        ' DeleteGrid holds the quantities as stored, so DeleteRecord reverses what was saved
        ' rather than what the user has since edited.
        DeleteGrid.Rows.Clear()
        strSQL = "Select * FROM Item_Trn WHERE Cno='" & SqlText(xControlno) & "' And Itm_Code<>'' Order By Slno "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            dgvPurchase.Rows.Add()
            ' Column 3 (value) is not loaded; CalculateTotals fills it at the end.
            dgvPurchase.Item(0, xSrNo).Value = CurrDr.Item("Itm_Name2")
            dgvPurchase.Item(1, xSrNo).Value = CurrDr.Item("TR_PQISS")
            dgvPurchase.Item(2, xSrNo).Value = CurrDr.Item("Tr_TrdCp")
            dgvPurchase.Item(4, xSrNo).Value = CurrDr.Item("Tr_Igst")
            dgvPurchase.Item(5, xSrNo).Value = CurrDr.Item("Itm_Code")
            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, xSrNo).Value = CurrDr.Item("Itm_Name2")
            DeleteGrid.Item(1, xSrNo).Value = CurrDr.Item("TR_PQISS")
            DeleteGrid.Item(2, xSrNo).Value = CurrDr.Item("Tr_TrdCp")
            DeleteGrid.Item(4, xSrNo).Value = CurrDr.Item("Tr_Igst")
            DeleteGrid.Item(5, xSrNo).Value = CurrDr.Item("Itm_Code")
            xSrNo = xSrNo + 1
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code='" & SqlText(txtCsCode.Text) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtCsName.Text = CurrDr.Item("Pr_Name")
            txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
            txtCsCity.Text = CurrDr.Item("City_Name").ToString
            txtCsPin.Text = CurrDr.Item("City_Pin").ToString
            txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
            txtGSTno.Text = CurrDr.Item("PR_GSTNO").ToString
        End If
        CurrDr.Close()

        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' The party type is refreshed only when a voucher was found; otherwise the previous type
        ' stays.
        If Flag = 2 Then
            Call GetCityState(txtCsCity.Text)
            If PartyState = myState Then
                xPartyType = "L"
            Else
                xPartyType = "C"
            End If
        End If

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Tax_Mas WHERE Tax_Code='" & SqlText(xTrnCode) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            cboTaxType.Text = CurrDr.Item("Tax_Name").ToString
        End If
        CurrDr.Close()
        CurrConn.Close()
        ' Totals are rebuilt from the grid instead of being taken from the stored header, so the
        ' tax fields reflect the current rows.
        Call CalculateTotals()
        CurrConn.Close()
        txtVchrNo.Focus()
    End Sub

    ''' <summary>
    ''' Saves the voucher. The header row is keyed by a control number made of financial year,
    ''' customer code, upper-case voucher number and voucher type, so editing any of these produces
    ''' a different key.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim xQty As Double
        Dim xRate As Double
        Dim xPQiss As Double

        ' Dates go into SQL as MM/dd/yyyy, while the screen shows dd/MM/yyyy.
        CurrDate = Format(Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        BillLedger = False
        xControlno = FinYear & txtCsCode.Text & UCase(txtVchrNo.Text) & cVType

        ' Flag 3 means this voucher was already saved from this screen. Flag 2 means it was loaded
        ' or marked for edit, and its old rows are removed and its stock reversed before
        ' rewriting.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        Else
            If Flag = 2 Then
                Call DeleteRecord()
            End If
        End If

        Dim xIGST As Double
        Dim xLocal As Double
        Dim xGSTPer As Double

        ' The whole gross goes into the IGST taxable column for a central party, and into the
        ' local taxable column otherwise.
        If xPartyType = "C" Then
            xIGST = Val(txtGross.Text)
            xLocal = 0
        Else
            xIGST = 0
            xLocal = Val(txtGross.Text)
        End If

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Turns the selected tax name back into its code for Cn_Form; if no row matches, xTrnCode
        ' keeps its previous value.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Tax_Mas WHERE Tax_Name='" & SqlText(cboTaxType.Text) & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            xTrnCode = CurrDr.Item("Tax_Code").ToString
        End If
        CurrDr.Close()
        CurrConn.Close()

        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        ' Reopens the connection and starts a transaction. CurrCmd must carry that transaction,
        ' because OleDb rejects commands on a connection with a pending local transaction unless
        ' they are enlisted in it.
        CurrConn.ConnectionString = CurrString

        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            ' Whether a header with this control number exists decides between UPDATE and INSERT
            ' below.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno='" & SqlText(xControlno) & "' "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Company_Code='" & CompCode & "',Cno='" & SqlText(xControlno) & "',Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo='" & SqlText(txtVchrNo.Text) & "',VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code='" & SqlText(txtCsCode.Text) & "',CN_LocalTaxableAmt=" & xLocal & ",CN_IGSTTaxableAmt=" & xIGST & ",CN_SGSTamt=" & Val(txtSGSTAmt.Text) & ",CN_CGSTamt=" & txtCGSTAmt.Text & ",CN_IGSTamt=" & txtIGSTAmt.Text & ",CN_LC='" & xPartyType & "',CN_CANC='N',Cn_Net=" & Val(txtNetValue.Text) & ",CN_DBCR='CR',CN_PERSON='" & SqlText(txtCsName.Text) & "',Cn_GstNo='" & SqlText(txtGSTno.Text) & "',Cn_Form='" & SqlText(xTrnCode) & "',Cn_Se=" & txtRoundOff.Text & " WHERE Cno='" & SqlText(xControlno) & "'"
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Company_Code,Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,CN_LocalTaxableAmt,CN_IGSTTaxableAmt,CN_SGSTamt,CN_CGSTamt,CN_IGSTamt,CN_LC,CN_CANC,Cn_Net,CN_DBCR,CN_PERSON,Cn_GstNo,Cn_Form,Cn_Se) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "','" & SqlText(txtVchrNo.Text) & "','" & vDate & "', '" & FinYear & "','" & SqlText(txtCsCode.Text) & "'," & xLocal & "," & xIGST & "," & Val(txtSGSTAmt.Text) & "," & txtCGSTAmt.Text & "," & txtIGSTAmt.Text & ",'" & xPartyType & "', 'N'," & Val(txtNetValue.Text) & ",'CR','" & SqlText(txtCsName.Text) & "','" & SqlText(txtGSTno.Text) & "','" & SqlText(xTrnCode) & "'," & txtRoundOff.Text & ") "
            End If
            ' The existence reader must be closed before another statement runs on the same
            ' connection.
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            Dim xItemCode As String

            ' Each named row is written to Item_Trn with SLNO equal to its grid index, metal
            ' 'Silver' and received quantity 0. Its quantity is then added to the item's Bt_PQiss
            ' in Batch_Trn, or a new Batch_Trn row is created.
            For X As Integer = 0 To dgvPurchase.Rows.Count - 1
                xItemCode = ""
                If dgvPurchase.Item(0, X).Value <> "" Then
                    xItemCode = dgvPurchase.Item(5, X).Value
                    xQty = Val(dgvPurchase.Item(1, X).Value)
                    xRate = Val(dgvPurchase.Item(2, X).Value)
                    xGSTPer = dgvPurchase.Item(4, X).Value

                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_Metal,Tr_PQiss,Tr_PQrec,TR_TRDCP,SLNO,Itm_Name2,Tr_Canc,Tr_Igst) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "', '" & SqlText(txtCsCode.Text) & "','" & SqlText(txtVchrNo.Text) & "','" & vDate & "','" & SqlText(xItemCode) & "','Silver'," & xQty & "," & 0 & "," & xRate & "," & X & ",'" & SqlText(dgvPurchase.Item(0, X).Value) & "','N'," & xGSTPer & ") "
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                    strSQL = "SELECT * FROM Batch_Trn WHERE Itm_Code='" & SqlText(xItemCode) & "'"
                    CurrCmd.CommandText = strSQL
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        xPQiss = Val(CurrDr.Item("Bt_PQiss").ToString)
                        ' For example, a stored issue quantity of 10 plus 2.5 sold gives 12.5.
                        xPQiss = xPQiss + xQty
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        strSQL = "SELECT * FROM Batch_Trn WHERE Itm_Code='" & SqlText(xItemCode) & "' "
                        CurrCmd.CommandText = strSQL
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows Then
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            strSQL = "UPDATE Batch_Trn SET Bt_PQiss=" & xPQiss & " WHERE Itm_code='" & SqlText(xItemCode) & "' "
                            CurrCmd.CommandText = strSQL
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    Else
                        CurrCmd.CommandText = "INSERT INTO Batch_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Bt_Metal,Itm_Code,Bt_PQISS,Bt_PQREC,Bt_TrdCp,SLNO,Itm_Name2) VALUES ('" & CompCode & "','" & SqlText(xControlno) & "','" & CurrDate & "','" & cVType & "','" & SqlText(txtCsCode.Text) & "','" & SqlText(txtVchrNo.Text) & "','" & vDate & "','Silver','" & SqlText(xItemCode) & "'," & xQty & ",'0'," & xRate & "," & X & ",'" & SqlText(dgvPurchase.Item(0, X).Value) & "') "
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    End If

                End If
            Next
            ' Ledger lines use the same transactional command, so they commit or roll back
            ' together with the header and items. The save then clears the form for a new voucher.
            Call SaveLedgers()
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The SALE has been saved.")
            CurrConn.Close()
            Call cmdAdd_Click(sender, e)
        Catch ex As Exception
            ' Any failure rolls back every write made inside the transaction, and the error text
            ' is shown.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the voucher's Ledger_Trn lines with Sr_No numbered from 1: customer net, then the 3%
    ''' IGST taxable and tax, or the 3% local taxable, SGST and CGST, then the round-off. Each line
    ''' calls GotPaPa first and stores the GroupCode and PaPaLedger it leaves, so that call must
    ''' stay before each INSERT.
    ''' </summary>
    Private Sub SaveLedgers()
        Dim cDC As String
        Dim xDR As Double
        Dim xCR As Double
        Dim SrNo As Integer
        Dim xNet As Double
        Dim xRoundOff As Double
        SrNo = 1
        xDR = 0
        xCR = 0
        xRoundOff = 0

        xNet = Val(txtNetValue.Text)
        ' A positive net is debited to the customer (1034 gives DR 1034, CR 0), and a negative net
        ' is credited as a positive amount; a zero net writes no line.
        If xNet <> 0 Then
            If xNet > 0 Then
                xDR = xNet
                xCR = 0
            Else
                xDR = 0
                xCR = -xNet
            End If
            Call GotPaPa(txtCsCode.Text)
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Entry_Type) VALUES ('" & CompCode & "', '" & SqlText(xControlno) & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '" & SqlText(txtCsCode.Text) & "', '" & SqlText(txtVchrNo.Text) & "', '" & vDate & "', " & xDR & ", " & xCR & " ,'" & TrnCode & "', '" & FinYear & "','-','" & SqlText(txtRemark.Text) & "','" & PaPaLedger & "'," & SrNo & ",'" & UserName & "','STAG')"
            CurrCmd.CommandType = CommandType.Text

            CurrCmd.ExecuteNonQuery()
            SrNo = SrNo + 1
        End If

        ' Only the 3% totals get tax ledger lines in this method. A positive amount is credited, a
        ' negative one debited.
        If tIgstAmt3 <> 0 Then
            If tIgstAmt3 > 0 Then
                xCR = tIgstAmt3
                xDR = 0
            Else
                xCR = 0
                xDR = -tIgstAmt3
            End If
            Call GotPaPa("##IGSTS3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & SqlText(xControlno) & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##IGSTS3', '" & SqlText(txtVchrNo.Text) & "', '" & vDate & "', " & xDR & ", " & xCR & " ,'" & SqlText(txtCsCode.Text) & "', '" & FinYear & "','-','" & SqlText(txtRemark.Text) & "','" & PaPaLedger & "'," & SrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            SrNo = SrNo + 1
            ' The tax line's side is chosen on its own, so a zero tax still posts a line with both
            ' amounts at zero.
            If tIgstTax3 > 0 Then
                xCR = tIgstTax3
                xDR = 0
            Else
                xCR = 0
                xDR = -tIgstTax3
            End If
            Call GotPaPa("##IGSTST3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & SqlText(xControlno) & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##IGSTST3', '" & SqlText(txtVchrNo.Text) & "', '" & vDate & "', " & xDR & ", " & xCR & " ,'" & SqlText(txtCsCode.Text) & "', '" & FinYear & "','-','" & SqlText(txtRemark.Text) & "','" & PaPaLedger & "'," & SrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            SrNo = SrNo + 1
        End If

        ' Local 3% sales post three lines, for taxable amount, SGST and CGST, each with its own
        ' sign check.
        If tLTaxable3 <> 0 Then
            If tLTaxable3 > 0 Then
                xCR = tLTaxable3
                xDR = 0
            Else
                xCR = 0
                xDR = -tLTaxable3
            End If
            Call GotPaPa("##LGSTS3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & SqlText(xControlno) & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##LGSTS3', '" & SqlText(txtVchrNo.Text) & "', '" & vDate & "', " & xDR & ", " & xCR & " ,'" & SqlText(txtCsCode.Text) & "', '" & FinYear & "','-','" & SqlText(txtRemark.Text) & "','" & PaPaLedger & "'," & SrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            SrNo = SrNo + 1

            If tSGSTTax3 > 0 Then
                xCR = tSGSTTax3
                xDR = 0
            Else
                xCR = 0
                xDR = -tSGSTTax3
            End If
            Call GotPaPa("##SGSTST3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & SqlText(xControlno) & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##SGSTST3', '" & SqlText(txtVchrNo.Text) & "', '" & vDate & "', " & xDR & ", " & xCR & " ,'" & SqlText(txtCsCode.Text) & "', '" & FinYear & "','-','" & SqlText(txtRemark.Text) & "','" & PaPaLedger & "'," & SrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            SrNo = SrNo + 1

            If tCGSTTax3 > 0 Then
                xCR = tCGSTTax3
                xDR = 0
            Else
                xCR = 0
                xDR = -tCGSTTax3
            End If
            Call GotPaPa("##CGSTST3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & SqlText(xControlno) & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', '##CGSTST3', '" & SqlText(txtVchrNo.Text) & "', '" & vDate & "', " & xDR & ", " & xCR & " ,'" & SqlText(txtCsCode.Text) & "', '" & FinYear & "','-','" & SqlText(txtRemark.Text) & "','" & PaPaLedger & "'," & SrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            SrNo = SrNo + 1
        End If
        ' A negative round-off is debited and a positive one credited to SHEX; 0.50 gives CR 0.50.
        ' A zero round-off writes no line.
        xRoundOff = Val(txtRoundOff.Text)
        If xRoundOff < 0 Then
            cDC = "DR"
            xDR = -xRoundOff
            xCR = 0
        ElseIf xRoundOff > 0 Then
            cDC = "CR"
            xDR = 0
            xCR = xRoundOff
        End If
        If xRoundOff <> 0 Then
            Call GotPaPa("SHEX")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES ('" & CompCode & "', '" & SqlText(xControlno) & "', '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'SHEX', '" & SqlText(txtVchrNo.Text) & "', '" & vDate & "', " & xDR & ", " & xCR & " ,'" & SqlText(txtCsCode.Text) & "', '" & FinYear & "','-','" & SqlText(txtRemark.Text) & "','" & PaPaLedger & "'," & SrNo & ",'" & UserName & "')"
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            SrNo = SrNo + 1

        End If

    End Sub

    ''' <summary>
    ''' Starts a fresh voucher: clears fields and grid, proposes the next number, sets today's date
    ''' and sets Flag to 1.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        dgvPurchase.Rows.Clear()
        Call GetRefNumber()
        txtVoucherDate.Text = Format(Now.Date, "dd/MM/yyyy")
        Flag = 1
        txtVchrNo.Focus()
    End Sub

    ''' <summary>
    ''' Only changes the mode; the next save deletes the current voucher's rows before rewriting
    ''' them.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
    End Sub

    ''' <summary>
    ''' Deletes the voucher identified by xControlno, which is set by the last MoveFields or save.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Call DeleteRecord()
            MsgBox("Record Deleted...")
        End If
    End Sub

    ''' <summary>
    ''' Removes all item, header and ledger rows for the control number. It then subtracts each
    ''' DeleteGrid quantity from that item's Bt_PQiss; for example, 12.5 stored less 2.5 gives 10.
    ''' </summary>
    Private Sub DeleteRecord()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "DELETE FROM Item_Trn WHERE Cno='" & SqlText(xControlno) & "'"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()

        strSQL = "DELETE FROM Consolidate_Trn WHERE Cno='" & SqlText(xControlno) & "'"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()

        strSQL = "DELETE FROM Ledger_Trn WHERE Cno='" & SqlText(xControlno) & "'"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()

        Dim SlNo As Integer
        Dim ItemCode As String
        Dim xQty As Double
        Dim xPQiss As Double


        For X As Integer = 0 To DeleteGrid.RowCount - 1
            ItemCode = DeleteGrid.Item(5, X).Value
            SlNo = Val(DeleteGrid.Item(6, X).Value)
            xQty = Val(DeleteGrid.Item(1, X).Value)
            strSQL = "SELECT * FROM Batch_Trn WHERE Itm_Code='" & SqlText(ItemCode) & "' "
            ' Reuses the ledger DELETE's command object, which is still bound to CurrConn.
            CurrCmd.CommandText = strSQL
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                xPQiss = Val(CurrDr.Item("Bt_PQiss").ToString)
                xPQiss = xPQiss - xQty
                strSQL = "UPDATE Batch_Trn SET Bt_PQiss=" & xPQiss & " WHERE Itm_code='" & SqlText(ItemCode) & "' "
                CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
                CurrCmd.ExecuteNonQuery()
            End If
            CurrDr.Close()
        Next
    End Sub

    ''' <summary>
    ''' Loads the first voucher of this type and year by the database's ordering of VchrNo.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [VchrNo]", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVchrNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
    End Sub

    ''' <summary>
    ''' Steps the number down by one and loads it. A number with no voucher gives blank lines and
    ''' leaves Flag unchanged.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        txtVchrNo.Text = (Val(txtVchrNo.Text) - 1).ToString
        MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVchrNo.Text = (Val(txtVchrNo.Text) + 1).ToString
        MoveFields()
    End Sub

    ''' <summary>
    ''' Loads the last voucher of this type and year by descending VchrNo order.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT VchrNo FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [VchrNo]Desc", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVchrNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes the report name and its query to rptViewer through the shared ReportName and strSQL.
    ''' The viewer opens as a child of this form's MDI parent.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportName = "SALEWS"
        strSQL = "Select * FROM Print_File WHERE CNo='" & SqlText(xControlno) & "' "
        Dim f As New rptViewer
        f.MdiParent = Me.MdiParent
        f.Show()
    End Sub

End Class
