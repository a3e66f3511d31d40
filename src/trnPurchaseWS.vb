' A purchase-voucher form that records stock bought from a party, splits its GST by party
' location, and posts the voucher, item lines, stock quantities and ledger lines. Picking a party
' sets xPartyType, which chooses the tax list and the CGST/SGST or IGST split. Item rows are
' filled through pickers and lookups, and CalculateTotals recomputes the summary boxes. cmdSave
' writes the header, items, Batch_Trn quantities and SaveLedgers rows inside one transaction.
' MoveFields reloads a saved voucher by reference number, and DeleteRecord reverses it. Flag
' tracks whether the voucher is new, loaded or just saved.
Imports System.Data.OleDb
Imports System.Drawing.Graphics
Public Class trnPurchaseWS
    ''' <summary>
    ''' Flag is 1 after cmdAdd, 2 after a voucher is loaded or Edit is pressed, and 3 after a
    ''' successful save, which blocks a second save. cVType is the voucher type copied from the
    ''' global VchrType on load and used in every lookup and insert.
    ''' </summary>
    Dim Flag As Integer, cVType As String, TrnCode As String
    ''' <summary>
    ''' cIRRow and cIRCol hold the grid cell last entered, set by CellEnter. The key handlers branch
    ''' on cIRCol, and FillItemInGrid also sets it.
    ''' </summary>
    Dim cIRRow As Integer, cIRCol As Integer, cIGRow As Integer, cIGCol As Integer
    Dim GoldRate As Double, SilverRate As Double, GoldGm As Double, SilverGm As Double
    Dim MetalName As String, tGross As Double
    Dim xTrnCode As String, vDate As String, xControlno As String

    ''' <summary>
    ''' Running tallies for rows whose GST rate is exactly 3. The x values are one row's share, and
    ''' the t values are the voucher totals that SaveLedgers posts.
    ''' </summary>
    Dim xIgstAmt3 As Double, tIgstAmt3 As Double, xIgstTax3 As Double, tIgstTax3 As Double
    Dim xSGSTTax3 As Double, xCGSTTax3 As Double, tCGSTTax3 As Double, tSGSTTax3 As Double
    ''' <summary>
    ''' xPartyType is "L" when the party's state matches myState and "C" otherwise. It drives the
    ''' tax list, the tax split and the taxable column on save.
    ''' </summary>
    Dim xLTaxable3 As Double, tLTaxable3 As Double, xPartyType As String

    ''' <summary>
    ''' On load the form is centred or made scrollable, depending on ScreenResOK, and then starts a
    ''' blank new voucher through cmdAdd_Click.
    ''' </summary>
    Private Sub trnPurchaseWS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If

        cVType = VchrType
        cmdAdd_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Maximises the form and centres Panel1 in the working area, minus 15% of its height. With a
    ''' working area 1000 high, intH is 850, so a 400-high panel gets Top 225.
    ''' </summary>
    Public Sub Center_Form()
        Dim intW As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim intH As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (intW - Panel1.Width) / 2
        Panel1.Top = (intH - Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Draws the 1-based row number in each row header. The header width grows to the text width
    ''' plus 20 pixels but never shrinks, so the widest number seen so far sets it.
    ''' </summary>
    Private Sub dgvPurchase_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvPurchase.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim SizeF As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
        If dgvPurchase.RowHeadersWidth < Convert.ToInt32(SizeF.Width + 20) Then
            dgvPurchase.RowHeadersWidth = Convert.ToInt32(SizeF.Width + 20)
        End If
        Dim b As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, CSng(e.RowBounds.Location.Y + ((e.RowBounds.Height - SizeF.Height) / 2.0)))
    End Sub
    ''' <summary>
    ''' OleDb parameters are positional ("?"), so values must be passed in the same order as the
    ''' placeholders in the command text. Nothing and DBNull are sent as an empty string.
    ''' </summary>
    Private Sub SetParams(ByVal cmd As OleDb.OleDbCommand, ByVal ParamArray values() As Object)
        cmd.Parameters.Clear()
        For Each value As Object In values
            Dim pValue As Object = value
            If pValue Is Nothing OrElse IsDBNull(pValue) Then pValue = ""
            cmd.Parameters.AddWithValue("?", pValue)
        Next
    End Sub
    ''' <summary>
    ''' Resets the party fields and the summary amounts to "0". The grid and reference number are
    ''' handled by the caller.
    ''' </summary>
    Private Sub ClearFields()
        '******************************************
        'Purpose          :   To clear the fields
        '******************************************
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
    ''' Proposes the next reference number as one more than the highest Cn_PurRef for this voucher
    ''' type and financial year. For example, a highest value of 41 gives 42. No rows or a null
    ''' maximum give 1.
    ''' </summary>
    Private Sub GetRefNumber()
        '*******************************************************
        'Purpose          : For Generating Reference Number 
        '*******************************************************
        Try
            Dim xDocNo As Integer = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            strSQL = "Select Max(Cn_PurRef) as ID FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "'"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrDr = CurrCmd.ExecuteReader()

            If CurrDr.HasRows Then
                CurrDr.Read()
                Try
                    ' A null maximum, which happens when no voucher exists yet, or any read
                    ' failure falls back to 0.
                    xDocNo = IIf(Not IsDBNull(CurrDr("ID")), CurrDr("ID"), 0)
                Catch ex As Exception
                    xDocNo = 0
                End Try
            Else
                xDocNo = 0
            End If

            xDocNo = xDocNo + 1
            txtRefNo.Text = xDocNo.ToString
            If CurrDr.IsClosed = False Then CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try

    End Sub
    ''' <summary>
    ''' Enter on the reference number loads any saved voucher with that number before moving on.
    ''' </summary>
    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        If e.KeyChar = Chr(13) Then
            Call MoveFields()
            txtVchrNo.Focus()
        End If
    End Sub
    Private Sub txtVchrNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVchrNo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtVoucherDate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter validates the typed date through ConvertDate, whose results are read from ReturnDate
    ''' and xValidDate. A bad date keeps focus here, and a good one updates the picker and moves to
    ''' the party code.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtCsCode.Focus()
        End If
    End Sub
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' The text box always shows dd/MM/yyyy, and cmdSave reformats the picker value as
        ' MM/dd/yyyy for storage.
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' Enter on the party code: a blank code opens the party picker (FilterCode "006",
    ''' ProcedureName "PHELP") and takes LCode from it. The party row is then loaded, its state
    ''' fixes xPartyType, the tax list is rebuilt, and focus moves to the first cell of a blank grid
    ''' row.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCsCode.Text = "" Then
                FilterCode = "006"
                ProcedureName = "PHELP"
                Using frm As New masParty
                    frm.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            SetParams(CurrCmd, txtCsCode.Text)
            CurrDr = CurrCmd.ExecuteReader()

            If CurrDr.HasRows Then
                CurrDr.Read()
                txtCsName.Text = CurrDr("Pr_Name")
                txtCsAddress.Text = CurrDr("Pr_Address").ToString
                txtCsCity.Text = CurrDr("City_Name").ToString
                txtCsPin.Text = CurrDr("City_Pin").ToString
                txtCsPhone.Text = CurrDr("Pr_Phone").ToString
                txtGSTno.Text = CurrDr("PR_GSTNO").ToString
                ' PartyState is read right after GetCityState, and comparing it with myState
                ' decides between the local and central tax split.
                Call GetCityState(txtCsCity.Text)
                If PartyState = myState Then
                    xPartyType = "L"
                Else
                    xPartyType = "C"
                End If
                Call TaxBind()
                ' A new row is added only when the last row already has an item name. If the
                ' comparison throws, for example on an empty cell value, a row is added as well.
                Try
                    If dgvPurchase(0, dgvPurchase.RowCount - 1).Value <> "" Then
                        dgvPurchase.Rows.Add()
                    End If
                Catch ex As Exception
                    dgvPurchase.Rows.Add()
                End Try
                dgvPurchase.CurrentCell = dgvPurchase(0, dgvPurchase.Rows.Count - 1)
                dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Cells(0).Selected = True
                dgvPurchase.Focus()
            Else
                ' An unknown code leaves the previous party details and tax list in place.
                MsgBox("No Customer available.")
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Fills the tax combo with purchase tax names ('P') for the party type, or with all purchase
    ''' taxes when the type is unset. It then selects the first name alphabetically.
    ''' </summary>
    Private Sub TaxBind()
        cboTaxType.Items.Clear()
        cboTaxType.Refresh()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        If xPartyType = "L" Then
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='P' And Tax_Type='L' ORDER BY Tax_Name"
        ElseIf xPartyType = "C" Then
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='P' And Tax_Type='C' ORDER BY Tax_Name"
        Else
            strSQL = "Select * FROM Tax_mas Where Tax_SalePurchase='P' ORDER BY Tax_Name"
        End If


        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        cboTaxType.Items.Clear()
        Do While CurrDr.Read = True
            cboTaxType.Items.Add(CurrDr("Tax_Name"))
        Loop
        cboTaxType.Text = cboTaxType.Items(0)
    End Sub

    ''' <summary>
    ''' Enter in column 1 fills the item for the row, opening the item picker first if the name cell
    ''' is blank. Enter in column 7 recomputes totals and moves to the name cell of the next row,
    ''' adding one if the last row is filled.
    ''' </summary>
    Private Sub dgvPurchase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvPurchase.KeyPress
        If e.KeyChar = Chr(13) Then
            If cIRCol = 1 Then
                NotSelected = True
                If Trim(dgvPurchase(0, cIRRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using frm As New masItem
                        frm.ShowDialog()
                    End Using
                    ' The picker returns its choice through IName and ICode. The code goes to
                    ' hidden column 5, which CalculateTotals and save use to recognise filled
                    ' rows.
                    dgvPurchase(0, cIRRow).Value = IName
                    dgvPurchase(5, cIRRow).Value = ICode
                End If
                Call FillItemInGrid(ICode)
                ProcedureName = ""
            End If

            If cIRCol = 7 Then
                Call CalculateTotals()
                Try
                    If dgvPurchase(0, dgvPurchase.RowCount - 1).Value <> "" Then
                        dgvPurchase.Rows.Add()
                    End If
                Catch ex As Exception
                    dgvPurchase.Rows.Add()
                End Try
                ' Moves to the row below the current one, which the block above makes sure exists.
                dgvPurchase.CurrentCell = dgvPurchase(0, cIRRow + 1)
            End If

        End If
    End Sub
    ''' <summary>
    ''' While the cursor is in column 3, the row value is refreshed as quantity (column 1) times
    ''' rate (column 2). Non-numeric text counts as 0 through Val, and any error is ignored.
    ''' </summary>
    Private Sub dgvPurchase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPurchase.KeyUp
        Try
            If cIRCol = 3 Then
                dgvPurchase(3, cIRRow).Value = Val(dgvPurchase(1, cIRRow).Value) * Val(dgvPurchase(2, cIRRow).Value)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dgvPurchase_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPurchase.CellEnter
        EnterKey = False
        cIRRow = e.RowIndex
        cIRCol = e.ColumnIndex
    End Sub
    ''' <summary>
    ''' Looks up the item by code and writes its name, code and GST rate into columns 0, 5 and 4,
    ''' with "-" for nulls. It then moves to the quantity cell (column 1). An unknown code leaves
    ''' the row untouched and sets cIRCol to 0.
    ''' </summary>
    Private Sub FillItemInGrid(ByVal ColItemCode As String)
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
        SetParams(CurrCmd, ColItemCode)
        CurrDr = CurrCmd.ExecuteReader()

        If CurrDr.HasRows Then
            CurrDr.Read()
            dgvPurchase(0, cIRRow).Value = IIf(Not IsDBNull(CurrDr("Itm_Name")), CurrDr("Itm_Name"), "-")
            dgvPurchase(5, cIRRow).Value = IIf(Not IsDBNull(CurrDr("Itm_Code")), CurrDr("Itm_Code"), "-")
            dgvPurchase(4, cIRRow).Value = IIf(Not IsDBNull(CurrDr("Itm_Igst")), CurrDr("Itm_Igst"), "-")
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
    ''' Recomputes every filled row (column 5 not empty): value = round(qty × rate, 2), and GST =
    ''' round(value × rate% , 2). For an "L" party the GST is halved into CGST and SGST, and for a
    ''' "C" party all of it is IGST. Rows at exactly 3% also feed the rate-3 tallies. Example: qty
    ''' 2.5, rate 400, GST 3 gives value 1000 and GST 30. Locally that is CGST 15 and SGST 15, with
    ''' xLTaxable3 1000. Centrally it is IGST 30, with xIgstAmt3 1000 and xIgstTax3 30.
    ''' </summary>
    Private Sub CalculateTotals()
        tGross = 0
        Dim tSGST, tCGST, tIgst, tGst As String
        Dim xIgst, xCgst, xSgst As Double
        tCGST = 0
        tSGST = 0
        tIgst = 0
        tGst = 0
        Dim ctRow As Integer
        tLTaxable3 = 0 : tIgstAmt3 = 0 : tIgstTax3 = 0 : tCGSTTax3 = 0 : tSGSTTax3 = 0
        For ctRow = 0 To dgvPurchase.Rows.Count - 1
            Dim xGross, xRate, cValue As Double, cGstRate As Double, xGstAmount As Double
            Dim xGst As String
            xGst = ""
            ' Rows with no item code are skipped, so blank trailing rows add nothing.
            If dgvPurchase(5, ctRow).Value = "" Then Continue For
            xIgstAmt3 = 0
            xIgstTax3 = 0
            xSGSTTax3 = 0
            xCGSTTax3 = 0
            xLTaxable3 = 0
            xGross = Val(dgvPurchase(1, ctRow).Value)
            xRate = Val(dgvPurchase(2, ctRow).Value)
            cValue = Math.Round(xGross * xRate, 2)
            cGstRate = Val(dgvPurchase(4, ctRow).Value)
            ' The recomputed value is written back to column 3, so it overrides anything typed
            ' there.
            dgvPurchase(3, ctRow).Value = cValue
            xGstAmount = Math.Round(cValue * cGstRate / 100, 2)

            If xPartyType = "L" Then
                If cGstRate = 3 Then
                    xLTaxable3 = cValue
                    xSGSTTax3 = Math.Round((xLTaxable3 * (cGstRate / 2) / 100), 2)
                    xCGSTTax3 = Math.Round((xLTaxable3 * (cGstRate / 2) / 100), 2)
                End If
                xCgst = Math.Round(xGstAmount / 2, 2)
                xSgst = Math.Round(xGstAmount / 2, 2)
                xIgst = 0
            End If

            If xPartyType = "C" Then
                If cGstRate = 3 Then
                    xIgstAmt3 = cValue
                    xIgstTax3 = Math.Round(xIgstAmt3 * cGstRate / 100, 2)
                End If
                xIgst = Math.Round(xGstAmount, 2)
                xCgst = 0
                xSgst = 0
            End If
            ' Each sum is rounded to 2 places as it grows, which keeps the totals at paise
            ' precision.
            tIgstAmt3 = Math.Round(tIgstAmt3 + xIgstAmt3, 2)
            tIgstTax3 = Math.Round(tIgstTax3 + xIgstTax3, 2)
            tLTaxable3 = Math.Round(tLTaxable3 + xLTaxable3, 2)
            tSGSTTax3 = Math.Round(tSGSTTax3 + xSGSTTax3, 2)
            tCGSTTax3 = Math.Round(tCGSTTax3 + xCGSTTax3, 2)

            tGross = Math.Round(tGross + cValue, 2)
            tCGST = Math.Round(tCGST + xCgst, 2)
            tSGST = Math.Round(tSGST + xSgst, 2)
            tIgst = Math.Round(tIgst + xIgst, 2)
        Next
        txtGross.Text = tGross
        txtCGSTAmt.Text = tCGST
        txtSGSTAmt.Text = tSGST
        txtIGSTAmt.Text = tIgst
        txtNetValue.Text = Math.Round(tGross + tCGST + tSGST + tIgst, 2)
        ' Round-off is the net rounded to rupees minus the net before rounding. Example: 1000.65 +
        ' 15.01 + 15.01 = 1030.67 gives round-off 0.33 and net 1031. A negative value means the
        ' net was rounded down.
        txtRoundOff.Text = Math.Round(Math.Round(Val(txtNetValue.Text), 0) - Val(txtNetValue.Text), 2)
        ' The net is reassigned rounded to whole rupees only after the round-off has been taken
        ' from the unrounded net.
        txtNetValue.Text = Math.Round(tGross + tCGST + tSGST + tIgst, 0)
    End Sub
    ''' <summary>
    ''' Loads the voucher whose Cn_PurRef matches the reference box for this type and year. It fills
    ''' the header, the grid, a hidden DeleteGrid copy of the item rows, the party details, the
    ''' party type and the tax name, and then recomputes totals. When nothing matches, xCno stays
    ''' empty, so the grid is emptied and Flag is left as it was.
    ''' </summary>
    Private Sub MoveFields()
        Dim xCno As String = "", i As Integer

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        strSQL = "Select * FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "' And Cn_Purref=? "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        SetParams(CurrCmd, txtRefNo.Text)
        CurrDr = CurrCmd.ExecuteReader()

        If CurrDr.HasRows Then
            CurrDr.Read()
            ' A found voucher switches to edit mode, and its Cno becomes xControlno, the key
            ' DeleteRecord and save use.
            Flag = 2
            xCno = CurrDr("Cno").ToString
            xControlno = xCno
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtGross.Text = CurrDr("Cn_Gross").ToString
            txtNetValue.Text = CurrDr("Cn_Net").ToString
            txtVchrNo.Text = CurrDr("VchrNo").ToString
            xTrnCode = CurrDr("Cn_Form").ToString
            txtRemark.Text = CurrDr("Cn_Narr").ToString
        End If
        CurrDr.Close()


        ' DeleteGrid keeps the quantities as loaded, so DeleteRecord can take exactly those
        ' amounts back out of Batch_Trn even after the user edits the visible grid.
        i = 0
        dgvPurchase.Rows.Clear()
        DeleteGrid.Rows.Clear()

        strSQL = "Select * FROM Item_Trn WHERE Cno=? And Itm_Code<>'' Order By Slno "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        SetParams(CurrCmd, xCno)
        CurrDr = CurrCmd.ExecuteReader()
        Do While CurrDr.Read = True
            dgvPurchase.Rows.Add()
            dgvPurchase(0, i).Value = CurrDr("Itm_Name2")
            dgvPurchase(1, i).Value = CurrDr("TR_PQREC")
            dgvPurchase(2, i).Value = CurrDr("Tr_TrdCp")
            dgvPurchase(4, i).Value = CurrDr("Tr_Igst")
            dgvPurchase(5, i).Value = CurrDr("Itm_Code")

            DeleteGrid.Rows.Add()
            DeleteGrid(0, i).Value = CurrDr("Itm_Name2")
            DeleteGrid(1, i).Value = CurrDr("TR_PQREC")
            DeleteGrid(2, i).Value = CurrDr("Tr_TrdCp")
            DeleteGrid(4, i).Value = CurrDr("Tr_Igst")
            DeleteGrid(5, i).Value = CurrDr("Itm_Code")
            i = i + 1
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        SetParams(CurrCmd, txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader()

        If CurrDr.HasRows Then
            CurrDr.Read()
            txtCsName.Text = CurrDr("Pr_Name")
            txtCsAddress.Text = CurrDr("Pr_Address").ToString
            txtCsCity.Text = CurrDr("City_Name").ToString
            txtCsPin.Text = CurrDr("City_Pin").ToString
            txtCsPhone.Text = CurrDr("Pr_Phone").ToString
            txtGSTno.Text = CurrDr("PR_GSTNO").ToString
        End If
        CurrDr.Close()

        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' The party type is re-derived only for a found voucher, and it must be set before
        ' CalculateTotals so the tax split matches the party.
        If Flag = 2 Then
            Call GetCityState(txtCsCity.Text)
            If PartyState = myState Then
                xPartyType = "L"
            Else
                xPartyType = "C"
            End If
        End If
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' The stored Cn_Form holds the tax code, and this maps it back to the name shown in the
        ' combo.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Tax_Mas WHERE Tax_Code=?", CurrConn)
        SetParams(CurrCmd, xTrnCode)
        CurrDr = CurrCmd.ExecuteReader()

        If CurrDr.HasRows Then
            CurrDr.Read()
            cboTaxType.Text = CurrDr("Tax_Name").ToString
        End If
        CurrDr.Close()
        CurrConn.Close()
        ' The stored gross and net read above are replaced by freshly computed totals from the
        ' grid rows.
        Call CalculateTotals()

        CurrConn.Close()

        txtRefNo.Focus()
    End Sub

    ''' <summary>
    ''' Saves the voucher. A voucher already saved in this session is refused, and a loaded voucher
    ''' is first removed through DeleteRecord and then written again. The header, item rows, stock
    ''' quantities and ledger rows all go through CurrCmd inside one ReadCommitted transaction.
    ''' After commit the form resets for a new voucher. On any error the transaction is rolled back
    ''' and the message shown.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Dates are stored as MM/dd/yyyy strings: CurrDate is today and vDate is the voucher date.
        CurrDate = Format(DateTime.Now.Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        BillLedger = False

        ' The voucher key joins financial year, party code, upper-cased reference and voucher
        ' type. For example, "FY" + "P01" + "7" + "PW" gives "FYP017PW". A different party or
        ' reference therefore yields a different key.
        xControlno = FinYear + txtCsCode.Text + UCase(txtRefNo.Text) + cVType
        Dim ctRow As Integer, cCode As String, qty, CP, Igst, bQty As Double
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        If Flag = 2 Then
            Call DeleteRecord()
        End If

        Dim xIgstTaxable, xLocalTaxable As Double
        ' The gross goes to the IGST taxable column for a "C" party and to the local taxable
        ' column otherwise.
        If xPartyType = "C" Then
            xIgstTaxable = Val(txtGross.Text)
            xLocalTaxable = 0
        Else
            xIgstTaxable = 0
            xLocalTaxable = Val(txtGross.Text)
        End If

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' Finds the tax code for the selected tax name. It is stored as Cn_Form and read back by
        ' MoveFields.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Tax_Mas WHERE Tax_Name=?", CurrConn)
        SetParams(CurrCmd, cboTaxType.Text)
        CurrDr = CurrCmd.ExecuteReader()

        If CurrDr.HasRows Then
            CurrDr.Read()
            xTrnCode = CurrDr("Tax_Code").ToString
        End If

        CurrDr.Close()
        CurrConn.Close()
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        ' The connection is reopened and CurrCmd is re-attached to it with the new transaction.
        ' Every later statement, including those in SaveLedgers, reuses CurrCmd so that it joins
        ' this transaction.
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try

            ' Whether a header with this key already exists decides between updating it and
            ' inserting a new one. After the Flag 2 delete it will normally be absent.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? "
            SetParams(CurrCmd, xControlno)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()

            If CurrDr.HasRows = True Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Company_Code=?,Cno=?,Cdt=?,VType=?,VchrNo=?,VchrDt=?,Fin_Yr=?,Pr_Code=?,CN_LocalTaxableAmt=?,CN_IGSTTaxableAmt=?,CN_SGSTamt=?,CN_CGSTamt=?,CN_IGSTamt=?,CN_LC=?,CN_CANC='N',Cn_Net=?,CN_DBCR='CR',CN_PERSON=?,Cn_GstNo=?,Cn_Form=?,Cn_Se=?,Cn_PurRef=?,Cn_Narr=? WHERE Cno=?"
                SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, txtVchrNo.Text, vDate, FinYear, txtCsCode.Text, xLocalTaxable, xIgstTaxable, txtSGSTAmt.Text, txtCGSTAmt.Text, txtIGSTAmt.Text, xPartyType, txtNetValue.Text, txtCsName.Text, txtGSTno.Text, xTrnCode, txtRoundOff.Text, txtRefNo.Text, txtRemark.Text, xControlno)
            Else
                ' CN_CANC is fixed at 'N' and CN_DBCR at 'CR'. The round-off box is stored in
                ' Cn_Se, and the party type in CN_LC.
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Company_Code,Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,CN_LocalTaxableAmt,CN_IGSTTaxableAmt,CN_SGSTamt,CN_CGSTamt,CN_IGSTamt,CN_LC,CN_CANC,Cn_Net,CN_DBCR,CN_PERSON,Cn_GstNo,Cn_Form,Cn_Se,Cn_PurRef,Cn_Narr) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,'N',?,'CR',?,?,?,?,?,?) "
                SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, txtVchrNo.Text, vDate, FinYear, txtCsCode.Text, xLocalTaxable, xIgstTaxable, txtSGSTAmt.Text, txtCGSTAmt.Text, txtIGSTAmt.Text, xPartyType, txtNetValue.Text, txtCsName.Text, txtGSTno.Text, xTrnCode, txtRoundOff.Text, txtRefNo.Text, txtRemark.Text)
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()

            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            '*******************************
            'Stock Calculation Begins here
            '*******************************
            For ctRow = 0 To dgvPurchase.Rows.Count - 1
                cCode = ""
                If dgvPurchase(0, ctRow).Value <> "" Then
                    cCode = dgvPurchase(5, ctRow).Value
                    qty = Val(dgvPurchase(1, ctRow).Value)
                    CP = Val(dgvPurchase(2, ctRow).Value)
                    Igst = dgvPurchase(4, ctRow).Value
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_Metal,Tr_PQrec,Tr_PQiss,TR_TRDCP,SLNO,Itm_Name2,Tr_Canc,Tr_Igst) VALUES (?,?,?,?,?,?,?,?,'Silver',?,0,?,?,?,'N',?) "
                    SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, txtCsCode.Text, txtVchrNo.Text, vDate, cCode, qty, CP, ctRow, dgvPurchase(0, ctRow).Value, Igst)
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                    strSQL = "SELECT * FROM Batch_Trn WHERE Itm_Code=?"
                    CurrCmd.CommandText = strSQL
                    SetParams(CurrCmd, cCode)
                    CurrDr = CurrCmd.ExecuteReader()
                    ' An existing batch row has the new quantity added to Bt_PQrec, so 12.5 on
                    ' hand plus 2.5 bought stores 15. An item with no batch row gets one inserted
                    ' with this quantity.
                    If CurrDr.HasRows = True Then
                        CurrDr.Read()
                        bQty = Val(CurrDr("Bt_PQrec").ToString)
                        bQty = bQty + qty
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        strSQL = "SELECT * FROM Batch_Trn WHERE Itm_Code=? "
                        CurrCmd.CommandText = strSQL
                        SetParams(CurrCmd, cCode)
                        CurrDr = CurrCmd.ExecuteReader()
                        If CurrDr.HasRows Then
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            strSQL = "UPDATE Batch_Trn SET Bt_PQrec=? WHERE Itm_code=? "
                            CurrCmd.CommandText = strSQL
                            SetParams(CurrCmd, bQty, cCode)
                            CurrCmd.CommandType = CommandType.Text
                            CurrCmd.ExecuteNonQuery()
                        End If
                    Else
                        CurrCmd.CommandText = "INSERT INTO Batch_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Bt_Metal,Itm_Code,Bt_PQREC,Bt_PQISS,Bt_TrdCp,SLNO,Itm_Name2) VALUES (?,?,?,?,?,?,?,'Silver',?,?,'0',?,?,?) "
                        SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, txtCsCode.Text, txtVchrNo.Text, vDate, cCode, qty, CP, ctRow, dgvPurchase(0, ctRow).Value)
                        If CurrDr.IsClosed = False Then CurrDr.Close()
                        CurrCmd.CommandType = CommandType.Text
                        CurrCmd.ExecuteNonQuery()
                    End If

                End If
            Next

            ' The ledger rows are written before Commit, so a failure there rolls back the whole
            ' voucher.
            Call SaveLedgers()

            Flag = 3
            CurrTrans.Commit()

            MsgBox("The PURCHASE has been saved.")

            CurrConn.Close()

            Call cmdAdd_Click(sender, e)

        Catch ex As Exception
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the double-entry rows for the voucher, numbering them with Sr_No from 1. The party
    ''' gets the net on the credit side, and the rate-3 taxable and tax totals are debited to their
    ''' ledgers. Any round-off goes to SHEX. Example for a local 1000 purchase at 3%: party Cr 1030
    ''' (1), ##LGSTP3 Dr 1000 (2), ##SGSTPT3 Dr 15 (3), ##CGSTPT3 Dr 15 (4). Debits then equal the
    ''' credit.
    ''' </summary>
    Private Sub SaveLedgers()
        '***************************
        'Saving party on credit side
        '***************************
        Dim xNet, qDr, qCr, rOff, tCr As Double
        Dim sr As Integer = 1
        qDr = 0 : qCr = 0 : tCr = 0
        xNet = 0 : rOff = 0
        xNet = Val(txtNetValue.Text)
        Dim rType As String
        ' A negative net is posted as a debit of its size, and a zero net writes no party row.
        If xNet <> 0 Then
            If xNet > 0 Then
                qCr = xNet
                qDr = 0
            Else
                qCr = 0
                qDr = -xNet
            End If
            ' GotPaPa is called with the same code the insert writes as PR_CODE. GroupCode and
            ' PaPaLedger are read into the row immediately afterwards.
            Call GotPaPa(txtCsCode.Text)
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id,Entry_Type) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ? ,?, ?,'-',?,?,?,?,'STAG')"
            SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, GroupCode, txtCsCode.Text, txtVchrNo.Text, vDate, qDr, qCr, TrnCode, FinYear, txtRemark.Text, PaPaLedger, sr, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            sr = sr + 1
        End If
        '***************************
        'Saving IGST
        '***************************
        If tIgstAmt3 <> 0 Then
            If tIgstAmt3 > 0 Then
                qDr = tIgstAmt3 : qCr = 0
            Else
                qDr = 0 : qCr = -tIgstAmt3
            End If

            Call GotPaPa("##IGSTP3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES (?, ?, ?, ?, ?, '##IGSTP3', ?, ?, ?, ? ,?, ?,'-',?,?,?,?)"
            SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, GroupCode, txtVchrNo.Text, vDate, qDr, qCr, txtCsCode.Text, FinYear, txtRemark.Text, PaPaLedger, sr, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            sr = sr + 1

            If tIgstTax3 > 0 Then
                qDr = tIgstTax3 : qCr = 0
            Else
                qDr = 0 : qCr = -(tIgstTax3)
            End If


            Call GotPaPa("##IGSTPT3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES (?, ?, ?, ?, ?, '##IGSTPT3', ?, ?, ?, ? ,?, ?,'-',?,?,?,?)"
            SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, GroupCode, txtVchrNo.Text, vDate, qDr, qCr, txtCsCode.Text, FinYear, txtRemark.Text, PaPaLedger, sr, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            sr = sr + 1
        End If

        ' The local rows are written only when some row was at exactly 3% for an "L" party. The
        ' taxable amount, SGST and CGST each get their own row.
        If tLTaxable3 <> 0 Then
            If tLTaxable3 > 0 Then
                qDr = tLTaxable3 : qCr = 0
            Else
                qDr = 0 : qCr = -(tLTaxable3)
            End If

            Call GotPaPa("##LGSTP3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES (?, ?, ?, ?, ?, '##LGSTP3', ?, ?, ?, ? ,?, ?,'-',?,?,?,?)"
            SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, GroupCode, txtVchrNo.Text, vDate, qDr, qCr, txtCsCode.Text, FinYear, txtRemark.Text, PaPaLedger, sr, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            sr = sr + 1

            If tSGSTTax3 > 0 Then
                qDr = tSGSTTax3 : qCr = 0
            Else
                qDr = 0 : qCr = -(tSGSTTax3)
            End If
            Call GotPaPa("##SGSTPT3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES (?, ?, ?, ?, ?, '##SGSTPT3', ?, ?, ?, ? ,?, ?,'-',?,?,?,?)"
            SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, GroupCode, txtVchrNo.Text, vDate, qDr, qCr, txtCsCode.Text, FinYear, txtRemark.Text, PaPaLedger, sr, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            sr = sr + 1

            If tCGSTTax3 > 0 Then
                qDr = tCGSTTax3 : qCr = 0
            Else
                qDr = 0 : qCr = -(tCGSTTax3)
            End If
            Call GotPaPa("##CGSTPT3")
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES (?, ?, ?, ?, ?, '##CGSTPT3', ?, ?, ?, ? ,?, ?,'-',?,?,?,?)"
            SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, GroupCode, txtVchrNo.Text, vDate, qDr, qCr, txtCsCode.Text, FinYear, txtRemark.Text, PaPaLedger, sr, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            sr = sr + 1

        End If

        rOff = Val(txtRoundOff.Text)
        ' A negative round-off (net rounded down) is credited to SHEX by its size; a positive one is
        ' debited.
        If rOff < 0 Then
            rType = "DR"
            qCr = -rOff
            qDr = 0
        ElseIf rOff > 0 Then
            rType = "CR"
            qCr = 0
            qDr = rOff
        End If

        ' No round-off row is written when the net was already whole.
        If rOff <> 0 Then
            Call GotPaPa("SHEX")
            Call GotPaPa("SHEX")

            CurrCmd.CommandText = "INSERT INTO Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,MainLedger,Sr_No,User_Id) VALUES (?, ?, ?, ?, ?, 'SHEX', ?, ?, ?, ? ,?, ?,'-',?,?,?,?)"
            SetParams(CurrCmd, CompCode, xControlno, CurrDate, cVType, GroupCode, txtVchrNo.Text, vDate, qDr, qCr, txtCsCode.Text, FinYear, txtRemark.Text, PaPaLedger, sr, UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            sr = sr + 1
        End If

    End Sub

    ''' <summary>
    ''' Starts a fresh voucher: it clears the fields and grid, proposes the next reference number,
    ''' sets today's date and marks the form as new.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        dgvPurchase.Rows.Clear()
        Call GetRefNumber()
        txtVoucherDate.Text = Format(DateTime.Now.Date, "dd/MM/yyyy")
        Flag = 1
        txtRefNo.Focus()
    End Sub

    ''' <summary>
    ''' Only switches the mode, so the next save first deletes the voucher currently keyed by
    ''' xControlno.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
    End Sub
    ''' <summary>
    ''' After confirmation it removes the voucher keyed by xControlno and reverses its stock. The
    ''' form fields are left as they are.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            DeleteRecord()
            MsgBox("Record Deleted...")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Deletes the item, header and ledger rows for xControlno. It then subtracts each DeleteGrid
    ''' quantity (column 1) from that item's Batch_Trn receipt total, so 15 on hand less 2.5 leaves
    ''' 12.5. These statements use a fresh command with no transaction.
    ''' </summary>
    Private Sub DeleteRecord()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "DELETE FROM Item_Trn WHERE Cno=?"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        SetParams(CurrCmd, xControlno)
        CurrCmd.ExecuteNonQuery()

        strSQL = "DELETE FROM Consolidate_Trn WHERE Cno=?"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        SetParams(CurrCmd, xControlno)
        CurrCmd.ExecuteNonQuery()

        strSQL = "DELETE FROM Ledger_Trn WHERE Cno=?"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        SetParams(CurrCmd, xControlno)
        CurrCmd.ExecuteNonQuery()

        Dim ctRow, qty As Integer, bQty, cQty As Double, cCode As String

        ' DeleteGrid is filled only by MoveFields, so the stock reversal covers the items as they
        ' were when the voucher was loaded.
        For ctRow = 0 To DeleteGrid.RowCount - 1
            cCode = DeleteGrid(5, ctRow).Value
            qty = Val(DeleteGrid(6, ctRow).Value)
            bQty = Val(DeleteGrid(1, ctRow).Value)
            strSQL = "SELECT * FROM Batch_Trn WHERE Itm_Code=? "
            CurrCmd.CommandText = strSQL
            SetParams(CurrCmd, cCode)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                cQty = Val(CurrDr("Bt_PQrec").ToString)
                cQty = cQty - bQty
                strSQL = "UPDATE Batch_Trn SET Bt_PQrec=? WHERE Itm_code=? "
                CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
                SetParams(CurrCmd, cQty, cCode)
                CurrCmd.ExecuteNonQuery()
            End If
            CurrDr.Close()
        Next
    End Sub
    ''' <summary>
    ''' Loads the first voucher for this type and year, taking the first Cn_PurRef in ascending
    ''' order.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT Cn_PurRef FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [Cn_PurRef]", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()

        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("Cn_PurRef").ToString
        End If
        CurrDr.Close()
        Call MoveFields()
    End Sub

    ''' <summary>
    ''' Steps the reference number down by one and loads it. A number with no voucher clears the
    ''' grid and leaves the header fields as they were.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        txtRefNo.Text = (Val(txtRefNo.Text) - 1).ToString
        Call MoveFields()
    End Sub

    ''' <summary>
    ''' Steps the reference number up by one and loads it. A blank box counts as 0, so Next goes to
    ''' 1.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtRefNo.Text = (Val(txtRefNo.Text) + 1).ToString
        Call MoveFields()
    End Sub

    ''' <summary>
    ''' Loads the last voucher for this type and year, taking the first Cn_PurRef in descending
    ''' order.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT Cn_PurRef FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [Cn_PurRef]Desc", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()

        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("Cn_PurRef").ToString
        End If
        CurrDr.Close()
        Call MoveFields()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
