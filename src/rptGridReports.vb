' Lists vouchers of one type between two dates in a grid, totals an amount column and opens the
' chosen voucher in its entry form. On load, the report name and voucher type come from the
' globals ReportName and VchrType, and the date boxes get a default range. The OK button turns the
' date text into SQL date literals, queries Cons_Party, binds the rows to the grid and calls
' CalVal for the total. Pressing Enter on a row fills the Ledger* globals and opens a transaction
' form. The print button leaves the query in strSQL and the name in ReportName, then opens
' rptViewer.
Imports System
Imports System.IO.File
Imports System.IO.StreamWriter
Imports System.Drawing
Imports System.Drawing.Brushes
Imports System.Drawing.Font
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports System.Data.OleDb
Public Class rptGridReports
    Dim ds As New DataSet
    Dim cb As OleDb.OleDbCommandBuilder
    ''' <summary>
    ''' Replaced on each OK click with a new binding source over that query's DataSet, and set as
    ''' the grid's data source.
    ''' </summary>
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' Set by dgv_CellEnter and read by dgv_KeyPress, so Enter acts on the row that last took
    ''' focus.
    ''' </summary>
    Dim CurrentRow As Integer
    Dim i As Integer
    Dim MultiBill As String
    Dim OleDbCommand As String
    Dim OleDbCommand1 As String
    Dim TotalValue As Double
    Dim nD As Date
    ''' <summary>
    ''' rName and cVType are copied once at load, so later changes to ReportName or VchrType do not
    ''' change which query this form runs.
    ''' </summary>
    Dim cVType As String, rName As String, BType As String
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year pieces cut from dd/MM/yyyy text, and NewDt is
    ''' them joined again, in month-first order when SysDateFormate is "A".
    ''' </summary>
    Dim d1 As String, d2 As String, d3 As String, NewDt As String
    Dim xBamt As Double
    Dim xRecdCash As Double, xPaidCash As Double, xCashSale As Double, gCashSale As Double, xIPDCash As Double, gIPDCash As Double
    Dim xCreditSale As Double, gCreditSale As Double, xIPDCredit As Double, gIPDCredit As Double
    Dim gAmt As Double, xPurc As Double, xSaleRtn As Double, gSaleRtn As Double, xIPDReturn As Double, gIPDReturn As Double
    Dim gRecdCash As Double, gPaidCash As Double
    Dim xSlNo As Integer, xCanc As String
    Dim cRow As Integer, xCr As Double, xDr As Double, gDr As Double, gCr As Double, xPurcAmt As Double, gPurcAmt As Double
    Dim xIType As String, xInvType As String, xVchrNo As String, xVchrDt As String, xName As String, xPrName As String
    Dim xCashCard As String, xCno As String, xSeries As String, xVType As String, xUser As String, xPrCode As String, xFinYr As String

    ''' <summary>
    ''' Centers the panel when ScreenResOK is true, and otherwise lets the form scroll and size to
    ''' its content. The range defaults from FinStart to today, and both dates are pushed into the
    ''' pickers.
    ''' </summary>
    Private Sub FrmAmountWiseReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (ScreenResOK) Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        cRow = 0
        rName = ReportName
        cVType = VchrType
        FrmLabel.Text = rName

        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")
        dgv.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)

        ' The text is fixed dd/MM/yyyy, so characters 1–2, 4–5 and 7–10 are day, month and year.
        ' For day 31 and month 12, d1 = "31" and d2 = "12", and under format "A" NewDt starts
        ' "12/31/" so that DateValue reads it month-first.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)

        txtFromDate.Focus()
        txtFromDate.SelectAll()

    End Sub

    ''' <summary>
    ''' Maximizes the form and centers Panel1 in the working area, less 17% of its height. Example:
    ''' height 1000 gives y_height 830, and a 430-high panel gets Top (830 − 430) / 2 = 200.
    ''' </summary>
    Public Sub Center_Form()
        Dim x_width As Integer
        Dim y_height As Integer
        Dim ws As Size

        x_width = Screen.PrimaryScreen.WorkingArea.Size.Width
        y_height = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.17)

        Me.WindowState = FormWindowState.Maximized
        'Center it to the screen
        Panel1.Left = (x_width - Me.Panel1.Width) / 2
        Panel1.Top = (y_height - Me.Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Resets the party code, the party label, both dates and the total, and makes the total label
    ''' and box visible.
    ''' </summary>
    Private Sub Clear()
        txtLCode.Clear()
        lblPartyName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()
        txtTotalAmount.Clear()
        LblTotalAmount.Visible = True
        txtTotalAmount.Visible = True
    End Sub

    ''' <summary>
    ''' Enter hands the typed text to ConvertDate, then uses ReturnDate as the shown text and
    ''' xValidDate as the picker value. An invalid date keeps focus here, and a valid one moves on
    ''' to the To date.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            Call ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same as the From date handler, except that a valid date moves focus to the OK button.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            Call ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Both boxes must hold exactly ten characters, the length of dd/MM/yyyy, before any parsing;
    ''' otherwise focus returns to the bad box.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Len(txtFromDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        If Len(txtToDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            txtToDate.Focus()
            Exit Sub
        End If
        ' The text is parsed again rather than read from the pickers, so a typed date that was
        ' never confirmed with Enter still sets the range.
        cRow = 0
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)

        ' SQL Server gets quoted MM/dd/yyyy literals. Any other DatabaseType gets the date inside
        ' a DateValue('...') call in the SQL text. The shared FromDateString/ToDateString and
        ' dFromDate/dToDate keep the range after this method returns.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            FromDateString = "'" & FromDate & "'"
            ToDateString = "'" & ToDate & "'"
        Else
            FromDate = DateValue(dtpFromDate.Value)
            ToDate = DateValue(dtpToDate.Value)
            FromDateString = "DateValue('" & FromDate & "')"
            ToDateString = "DateValue('" & ToDate & "')"
        End If
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        txtTotalAmount.Clear()
        ' Sale, purchase, challan and sample reports share one query and one column layout; rows
        ' whose Cn_Canc is 'Y' are left out.
        If rName = "SALE REPORT" Or rName = "PURCHASE REPORT" Or rName = "PURCHASE CHL REPORT" Or rName = "SALE CHL REPORT" Or rName = "SAMPLE REPORT" Then

            ' An empty party code lists every party. Otherwise only rows with that Pr_Code are
            ' listed, with any apostrophe doubled so the code stays inside its quoted literal.
            If txtLCode.Text = "" Then
                strSQL = "Select VchrNo,VchrDt,Cn_Person,Cn_Gross,Cn_Making,Cn_Tax,Cn_Se,Cn_Net,Fin_Yr,CNo,Pr_Code,Invoice_Type" _
                    & " FROM Cons_Party WHERE VType='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" _
                    & " And Cn_Canc<>'Y' ORDER by Vchrdt,VchrNo"
            Else
                strSQL = "Select VchrNo,VchrDt,Cn_Person,Cn_Gross,Cn_Making,Cn_Tax,Cn_Se,Cn_Net,Fin_Yr,CNo,Pr_Code,Invoice_Type" _
                    & " FROM Cons_Party WHERE VType='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" _
                    & " And Cn_Canc<>'Y' And Pr_Code='" & Strings.Replace(txtLCode.Text, "'", "''") & "' ORDER by Vchrdt,VchrNo"
            End If

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            ' FillSchema before Fill gives the table the source's column definitions, so the later
            ' Fill loads rows into that structure. A fresh DataSet each time means the rows from
            ' an earlier click are not carried over.
            Dim da1 As New OleDbDataAdapter(strSQL, CurrConn)
            Dim xtable As New DataSet
            cb = New OleDb.OleDbCommandBuilder(da1)
            xtable.Clear()
            da1.FillSchema(xtable, SchemaType.Source, "Cons_Party")
            da1.Fill(xtable, "Cons_Party")
            bnd = New BindingSource
            bnd.DataMember = "Cons_Party"
            bnd.DataSource = xtable
            dgv.DataSource = bnd

            dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgv.GridColor = Color.SkyBlue
            dgv.AllowUserToResizeRows = True
            dgv.DefaultCellStyle.SelectionForeColor = Color.White

            ' Null cells show "." rather than blank. Header text and widths are set by position,
            ' so they depend on the column order in the SELECT above: 0 VchrNo … 7 Cn_Net, with
            ' 8–11 left as named.
            dgv.DefaultCellStyle.NullValue = "."
            dgv.Columns(0).HeaderText = "Bill No"
            dgv.Columns(1).HeaderText = "Date"
            dgv.Columns(2).HeaderText = "Party Name"
            dgv.Columns(3).HeaderText = "Gross"
            dgv.Columns(4).HeaderText = "Making"
            dgv.Columns(5).HeaderText = "Tax"
            dgv.Columns(6).HeaderText = "R/Off"
            dgv.Columns(7).HeaderText = "Net Amount"
            dgv.Columns(0).Width = 70
            dgv.Columns(1).Width = 70
            dgv.Columns(2).Width = 170
            dgv.Columns(3).Width = 80
            dgv.Columns(4).Width = 70
            dgv.Columns(5).Width = 70
            dgv.Columns(6).Width = 60
            dgv.Columns(7).Width = 110
            dgv.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns(3).DefaultCellStyle.Format = "N2"
            dgv.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns(4).DefaultCellStyle.Format = "N2"
            dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns(5).DefaultCellStyle.Format = "N2"
            dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns(6).DefaultCellStyle.Format = "N2"
            dgv.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns(7).DefaultCellStyle.Format = "N2"

        ElseIf rName = "CREDITSL REPORT" Or rName = "CREDITPU REPORT" Then

            ' The credit lists keep only uncancelled vouchers whose Cn_Net − Cn_AmtPay is above
            ' zero. That difference is selected as the sixth column (index 5), which CalVal
            ' totals.
            strSQL = "Select VchrNo,VchrDt,Pr_Name,Cn_Net,Cn_Amtpay,Cn_Net-Cn_Amtpay,CNo" _
                    & " FROM Cons_Party WHERE VType='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" _
                    & " And Cn_Canc<>'Y' And Cn_Net-Cn_AmtPay>0 ORDER by Vchrdt,VchrNo"

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            Dim da1 As New OleDbDataAdapter(strSQL, CurrConn)
            Dim xtable As New DataSet
            cb = New OleDb.OleDbCommandBuilder(da1)
            xtable.Clear()
            da1.FillSchema(xtable, SchemaType.Source, "Cons_Party")
            da1.Fill(xtable, "Cons_Party")
            bnd = New BindingSource
            bnd.DataMember = "Cons_Party"
            bnd.DataSource = xtable
            dgv.DataSource = bnd

            dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgv.GridColor = Color.SkyBlue
            dgv.AllowUserToResizeRows = True
            dgv.DefaultCellStyle.SelectionForeColor = Color.White

            dgv.DefaultCellStyle.NullValue = "."
            dgv.Columns(0).HeaderText = "Bill No"
            dgv.Columns(1).HeaderText = "Date"
            dgv.Columns(2).HeaderText = "Party Name"
            dgv.Columns(3).HeaderText = "Inv Amount"
            dgv.Columns(4).HeaderText = "Paid Amount"
            dgv.Columns(5).HeaderText = "Balance"
            dgv.Columns(6).HeaderText = "CNo"
            dgv.Columns(0).Width = 70
            dgv.Columns(1).Width = 80
            dgv.Columns(2).Width = 200
            dgv.Columns(3).Width = 120
            dgv.Columns(4).Width = 120
            dgv.Columns(5).Width = 120
            ' CNo stays in the bound data but is hidden from view.
            dgv.Columns(6).Visible = False

        End If

        ' The total is worked out from the rows now bound to the grid, so it always matches the
        ' last query run.
        Call CalVal()
        dgv.Focus()

    End Sub

    ''' <summary>
    ''' Keeps the text box in dd/MM/yyyy whenever the picker changes, including when the code itself
    ''' sets the value.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Leaves the shared connection closed before the form closes.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks the Orders table for the sum of its Total column over rows where EmpID = 5; the result
    ''' is held only in a local.
    ''' </summary>
    Private Sub ComputeBySalesSalesID(ByVal dataSet As DataSet)
        Dim salesOrdersTable As DataTable = dataSet.Tables("Orders")
        Dim totalSales As Object = salesOrdersTable.Compute( _
        "Sum(Total)", "EmpID = 5")

    End Sub

    ''' <summary>
    ''' Builds strSQL for the sale, purchase, challan and CREDITSL reports only; for any other name,
    ''' strSQL keeps whatever the last query put there. The viewer opens as an MDI child of
    ''' MainForm.
    ''' </summary>
    Private Sub cmdPrintRep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click

        If rName = "SALE REPORT" Or rName = "PURCHASE REPORT" Or rName = "SALE CHL REPORT" Or rName = "PURCHASE CHL REPORT" Then
            strSQL = "Select VchrNo,VchrDt,Pr_Name,Cn_Gross,Cn_Making,Cn_Tax,Cn_Se,Cn_Net,Fin_Yr,CNo" _
                    & " FROM Cons_Party WHERE VType='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" _
                        & " ORDER by Vchrdt,VchrNo"
        ElseIf rName = "CREDITSL REPORT" Then
            strSQL = "Select VchrNo,VchrDt,Pr_Name,Cn_Net,Cn_Amtpay,Cn_Net-Cn_Amtpay,CNo" _
                    & " FROM Cons_Party WHERE VType='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" _
                        & " And Cn_Net-Cn_AmtPay>0 ORDER by Vchrdt,VchrNo"
        End If
        ReportName = rName
        Dim frmrptViewer As New rptViewer
        frmrptViewer.MdiParent = MainForm
        frmrptViewer.Show()

    End Sub

    ''' <summary>
    ''' Escape sends focus back to the grid.
    ''' </summary>
    Private Sub GridBrowse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            dgv.Focus()
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Enter moves focus to the OK button.
    ''' </summary>
    Private Sub txtPatient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the shared EnterKey flag and remembers the row, because KeyPress reads cells by
    ''' CurrentRow and not by the current cell.
    ''' </summary>
    Private Sub dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter
        EnterKey = False
        CurrentRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Enter steps right one cell, or to column 0 of the next row at the last column. On the last
    ''' row's last cell it stays put. Example: with 8 columns, column 7 of row 2 goes to column 0 of
    ''' row 3.
    ''' </summary>
    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Dim columns As Integer = dgv.ColumnCount
            Dim rows As Integer = dgv.RowCount
            'Get a reference to the current cell
            Dim c As DataGridViewCell = dgv.CurrentCell
            If (c.ColumnIndex = columns - 1) Then
                'We are at the end of the columns, 
                'so increment the row index by one
                If c.RowIndex < rows - 1 Then
                    dgv.CurrentCell = dgv.Item(0, c.RowIndex + 1)
                End If
            Else
                'increment the column index by one to move to the right
                dgv.CurrentCell = dgv.Item(c.ColumnIndex + 1, c.RowIndex)
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter publishes the row's bill number (column 0), CNo (9), Pr_Code (10) and Invoice_Type
    ''' (11) through globals, then opens the entry form for cVType. Those indexes match the
    ''' sale/purchase query layout. Any exception is shown in a message box rather than passed on.
    ''' </summary>
    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        Try
            ' Cleared on every key press, so a key other than Enter leaves both globals empty.
            LedgerBillNo = ""
            LedgerCno = ""
            If e.KeyChar = Chr(13) Then

                CurrentRow = CurrentRow
                BillLedger = True
                VchrType = cVType
                ProcedureName = cVType
                LedgerBillNo = dgv.Item(0, CurrentRow).Value
                LedgerCno = dgv.Item(9, CurrentRow).Value
                LedgerParty = dgv.Item(10, CurrentRow).Value.ToString
                xIType = dgv.Item(11, CurrentRow).Value.ToString

                ' Sale-side types open the income/expense form when Invoice_Type is "INC" and the
                ' barcode sale form otherwise, unless BType is "RB". ProcedureName is switched to
                ' "INCOME" only for the income form.
                If (cVType = "ESTIMATE" Or cVType = "SALE INVOICE" Or cVType = "SALE CHALLAN" Or cVType = "SAMPLE ISSUED" _
                    Or cVType = "STOCK TRANSFER") And BType <> "RB" Then
                    If xIType = "INC" Then
                        ProcedureName = "INCOME"
                        Dim BrowseForm As New trnSaleIncomeExps
                        BrowseForm.MdiParent = MainForm
                        BrowseForm.Show()
                    Else
                        Dim BrowseForm As New trnSaleBarcode
                        BrowseForm.MdiParent = MainForm
                        BrowseForm.Show()
                    End If
                End If
                ' Purchase types follow the same pattern, with "EXP" choosing the income/expense
                ' form under ProcedureName "EXPENSES".
                If cVType = "PURCHASE INVOICE" Or cVType = "PURCHASE CHALLAN" Then
                    If xIType = "EXP" Then
                        ProcedureName = "EXPENSES"
                        Dim BrowseForm As New trnSaleIncomeExps
                        BrowseForm.MdiParent = MainForm
                        BrowseForm.Show()
                    Else
                        Dim BrowseForm As New trnPurchase
                        BrowseForm.MdiParent = MainForm
                        BrowseForm.Show()
                    End If
                End If
                ' Both sample types open the same form; VchrType, set above, carries which of the
                ' two it is.
                If cVType = "SAMPLE ISSUE" Then
                    Dim BrowseForm As New trnSampleIssue
                    BrowseForm.MdiParent = MainForm
                    BrowseForm.Show()
                End If
                If cVType = "SAMPLE RECEIVE" Then
                    Dim BrowseForm As New trnSampleIssue
                    BrowseForm.MdiParent = MainForm
                    BrowseForm.Show()
                End If
            End If

            ' Escape closes the report form.
            If e.KeyChar = Chr(27) Then Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The sum is written to txtTotalAmount through VB's implicit Double-to-String conversion; an
    ''' empty grid gives "0".
    ''' </summary>
    Private Sub CalVal()
        Dim xTotalVal, i As Integer
        Dim Tval As Double
        ' Val gives 0 for text that doesn't start with a number. The total is of the Net Amount
        ' column, or of the Balance column in the credit lists.
        For i = 0 To dgv.RowCount - 1
            Tval = Tval + Val(dgv.Item(IIf(rName = "CREDITSL REPORT" Or rName = "CREDITPU REPORT", 5, 7), i).Value)
        Next
        txtTotalAmount.Text = Tval
    End Sub
End Class
