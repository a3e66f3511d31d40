' Summarises purchase invoices per supplier for a chosen date range, shows a supplier's invoice
' list on demand, and exports the summary to an Excel workbook. Loading fills the date boxes from
' the financial year. cmdOk_Click turns the dates into database-specific literals kept in shared
' FromDateString and ToDateString, runs one query for the suppliers, then one query per supplier
' to total net, taxable and tax amounts into dgv. Pressing Enter on a summary row reuses those
' literals and the row's party code to load the bills into dgvBills on Panel3, so the detail
' follows the range of the last OK click. btxExcel_Click copies dgv through a DataSet into a new
' sheet and adds column totals.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrintDocument
Imports Microsoft.Office.Interop
Public Class frmGSTR2
    ''' <summary>
    ''' Scratch values for splitting a dd/MM/yyyy text into day, month and year and putting it back
    ''' together; every date parse on the form reuses them.
    ''' </summary>
    Dim d1, d2, d3, NewDt As String
    ''' <summary>
    ''' cRow is the next row index while cmdOk_Click fills dgv, and through dgv_CellEnter it is also
    ''' the row the user is on, which dgv_KeyPress reads.
    ''' </summary>
    Dim cRow, cCol, CurrentRow As Integer
    Dim dr1 As OleDbDataReader
    Dim cb As OleDbCommandBuilder
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' Running totals for one supplier; cmdOk_Click resets them before summing each supplier's
    ''' invoices.
    ''' </summary>
    Dim xPrCode, xGstNo, xParty As String
    Dim xNet, xTaxableIS, xTaxableL, xIgst, xSgst, xCgst As Double
    Dim xInvoice As Integer
    Private Sub frmGSTR2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            AutoScroll = True
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If
        ' The range defaults to the financial year start through today, capped at the financial
        ' year end once today is past it.
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        If Now.Date < FinEnd Then
            txtToDate.Text = Format(Now(), "dd/MM/yyyy")
        Else
            txtToDate.Text = Format(FinEnd, "dd/MM/yyyy")
        End If

        ' Rebuilds the text as day/month/year, or as month/day/year when SysDateFormate is "A", so
        ' DateValue reads it in the system's order; for example day 05 and month 03 are passed as
        ' 03/05 followed by the year under "A".
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpFromDate.Value = DateValue(NewDt)
        '
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        txtFromDate.Focus()
        txtFromDate.SelectAll()
        txtFromDate.Focus()
    End Sub
    Public Sub Center_Form()
        Dim width, height As Integer
        width = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is cut by 15% before Panel1 is centred, so on a 1000-pixel working
        ' area the panel is centred within 850 pixels and sits above true centre.
        height = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (width - Panel1.Width) / 2
        Panel1.Top = (height - Panel1.Height) / 2
    End Sub
    Private Sub txtFromDate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' After ConvertDate, the box shows ReturnDate and the picker takes xValidDate only
            ' when that value parses as a date; otherwise focus stays in this box and the To box
            ' is not reached.
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpFromDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub
    Private Sub txtToDate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Same check as the From box; a valid date moves focus on to cmdOk.
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpToDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub
    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        xParty = ""
        xGstNo = ""
        ' Only a 10-character text, as in dd/MM/yyyy, is accepted; the content itself is parsed
        ' again below.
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
        ' Starts a fresh summary; cRow counts the rows added below.
        dgv.Rows.Clear()
        cRow = 0
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpFromDate.Value = DateValue(NewDt)
        '
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        ' SQL Server gets quoted MM/dd/yyyy literals, and any other database gets DateValue('...')
        ' calls. FromDateString and ToDateString are kept and reused by dgv_KeyPress.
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
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Selects the code of each party with at least one purchase invoice in the range, in
        ' party-name order. Cancelled invoices are not excluded here, so a party whose invoices
        ' are all cancelled still gets a row with an empty name and GST number and zero totals.
        strSQL = "Select Pr_Code FROM Party_Mas WHERE Pr_Code In (SELECT Pr_Code FROM Cons_Party Where (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Vtype='PURCHASE INVOICE') order by Pr_Name"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        Dim recs As Integer = 1
        While CurrDr.Read
            xPrCode = CurrDr.Item("Pr_Code").ToString
            xParty = ""
            xGstNo = ""
            xNet = 0
            xTaxableIS = 0
            xTaxableL = 0
            xIgst = 0
            xSgst = 0
            xCgst = 0
            xInvoice = 0
            ' The party code goes in as a positional ? parameter, while the date literals are
            ' joined into the text.
            strSQL = "Select * FROM Cons_Party WHERE Pr_Code=? And VTYpe='PURCHASE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' Order By Pr_Name, VchrDt,VchrNo"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@PrCode", xPrCode)
            CurrCmd.ExecuteNonQuery()
            dr1 = CurrCmd.ExecuteReader
            ' Name and GST number come from the last row read, while amounts are summed, with Val
            ' turning empty or null fields into 0; for example invoices of net 1000 and 500 give
            ' xNet 1500 and xInvoice 2.
            Do While dr1.Read
                xParty = dr1.Item("Pr_Name").ToString
                xGstNo = UCase(dr1.Item("Pr_GstNo").ToString)
                xNet = xNet + Val(dr1.Item("Cn_Net").ToString)
                xTaxableIS = xTaxableIS + Val(dr1.Item("CN_IGSTTaxableAmt").ToString)
                ' The local taxable total is taken from the SGST taxable column only.
                xTaxableL = xTaxableL + Val(dr1.Item("CN_SGSTTaxableAmt").ToString)
                xIgst = xIgst + Val(dr1.Item("CN_IGSTamt").ToString)
                xCgst = xCgst + Val(dr1.Item("CN_CGSTamt").ToString)
                xSgst = xSgst + Val(dr1.Item("CN_SGSTamt").ToString)
                xInvoice = xInvoice + 1
            Loop
            dr1.Close()
            ' Columns 0 to 9 hold name, GST number, invoice count, net, IGST taxable, IGST, local
            ' taxable, CGST, SGST and party code; dgv_KeyPress reads columns 0, 1 and 9 back.
            dgv.Rows.Add()
            dgv.Item(0, cRow).Value = xParty
            dgv.Item(1, cRow).Value = xGstNo
            dgv.Item(2, cRow).Value = xInvoice
            dgv.Item(3, cRow).Value = xNet
            dgv.Item(4, cRow).Value = xTaxableIS
            dgv.Item(5, cRow).Value = xIgst
            dgv.Item(6, cRow).Value = xTaxableL
            dgv.Item(7, cRow).Value = xCgst
            dgv.Item(8, cRow).Value = xSgst
            dgv.Item(9, cRow).Value = xPrCode
            cRow = cRow + 1
        End While
        CurrDr.Close()
        dgv.Focus()
    End Sub

    Private Sub btxExcel_Click(sender As System.Object, e As System.EventArgs) Handles btxExcel.Click
        ' Nothing is exported when the grid has no columns or no rows.
        If dgv.Columns.Count = 0 Or dgv.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim xColNm As String 'To store Grid Header text temporarily
        'STEP 1: Creating and adding column captions in dataset
        Dim ds As New System.Data.DataSet
        ds.Tables.Add()
        ' DataSet columns are named after the grid headers, so each header must be distinct for
        ' Columns.Add to accept it.
        For Col As Integer = 0 To dgv.ColumnCount - 1 ' Creating columns and adding captions to dataset 
            xColNm = dgv.Columns.Item(Col).HeaderText
            ds.Tables(0).Columns.Add(dgv.Columns.Item(Col).HeaderText)
        Next

        'STEP 2: Creating Rows and adding values in dataset
        For i As Integer = 0 To dgv.RowCount - 1 'start adding rows
            Dim drNew As DataRow = ds.Tables(0).NewRow
            For c As Integer = 0 To dgv.Columns.Count - 1 'starts adding values in rows
                drNew(c) = dgv.Rows(i).Cells(c).Value
            Next 'adding values in rows ends
            ds.Tables(0).Rows.Add(drNew)
        Next 'row adding ends - dataset completed
        ''Export Dataset content to EXCEL

        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = ExcelApp.Workbooks.Add
        Dim sheet As Excel.Worksheet = CType(wb.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
        Dim dt As DataTable = ds.Tables(0)
        Dim dc As System.Data.DataColumn
        Dim dr As System.Data.DataRow
        Dim colIndex As Integer = 0
        Dim rowIndex As Integer = 0
        Dim Fname As String
        ' Header names go in row 1, so data row n lands in sheet row n + 1.
        For Each dc In dt.Columns
            colIndex = colIndex + 1
            ExcelApp.Cells(1, colIndex) = dc.ColumnName
        Next
        For Each dr In dt.Rows
            rowIndex = rowIndex + 1
            colIndex = 0
            For Each dc In dt.Columns
                colIndex = colIndex + 1
                ExcelApp.Cells(rowIndex + 1, colIndex) = dr(dc.ColumnName)
            Next
        Next
        sheet.Range("D" & rowIndex + 3).Formula = "=SUM(D1:D" & rowIndex + 2 & ")"
        sheet.Range("E" & rowIndex + 3).Formula = "=SUM(E1:E" & rowIndex + 2 & ")"
        sheet.Range("F" & rowIndex + 3).Formula = "=SUM(F1:F" & rowIndex + 2 & ")"
        sheet.Range("G" & rowIndex + 3).Formula = "=SUM(G1:G" & rowIndex + 2 & ")"
        sheet.Range("H" & rowIndex + 3).Formula = "=SUM(H1:H" & rowIndex + 2 & ")"
        sheet.Range("I" & rowIndex + 3).Formula = "=SUM(I1:I" & rowIndex + 2 & ")"
        sheet.Columns.AutoFit() 'Setting column width automatically
        ' The workbook is saved as gstr2.xls in Excel's default file folder.
        Fname = System.IO.Path.Combine(ExcelApp.DefaultFilePath, "gstr2.xls")
        Dim NotFound As Boolean = False
        Try
            Dim Fs As System.IO.FileStream = System.IO.File.OpenWrite(Fname)
            Fs.Close()
        Catch Ex As Exception
            NotFound = False
        End Try

        ' An existing copy is removed first so SaveAs does not meet an existing file. If that copy
        ' is open elsewhere, Delete throws and the Catch asks for a new name.
        Try
            If System.IO.File.Exists(Fname) Then
                System.IO.File.Delete(Fname)
            End If
            wb.SaveAs(FileName:=Fname)
        Catch
            MsgBox("The file name : " & Fname & " is already open. Please enter new name.")
            Fname = InputBox("Enter File Name")
            wb.SaveAs(FileName:=Fname)
        End Try
        ' The saved file is then opened in the same Excel instance, which is made visible.
        ExcelApp.Workbooks.Open(FileName:=Fname)
        ExcelApp.Visible = True
    End Sub

    ''' <summary>
    ''' Calls ReleaseComObject repeatedly until the wrapper's reference count reaches zero,
    ''' swallowing any exception; setting o to Nothing clears only this ByVal copy, not the caller's
    ''' variable.
    ''' </summary>
    Private Sub ReleaseObject(ByVal o As Object)

        Try
            While (System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0)

            End While
        Catch
        Finally
            o = Nothing
        End Try

    End Sub
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub dgv_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv.KeyPress
        ' Any key first copies the party name, code and GST number of row cRow into the labels and
        ' shows Panel3.
        Label1.Text = dgv.Item(0, cRow).Value
        Label2.Text = dgv.Item(9, cRow).Value
        Label5.Text = dgv.Item(1, cRow).Value
        Panel3.Visible = True
        Try
            ' LedgerParty keeps the selected party code; If(LedgerParty, "") passes an empty
            ' string when it is Nothing.
            LedgerParty = dgv.Item(9, cRow).Value
            If e.KeyChar = Chr(13) Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' Reuses the date literals from the last cmdOk_Click, so the bills follow that
                ' range even if the date boxes were edited since.
                strSQL = "SELECT VchrDt,VchrNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt FROM Cons_Party WHERE VTYpe='PURCHASE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_Code=? Order By VchrDt,VchrNo "
                Dim da1 As New OleDbDataAdapter(strSQL, CurrConn)
                da1.SelectCommand.Parameters.AddWithValue("@PrCode", If(LedgerParty, ""))
                Dim ds1 As DataSet = New DataSet
                cb = New OleDbCommandBuilder(da1)
                ds1.Clear()
                ' FillSchema loads the source column types and key information before Fill adds
                ' the rows.
                da1.FillSchema(ds1, SchemaType.Source, "Cons_Party")
                da1.Fill(ds1, "Cons_Party")
                bnd = New BindingSource
                bnd.DataMember = "Cons_Party"
                bnd.DataSource = ds1
                dgvBills.DataSource = bnd
                dgvBills.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                dgvBills.GridColor = Color.SkyBlue
                dgvBills.AllowUserToResizeRows = True
                dgvBills.DefaultCellStyle.SelectionForeColor = Color.White
                dgvBills.DefaultCellStyle.NullValue = "."
                ' Headers, widths and formats are set by column position, so they depend on the
                ' column order in the SELECT above.
                dgvBills.Columns(0).HeaderText = "Date"
                dgvBills.Columns(1).HeaderText = "InvoiceNo"
                dgvBills.Columns(2).HeaderText = "Amount"
                dgvBills.Columns(3).HeaderText = "TaxableIGST"
                dgvBills.Columns(4).HeaderText = "IGST"
                dgvBills.Columns(5).HeaderText = "TaxableLocal"
                dgvBills.Columns(6).HeaderText = "SGST"
                dgvBills.Columns(7).HeaderText = "CGST"
                dgvBills.Columns(0).Width = 80
                dgvBills.Columns(1).Width = 100
                dgvBills.Columns(2).Width = 90
                dgvBills.Columns(3).Width = 90
                dgvBills.Columns(4).Width = 80
                dgvBills.Columns(5).Width = 90
                dgvBills.Columns(6).Width = 80
                dgvBills.Columns(7).Width = 80
                dgvBills.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
                dgvBills.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvBills.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvBills.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvBills.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvBills.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvBills.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvBills.ReadOnly = True
                dgvBills.Focus()
            End If
            ' Escape on the summary closes the whole form, while Escape on dgvBills only hides
            ' Panel3.
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim ColCount As Integer = dgv.ColumnCount
            Dim RowCount As Integer = dgv.RowCount
            Dim ccell As DataGridViewCell = dgv.CurrentCell

            ' Enter moves one cell right, and from the last column it wraps to column 0 of the
            ' next row; on the last row it stays put. For example with 10 columns, Enter in column
            ' 9 of row 2 goes to column 0 of row 3.
            If ccell.ColumnIndex = ColCount - 1 Then
                If ccell.RowIndex < RowCount - 1 Then
                    dgv.CurrentCell = dgv(0, ccell.RowIndex + 1)
                End If
            Else
                ' If the move throws, the current cell is set back to the same cell.
                Try
                    dgv.CurrentCell = dgv(ccell.ColumnIndex + 1, ccell.RowIndex)
                Catch ex As Exception
                    dgv.CurrentCell = dgv(ccell.ColumnIndex, ccell.RowIndex)
                End Try
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellEnter
        ' Keeps cRow and cCol on the cell just entered, so dgv_KeyPress reads the row the user is
        ' on.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    Private Sub dgvBills_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvBills.KeyPress
        ' Escape hides the bill list and leaves the summary grid as it was.
        If e.KeyChar = Chr(27) Then
            Panel3.Visible = False
        End If
    End Sub
End Class
