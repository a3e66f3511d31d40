' Lists GST purchase vouchers from Cons_Party for a chosen date range in a read-only grid,
' optionally for one party, and can export the grid to an Excel workbook with column totals. The
' text boxes and date pickers are kept in step in dd/MM/yyyy form. cmdOk_Click validates both
' dates and builds the shared FromDateString and ToDateString bounds, which UpdateDatabase also
' reads, so cmdOk_Click must run first. UpdateDatabase recomputes each voucher's IGST, SGST and
' CGST taxable and tax totals from its Item_Trn lines by rate slab and writes them to
' consolidate_Trn. Pressing Enter on a grid row puts that voucher's number, series and Cno into
' shared fields and opens the matching voucher form.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Nearly all working values are form-level fields, reused and overwritten across calls, so a
''' method's result depends on which fields it resets before use.
''' </summary>
Public Class frmGSTR2Detail
    ''' <summary>
    ''' cmdOk_Click declares its own local ds, so the grid's rows live in that local DataSet,
    ''' reached through bnd, and not in this field.
    ''' </summary>
    Dim ds As New DataSet
    Dim cb As OleDbCommandBuilder
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' A new BindingSource is created on every OK click and bound to the grid.
    ''' </summary>
    Private WithEvents bnd As BindingSource
    Dim CurrentRow As Integer
    Dim i As Integer
    Dim OleDbCommand As String
    Dim OleDbCommand1 As String
    Dim TotalValue As Double
    Dim nD As Date
    ''' <summary>
    ''' Voucher type used in every query and branch. Load sets it to "PURCHASE INVOICE", so the
    ''' "SALE INVOICE" branches elsewhere in the form apply only when it holds that value.
    ''' </summary>
    Dim cVType As String
    Dim rName As String
    Dim BType As String
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year pieces cut from dd/MM/yyyy text, and NewDt is the
    ''' date rebuilt from them for DateValue.
    ''' </summary>
    Dim d1 As String
    Dim d2 As String
    Dim d3 As String
    Dim NewDt As String
    Dim MultiBill As String
    Dim xBamt As Double
    Dim xRecdCash As Double
    Dim xPaidCash As Double
    Dim xCashSale As Double, gCashSale As Double
    Dim xIPDCash As Double, gIPDCash As Double
    Dim xCreditSale As Double, gCreditSale As Double
    Dim xIPDCredit As Double, gIPDCredit As Double
    Dim gAmt As Double
    Dim xPurc As Double, xSaleRtn As Double, gSaleRtn As Double
    Dim xIPDReturn As Double, gIPDReturn As Double
    Dim gRecdCash As Double
    Dim gPaidCash As Double
    Dim xSlNo As Integer
    Dim xCanc As String
    Dim cRow As Integer
    Dim DataString As String
    Dim xCr As Double
    Dim xDr As Double
    Dim gDr As Double
    Dim gCr As Double
    Dim xPurcAmt As Double
    Dim gPurcAmt As Double
    Dim ListClause As String
    Dim xInvType, xVchrNo, xVchrDt, xName As String
    Dim xPrName, xCashCard, xCno, xSeries, xVType, xUser As String
    Dim xPrCode As String
    Dim xFinYr As String
    Dim xHSNCode As String
    Dim xIgstPer As Double
    Dim xCgstPer As Double
    Dim xSgstPer As Double
    ''' <summary>
    ''' The suffix on each slab field names the rate it matches in UpdateDatabase: 0, _25 for 0.25,
    ''' 3, 5, 12, 18 and 28. Amt fields hold taxable value and Tax fields hold tax. The t prefix
    ''' marks per-voucher totals and the x prefix marks the current line's values.
    ''' </summary>
    Dim tIGSTAmt0, tIgstAmt_25, tIgstAmt3, tIGSTAmt5, tIGSTAmt12, tIGSTAmt18, tIGSTAmt28 As Double
    Dim xIGSTAmt0, xIgstAmt_25, xIgstAmt3, xIGSTAmt5, xIGSTAmt12, xIGSTAmt18, xIGSTAmt28 As Double
    Dim xIGSTTax5, xIgstTax_25, xIgstTax3, xIGSTTax12, xIGSTTax18, xIGSTTax28 As Double
    Dim tIGSTTax5, tIgstTax_25, tIgstTax3, tIGSTTax12, tIGSTTax18, tIGSTTax28 As Double
    Dim tSGSTAmt0, tSGSTAmt_25, tSGSTAmt3, tSGSTAmt5, tSGSTAmt12, tSGSTAmt18, tSGSTAmt28 As Double
    Dim xSGSTAmt0, xSGSTAmt_25, xSGSTAmt3, xSGSTAmt5, xSGSTAmt12, xSGSTAmt18, xSGSTAmt28 As Double
    Dim xSGSTTax5, xSGSTTax_25, xSGSTTax3, xSGSTTax12, xSGSTTax18, xSGSTTax28 As Double
    Dim tSGSTTax5, tSGSTTax_25, tSGSTTax3, tSGSTTax12, tSGSTTax18, tSGSTTax28 As Double
    Dim tCGSTAmt0, tCGSTAmt_25, tCGSTAmt3, tCGSTAmt5, tCGSTAmt12, tCGSTAmt18, tCGSTAmt28 As Double
    Dim xCGSTAmt0, xCGSTAmt_25, xCGSTAmt3, xCGSTAmt5, xCGSTAmt12, xCGSTAmt18, xCGSTAmt28 As Double
    Dim xCGSTTax5, xCGSTTax_25, xCGSTTax3, xCGSTTax12, xCGSTTax18, xCGSTTax28 As Double
    Dim tCGSTTax5, tCGSTTax_25, tCGSTTax3, tCGSTTax12, tCGSTTax18, tCGSTTax28 As Double
    ''' <summary>
    ''' Voucher-level sums of the slab fields. UpdateDatabase writes the IGST, SGST and CGST values
    ''' here, together with the Taxable fields below, back to consolidate_Trn.
    ''' </summary>
    Dim tIGSTAmt, tCGSTAmt, tSGSTAmt, BillAmount As Double
    Dim tIGSTTaxable, tSGSTTaxable, tCGSTTaxable As Double
    Dim xRefNo As String
    Dim CnForm As String
    Dim TotDis As Double
    Dim TotDisPer As Double
    Dim Qty As Double
    Dim Free As Double
    Dim tScmDis As Double
    Dim totScmDis As Double
    Dim tDisc As Double
    Dim DrCrAmt As Double
    Dim tSe As Double
    Dim tGross As Double
    Dim xGSTNo As String
    Dim xSufix As String
    Dim xIncl As String
    Dim xDis1 As Double
    Dim xDis2 As Double
    Dim xExcise As Double
    Dim xGross As Double
    Dim xItems As Double
    Dim xParty As String
    Dim xVno As String
    Dim xVdt As String
    Dim xCdt As String
    Dim xRem As String
    Dim TaxType As String
    Dim GTotal As Double
    Dim tDiscount As Double
    Dim tSurcharge As Double
    Dim tExcise As Double
    Dim tTax As Double
    Dim tCp As Double
    Dim tMRP As Double
    Dim tPcs As Double
    Dim GrandTotal As Double
    Dim xMrp As Double
    Dim tMrpValue As Double
    Dim Rate As Double
    Dim Dis1 As Double
    Dim Dis2 As Double
    Dim xSp0 As Double
    Dim NetValue As Double
    Dim ScmAmt As Double
    Dim Dis2AP As String

    Private Sub frmGSTR2Detail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The whole single-line Else applies to all three statements after it, so AutoScroll and
        ' the autosize settings are used only when ScreenResOK is false.
        If ScreenResOK Then Center_Form() Else AutoScroll = True : Me.AutoSize = True : Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        cRow = 0 : rName = ReportName
        cVType = "PURCHASE INVOICE"
        lblVchr.Text = cVType
        Me.dgv.RowTemplate.Height = 18
        txtFromDate.Text = Format$(FinStart, "dd/MM/yyyy")
        ' The To date defaults to today while today is still before FinEnd, and otherwise to
        ' FinEnd itself.
        If Date.Now.Date < FinEnd Then
            txtToDate.Text = Format$(Now, "dd/MM/yyyy")
        Else
            txtToDate.Text = Format$(FinEnd, "dd/MM/yyyy")
        End If
        dgv.Font = New Font("Verdana", 8, FontStyle.Bold, GraphicsUnit.Point)
        ' The dd/MM/yyyy text is split at fixed positions. When SysDateFormate is "A", the day and
        ' month are swapped so DateValue reads the text month first. For example, DD/MM/YYYY
        ' becomes MM/DD/YYYY.
        d1 = Mid$(txtFromDate.Text, 1, 2) : d2 = Mid$(txtFromDate.Text, 4, 2) : d3 = Mid$(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid$(txtToDate.Text, 1, 2) : d2 = Mid$(txtToDate.Text, 4, 2) : d3 = Mid$(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        txtFromDate.Focus()
        txtFromDate.SelectAll()
        txtFromDate.Focus()
    End Sub 'Form Load

    ''' <summary>
    ''' Maximizes the form and centres Panel1 in the working area, using only 85% of its height. For
    ''' example, a working height of 1000 gives Y = 850, so a 400-high panel gets Top = (850 - 400)
    ''' / 2 = 225.
    ''' </summary>
    Public Sub Center_Form()
        Dim WS As Size = Screen.PrimaryScreen.WorkingArea.Size
        Dim X As Integer = WS.Width
        Dim Y As Integer = WS.Height - (WS.Height * 0.15)

        Me.WindowState = FormWindowState.Maximized

        Panel1.Left = (X - Panel1.Width) / 2
        Panel1.Top = (Y - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Empties both date boxes without touching the pickers.
    ''' </summary>
    Private Sub Clear()
        txtFromDate.Clear()
        txtToDate.Clear()
    End Sub

    ''' <summary>
    ''' On Enter, the typed text goes through ConvertDate. ReturnDate then replaces the box text,
    ''' and the picker is updated only when xValidDate passes IsDate. Otherwise focus stays in the
    ''' box and the To box is not reached.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                ' A changed picker value raises dtpFromDate_ValueChanged, which rewrites the box
                ' in dd/MM/yyyy form. The fixed-position parsing in cmdOk_Click relies on that
                ' form.
                dtpFromDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.") : txtFromDate.Focus()
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the From box, except that a valid date moves focus to the OK button.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.") : txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the text box in canonical dd/MM/yyyy form whenever the picker changes, whether the
    ''' change comes from the user or from code.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format$(dtpFromDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format$(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub

    ''' <summary>
    ''' On Enter with an empty code, the party lookup dialog opens with ProcedureName and FilterCode
    ''' set from the voucher type. The chosen LCode and LName are then copied in, and both shared
    ''' fields are cleared again so later lookups start unfiltered.
    ''' </summary>
    Private Sub txtLCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                If txtLCode.Text = "" Then
                    ProcedureName = "PHELP"
                    If cVType = "PURCHASE INVOICE" Or cVType = "PURCHASE CHALLAN" Or cVType = "DEBIT NOTE" Then
                        FilterCode = "006"
                    ElseIf cVType = "SALE INVOICE" Or cVType = "SALE CHALLAN" Or cVType = "CREDIT NOTE" Then
                        FilterCode = "005"
                    Else
                        FilterCode = ""
                    End If
                    Using frmParty As New masParty
                        frmParty.ShowDialog()
                    End Using
                    txtLCode.Text = LCode
                    txtLName.Text = LName
                    ProcedureName = ""
                    FilterCode = ""
                End If
                ' Whether typed or picked, the code is checked against Party_Detail. A match fills
                ' in the canonical code and name, and no match clears the box for another try.
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtLCode.Text = CurrDr("Pr_Code").ToString
                    ' Apostrophes are removed from the displayed party name.
                    txtLName.Text = Replace(CurrDr("Pr_Name").ToString, "'", "")

                    cmdOk.Focus()
                Else
                    MessageBox.Show("No Code Exist")
                    txtLCode.Clear()
                    txtLCode.Focus()
                End If
                CurrDr.Close()
            End If
            ' Escape clears the shared LCode and LName as well as the boxes before closing the
            ' form.
            If e.KeyChar = Chr(Keys.Escape) Then
                LCode = "" : LName = ""
                txtLCode.Clear() : txtLName.Text = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Here only the length is checked, and "dd/MM/yyyy" is exactly 10 characters. Any other
        ' 10-character text is tested with IsDate before DateValue below.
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
        cRow = 0

        ' The date boxes are parsed again here, because either box may have been edited without
        ' pressing Enter.
        d1 = Mid$(txtFromDate.Text, 1, 2) : d2 = Mid$(txtFromDate.Text, 4, 2) : d3 = Mid$(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        ' IsDate is checked before DateValue so that 10-character text that is not a date shows a
        ' message instead of raising an exception.
        If Not IsDate(NewDt) Then MsgBox("Enter correct date.") : txtFromDate.Focus() : Exit Sub
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid$(txtToDate.Text, 1, 2) : d2 = Mid$(txtToDate.Text, 4, 2) : d3 = Mid$(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        If Not IsDate(NewDt) Then MsgBox("Enter correct date.") : txtToDate.Focus() : Exit Sub
        dtpToDate.Value = DateValue(NewDt)

        ' For SQL Server, the bounds become quoted MM/dd/yyyy literals. For other databases they
        ' are wrapped in DateValue('...') around the text that VB's Date-to-String conversion
        ' produces. BETWEEN includes both end dates.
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
        ' Date-typed copies of the range are kept in shared fields alongside the string forms.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' NULL GST numbers in PARTY_MAS are turned into empty strings before every query. In SQL,
        ' a NULL passes neither = '' nor <> ''.
        CurrCmd = New OleDbCommand("UPDATE PARTY_MAS SET PR_GSTNO='' WHERE PR_GSTNO IS NULL  ", CurrConn)
        CurrCmd.ExecuteNonQuery()

        ' Only non-cancelled vouchers of the current type with a non-empty GST number are listed.
        ' The column order here fixes the grid's column indexes 0 to 13 used below, in the Excel
        ' export and in dgv_KeyPress.
        strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt,State_Name,State_Code,Cno FROM Cons_Party WHERE VTYpe='" & cVType & "' " _
                & " And (Vchrdt BETWEEN " & FromDateString _
                & " And " & ToDateString _
                & ") And Cn_Canc<>'Y' And Pr_GstNo<>''"
        ' OleDb binds ? parameters by position and ignores their names, so the single value added
        ' to the adapter's command below must match this one placeholder.
        If txtLCode.Text <> "" Then strSQL = strSQL & " And Pr_Code=?"
        strSQL = strSQL & " ORDER BY Pr_Name,VchrDt,VchrNo "
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSQL, CurrConn)
        If txtLCode.Text <> "" Then da.SelectCommand.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
        Dim ds As DataSet = New DataSet()
        cb = New OleDbCommandBuilder(da)
        ds.Clear()

        ' FillSchema runs before Fill so that the table takes its column types and key from the
        ' source.
        da.FillSchema(ds, SchemaType.Source, "Cons_Party")
        da.Fill(ds, "Cons_Party")

        bnd = New BindingSource()
        bnd.DataMember = "Cons_Party"
        bnd.DataSource = ds
        dgv.DataSource = bnd

        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgv.GridColor = Color.SkyBlue
        dgv.AllowUserToResizeRows = True
        dgv.DefaultCellStyle.SelectionForeColor = Color.White
        ' DBNull cells are shown as a dot.
        dgv.DefaultCellStyle.NullValue = "."

        ' Headers are set by position, matching the SELECT order. Column 13 (Cno) is hidden but
        ' still read by dgv_KeyPress.
        dgv.Columns(0).HeaderText = "Date"
        dgv.Columns(1).HeaderText = "Sufix"
        dgv.Columns(2).HeaderText = "Vchr No"
        dgv.Columns(3).HeaderText = "Party Name"
        dgv.Columns(4).HeaderText = "GSTNo"
        dgv.Columns(5).HeaderText = "Amount"
        dgv.Columns(6).HeaderText = "IGST Taxable"
        dgv.Columns(7).HeaderText = "IGST"
        dgv.Columns(8).HeaderText = "Local Taxable"
        dgv.Columns(9).HeaderText = "SGST"
        dgv.Columns(10).HeaderText = "CGST"
        dgv.Columns(11).HeaderText = "StateName"
        dgv.Columns(12).HeaderText = "StateCode"
        dgv.Columns(13).HeaderText = "Cno"
        dgv.Columns(0).Width = 80
        dgv.Columns(1).Width = 40
        dgv.Columns(2).Width = 100
        dgv.Columns(3).Width = 250
        dgv.Columns(4).Width = 125
        dgv.Columns(5).Width = 80
        dgv.Columns(6).Width = 80
        dgv.Columns(7).Width = 80
        dgv.Columns(8).Width = 80
        dgv.Columns(9).Width = 80
        dgv.Columns(10).Width = 80
        dgv.Columns(11).Width = 150
        dgv.Columns(12).Width = 30
        dgv.Columns(13).Visible = False
        dgv.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The grid is read-only, so Enter on it is handled only by the key handlers below.
        dgv.ReadOnly = True
        dgv.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' TCn is closed only if it is open, and then the form closes.
        If TCn.State = ConnectionState.Open Then TCn.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sums the Total column over the rows of the Orders table whose EmpID is 5, using
    ''' DataTable.Compute, and keeps the result in the local o. Tables("Orders") returns Nothing
    ''' when no such table exists, and Compute then throws.
    ''' </summary>
    Private Sub ComputeBySalesSalesID(ByVal dataSet As DataSet)
        ' Retrieve a table from the DataSet.
        Dim table As DataTable = dataSet.Tables("Orders")

        Dim o As Object = table.Compute("Sum(Total)", "EmpID = 5")
    End Sub 'ComputeBySalesSalesID

    Private Sub btxExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btxExcel.Click
        Dim Part As String
        If cVType = "SALE INVOICE" Then
            Part = "Sale Register between dates :"
        Else
            Part = "Purchase Register between dates :"
        End If

        ' The export stops early when the grid has no columns or no rows, which is the case before
        ' OK has been clicked.
        If dgv.Columns.Count = 0 Or dgv.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim ColumnHeader As String
        ' The grid's cell values are copied into a new DataTable whose column names are the header
        ' texts, so the export follows the displayed headers rather than the database field names.
        Dim oExcelOutput As New DataSet
        oExcelOutput.Tables.Add()
        For ColumnNo As Integer = 0 To dgv.ColumnCount - 1
            ColumnHeader = dgv.Columns.Item(ColumnNo).HeaderText
            oExcelOutput.Tables.Item(0).Columns.Add(dgv.Columns.Item(ColumnNo).HeaderText)
        Next
        For Row As Integer = 0 To dgv.RowCount - 1
            Dim Rows As DataRow = oExcelOutput.Tables.Item(0).NewRow
            For col As Integer = 0 To dgv.Columns.Count - 1
                Rows.Item(col) = dgv.Rows(Row).Cells(col).Value
            Next
            oExcelOutput.Tables.Item(0).Rows.Add(Rows)
        Next
        ' Excel is started late-bound through COM, so this needs Excel installed on the machine.
        Dim xlApp As Excel.Application = CreateObject("Excel.Application")
        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Add

        Dim xlSheet As Excel.Worksheet = xlBook.Worksheets(1)

        Dim table As DataTable = oExcelOutput.Tables(0)
        Dim dc As DataColumn
        Dim dr As DataRow
        Dim colIndex As Integer = 0
        Dim rowIndex As Integer = 0

        ' Row 1 holds the headers and data starts at row 2. When the loop ends, rowIndex equals
        ' the number of data rows.
        For Each dc In table.Columns
            colIndex = colIndex + 1
            xlApp.Cells(1, colIndex) = dc.ColumnName
        Next
        For Each dr In table.Rows
            rowIndex = rowIndex + 1
            colIndex = 0
            For Each dc In table.Columns
                colIndex = colIndex + 1
                xlApp.Cells(rowIndex + 1, colIndex) = dr(dc.ColumnName)
            Next
        Next
        ' Totals go two rows below the last data row, leaving one blank row. For example, 10 data
        ' rows fill rows 2 to 11, and F13 gets =SUM(F1:F12). SUM skips the text header and the
        ' blank cell. Columns F to K hold Amount through CGST.
        xlSheet.Range("F" & rowIndex + 3).Formula = "=SUM(F1:F" & rowIndex + 2 & ")"
        xlSheet.Range("G" & rowIndex + 3).Formula = "=SUM(G1:G" & rowIndex + 2 & ")"
        xlSheet.Range("H" & rowIndex + 3).Formula = "=SUM(H1:H" & rowIndex + 2 & ")"
        xlSheet.Range("I" & rowIndex + 3).Formula = "=SUM(I1:I" & rowIndex + 2 & ")"
        xlSheet.Range("J" & rowIndex + 3).Formula = "=SUM(J1:J" & rowIndex + 2 & ")"
        xlSheet.Range("K" & rowIndex + 3).Formula = "=SUM(K1:K" & rowIndex + 2 & ")"
        xlSheet.Range("L" & rowIndex + 3).Formula = "=SUM(L1:L" & rowIndex + 2 & ")"

        xlSheet.Columns.AutoFit()

        ' Save the sheet and Excel file
        Dim SaveFileName As String
        ' The file goes to Excel's default folder, where Excel saves a bare name, so the checks
        ' below look at the file that SaveAs writes.
        SaveFileName = Path.Combine(xlApp.DefaultFilePath, "SPGSTRegister.xls")

        Dim filstream As FileStream
        Dim Overwrite As Boolean
        Overwrite = False

        ' check if file is already present or not
        Try
            ' File.OpenWrite creates the file if it is missing, so after this probe the file
            ' usually exists. A locked file makes OpenWrite throw, and the Catch ignores that.
            filstream = File.OpenWrite(SaveFileName)
            filstream.Close()
        Catch ex As Exception
            Overwrite = False
        End Try

        ' The old file is removed so that SaveAs does not stop at an overwrite prompt. If the file
        ' is open elsewhere, Delete throws and the Catch asks for a new name.
        Try
            If (File.Exists(SaveFileName)) Then
                File.Delete(SaveFileName)
            End If
            xlBook.SaveAs(SaveFileName)
        Catch ex As Exception
            MsgBox("The file name : " + SaveFileName + " is already open. Please enter new name.")
            ' The retry SaveAs is outside any Try, so a failure there escapes the click handler. A
            ' bare name typed here is resolved by Excel against its own current folder.
            SaveFileName = InputBox("Enter File Name")
            xlBook.SaveAs(SaveFileName)
        End Try

        ' Excel is made visible only after the workbook has been saved, so the user sees it once
        ' the file exists.
        xlApp.Workbooks.Open(SaveFileName)
        xlApp.Visible = True
    End Sub

    ''' <summary>
    ''' Recomputes GST totals for every non-cancelled voucher of cVType in the range, with no
    ''' GST-number filter. Each voucher's Item_Trn lines are read, each line's taxable gross is
    ''' placed in its rate slab, and six totals are written to consolidate_Trn by Cno. It uses
    ''' FromDateString and ToDateString, so cmdOk_Click must have set them first. Each Item_Trn
    ''' reader is opened and closed inside the outer reader loop.
    ''' </summary>
    Private Sub UpdateDatabase()
        strSQL = "SELECT Vtype,Vchrdt,Bill_Series,Vchrno,Pr_Name,Pr_GstNo,Cn_Net,Cno,Bill_Type,Cn_Canc,Cn_LC FROM Cons_Party WHERE VTYpe='" & cVType & "' " _
                & " And (Vchrdt BETWEEN " & FromDateString _
                & " And " & ToDateString _
                & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xCno = CurrDr("Cno").ToString
            xVType = CurrDr("Vtype").ToString
            xVno = CurrDr("Vchrno").ToString

            ' Voucher numbers other than purchase invoices are left-padded to six digits, keeping
            ' the rightmost six. For example, "42" becomes "000042".
            If cVType <> "PURCHASE INVOICE" Then
                xVno = Microsoft.VisualBasic.Right("000000" & Trim(xVno), 6)
            End If
            xSufix = CurrDr("Bill_Series").ToString
            xVdt = CurrDr("VchrDt").ToString
            xParty = CurrDr("Pr_Name").ToString
            xGSTNo = UCase(CurrDr("Pr_GSTNo").ToString)
            BType = CurrDr("Bill_Type").ToString
            xBamt = Val(CurrDr("Cn_Net").ToString)
            ' Bill_Type "RET" marks rates as tax-inclusive, and the line loop removes the tax from
            ' them.
            If BType = "RET" Then xIncl = "Y" Else xIncl = "N"
            ' Cn_LC selects how tax is split: "C" fills the IGST slabs and "L" fills both SGST and
            ' CGST. Any other value leaves every slab at zero for that voucher.
            TaxType = CurrDr("Cn_LC").ToString

            '******************** For PURCHASE **************
            tIGSTAmt0 = 0 : tIgstAmt_25 = 0 : tIgstAmt3 = 0 : tIGSTAmt5 = 0 : tIGSTAmt12 = 0 : tIGSTAmt18 = 0 : tIGSTAmt28 = 0
            ' With the line above, these resets make each voucher's slab totals start from zero
            ' before its lines are added in.
            tIGSTTax5 = 0 : tIGSTTax12 = 0 : tIGSTTax18 = 0 : tIGSTTax28 = 0 : tIgstTax_25 = 0 : tIgstTax3 = 0
            tSGSTAmt0 = 0 : tSGSTAmt_25 = 0 : tSGSTAmt3 = 0 : tSGSTAmt5 = 0 : tSGSTAmt12 = 0 : tSGSTAmt18 = 0 : tSGSTAmt28 = 0
            tSGSTTax5 = 0 : tSGSTTax12 = 0 : tSGSTTax18 = 0 : tSGSTTax28 = 0 : tSGSTTax_25 = 0 : tSGSTTax3 = 0
            tCGSTAmt0 = 0 : tCGSTAmt_25 = 0 : tCGSTAmt3 = 0 : tCGSTAmt5 = 0 : tCGSTAmt12 = 0 : tCGSTAmt18 = 0 : tCGSTAmt28 = 0
            tCGSTTax5 = 0 : tCGSTTax12 = 0 : tCGSTTax18 = 0 : tCGSTTax28 = 0 : tCGSTTax_25 = 0 : tCGSTTax3 = 0
            tGross = 0 : GrandTotal = 0 : tDisc = 0
            GTotal = 0
            ' Only non-cancelled lines of the same voucher type and Cno are read. Cno is bound by
            ' position.
            CurrCmd = New OleDbCommand("SELECT * FROM Item_Trn WHERE VType='" & cVType & "'" _
                                   & "  And Cno=?" _
                                   & " And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader
            While dr1.Read
                ' An error on one line shows a message and skips the rest of that line's
                ' accumulation, and the loop goes on to the next line.
                Try
                    xDis1 = 0 : xDis2 = 0
                    xItems += 1
                    ' Per-line slab values are cleared so that, after the checks below, at most
                    ' one slab per tax kind holds this line's value.
                    xIGSTAmt0 = 0 : xIgstAmt_25 = 0 : xIgstAmt3 = 0 : xIGSTAmt5 = 0 : xIGSTAmt12 = 0 : xIGSTAmt18 = 0 : xIGSTAmt28 = 0
                    xIGSTTax5 = 0 : xIGSTTax12 = 0 : xIGSTTax18 = 0 : xIGSTTax28 = 0 : xIgstTax_25 = 0 : xIgstTax3 = 0
                    xSGSTAmt0 = 0 : xSGSTAmt_25 = 0 : xSGSTAmt3 = 0 : xSGSTAmt5 = 0 : xSGSTAmt12 = 0 : xSGSTAmt18 = 0 : xSGSTAmt28 = 0
                    xSGSTTax5 = 0 : xSGSTTax12 = 0 : xSGSTTax18 = 0 : xSGSTTax28 = 0 : xSGSTTax_25 = 0 : xSGSTTax3 = 0
                    xCGSTAmt0 = 0 : xCGSTAmt_25 = 0 : xCGSTAmt3 = 0 : xCGSTAmt5 = 0 : xCGSTAmt12 = 0 : xCGSTAmt18 = 0 : xCGSTAmt28 = 0
                    xCGSTTax5 = 0 : xCGSTTax12 = 0 : xCGSTTax18 = 0 : xCGSTTax28 = 0 : xCGSTTax_25 = 0 : xCGSTTax3 = 0
                    ' Qty adds issued and received quantities, since a line uses one or the other.
                    ' For RET bills, Qty is replaced by Tr_Uiss.
                    Qty = Val(dr1("Tr_Qiss").ToString) + Val(dr1("Tr_Qrec").ToString)
                    Free = Val(dr1("Tr_IssFree").ToString) + Val(dr1("Tr_RecFree").ToString)
                    If BType = "RET" Then
                        Qty = Val(dr1("Tr_Uiss").ToString)
                    End If
                    ' The rate is the selling price on sale invoices and the trade cost price
                    ' otherwise.
                    If cVType = "SALE INVOICE" Then
                        Rate = Val(dr1("Tr_Sp").ToString)
                    Else
                        Rate = Val(dr1("Tr_TrdCp").ToString)
                    End If
                    Dis1 = Val(dr1("Tr_Dis").ToString)
                    Dis2 = Val(dr1("Tr_Dis1").ToString)
                    Dis2AP = dr1("Dis2AP").ToString

                    ' Only the first discount is applied, as a percentage rounded to 4 places. For
                    ' example, Rate 200 with Dis1 10 gives xDis1 = 20 and NetValue = 180.
                    xDis1 = Math.Round(Rate * Dis1 / 100, 4)

                    NetValue = Math.Round(Rate - xDis1, 4)
                    xIgstPer = Val(dr1("Tr_Igst").ToString)
                    ' Inclusive rates are reduced to their pre-tax value. For example, 180 at 12%
                    ' gives 180 * 100 / 112 = 160.7143, and Qty 5 then gives xGross = 803.5715.
                    If xIncl = "Y" Then
                        xSp0 = Math.Round(NetValue * 100 / (xIgstPer + 100), 4)
                    Else
                        xSp0 = NetValue
                    End If
                    xGross = (xSp0 * Qty)

                    ' The SGST and CGST rates are each half the IGST rate, rounded to 2 places.
                    ' For 12 that is 6. For 0.25, Math.Round gives 0.12, because 0.125 rounds half
                    ' to even.
                    xSgstPer = Math.Round(xIgstPer / 2, 2)
                    xCgstPer = Math.Round(xIgstPer / 2, 2)
                    ' For "C", the whole gross goes to the slab equal to xIgstPer, and tax = gross
                    ' * rate / 100 rounded to 2 places. For example, 803.5715 at 12 gives 96.43. A
                    ' rate outside the listed ones records nothing, and the 0 slab records taxable
                    ' value only.
                    If TaxType = "C" Then
                        If xIgstPer = 0 Then xIGSTAmt0 = xGross
                        If xIgstPer = 0.25 Then xIgstAmt_25 = xGross : xIgstTax_25 = Math.Round(xIgstAmt_25 * xIgstPer / 100, 2)
                        If xIgstPer = 3 Then xIgstAmt3 = xGross : xIgstTax3 = Math.Round(xIgstAmt3 * xIgstPer / 100, 2)
                        If xIgstPer = 5 Then xIGSTAmt5 = xGross : xIGSTTax5 = Math.Round(xIGSTAmt5 * xIgstPer / 100, 2)
                        If xIgstPer = 12 Then xIGSTAmt12 = xGross : xIGSTTax12 = Math.Round(xIGSTAmt12 * xIgstPer / 100, 2)
                        If xIgstPer = 18 Then xIGSTAmt18 = xGross : xIGSTTax18 = Math.Round(xIGSTAmt18 * xIgstPer / 100, 2)
                        If xIgstPer = 28 Then xIGSTAmt28 = xGross : xIGSTTax28 = Math.Round(xIGSTAmt28 * xIgstPer / 100, 2)
                    End If
                    ' For "L", the same gross is entered in both the SGST and the CGST slab, each
                    ' taxed at half the rate. For example, 803.5715 at 6% gives 48.21 each, and
                    ' the gross counts in both taxable totals.
                    If TaxType = "L" Then
                        If xIgstPer = 0 Then xSGSTAmt0 = xGross
                        If xIgstPer = 0.25 Then xSGSTAmt_25 = xGross : xSGSTTax_25 = Math.Round(xSGSTAmt_25 * xSgstPer / 100, 2)
                        If xIgstPer = 3 Then xSGSTAmt3 = xGross : xSGSTTax3 = Math.Round(xSGSTAmt3 * xSgstPer / 100, 2)
                        If xIgstPer = 5 Then xSGSTAmt5 = xGross : xSGSTTax5 = Math.Round(xSGSTAmt5 * xSgstPer / 100, 2)
                        If xIgstPer = 12 Then xSGSTAmt12 = xGross : xSGSTTax12 = Math.Round(xSGSTAmt12 * xSgstPer / 100, 2)
                        If xIgstPer = 18 Then xSGSTAmt18 = xGross : xSGSTTax18 = Math.Round(xSGSTAmt18 * xSgstPer / 100, 2)
                        If xIgstPer = 28 Then xSGSTAmt28 = xGross : xSGSTTax28 = Math.Round(xSGSTAmt28 * xSgstPer / 100, 2)

                        If xIgstPer = 0 Then xCGSTAmt0 = xGross
                        If xIgstPer = 0.25 Then xCGSTAmt_25 = xGross : xCGSTTax_25 = Math.Round(xCGSTAmt_25 * xCgstPer / 100, 2)
                        If xIgstPer = 3 Then xCGSTAmt3 = xGross : xCGSTTax3 = Math.Round(xCGSTAmt3 * xCgstPer / 100, 2)
                        If xIgstPer = 5 Then xCGSTAmt5 = xGross : xCGSTTax5 = Math.Round(xCGSTAmt5 * xCgstPer / 100, 2)
                        If xIgstPer = 12 Then xCGSTAmt12 = xGross : xCGSTTax12 = Math.Round(xCGSTAmt12 * xCgstPer / 100, 2)
                        If xIgstPer = 18 Then xCGSTAmt18 = xGross : xCGSTTax18 = Math.Round(xCGSTAmt18 * xCgstPer / 100, 2)
                        If xIgstPer = 28 Then xCGSTAmt28 = xGross : xCGSTTax28 = Math.Round(xCGSTAmt28 * xCgstPer / 100, 2)
                    End If

                    ' Voucher totals are rounded to 2 places after each line, so every step adds
                    ' an already-rounded running total.
                    tIGSTAmt0 = Math.Round(tIGSTAmt0 + xIGSTAmt0, 2)
                    tIgstAmt_25 = Math.Round(tIgstAmt_25 + xIgstAmt_25, 2) : tIgstTax_25 = Math.Round(tIgstTax_25 + xIgstTax_25, 2)
                    tIgstAmt3 = Math.Round(tIgstAmt3 + xIgstAmt3, 2) : tIgstTax3 = Math.Round(tIgstTax3 + xIgstTax3, 2)
                    tIGSTAmt5 = Math.Round(tIGSTAmt5 + xIGSTAmt5, 2) : tIGSTTax5 = Math.Round(tIGSTTax5 + xIGSTTax5, 2)
                    tIGSTAmt12 = Math.Round(tIGSTAmt12 + xIGSTAmt12, 2) : tIGSTTax12 = Math.Round(tIGSTTax12 + xIGSTTax12, 2)
                    tIGSTAmt18 = Math.Round(tIGSTAmt18 + xIGSTAmt18, 2) : tIGSTTax18 = Math.Round(tIGSTTax18 + xIGSTTax18, 2)
                    tIGSTAmt28 = Math.Round(tIGSTAmt28 + xIGSTAmt28, 2) : tIGSTTax28 = Math.Round(tIGSTTax28 + xIGSTTax28, 2)

                    tSGSTAmt0 = Math.Round(tSGSTAmt0 + xSGSTAmt0, 2)
                    tSGSTAmt_25 = Math.Round(tSGSTAmt_25 + xSGSTAmt_25, 2) : tSGSTTax_25 = Math.Round(tSGSTTax_25 + xSGSTTax_25, 2)
                    tSGSTAmt3 = Math.Round(tSGSTAmt3 + xSGSTAmt3, 2) : tSGSTTax3 = Math.Round(tSGSTTax3 + xSGSTTax3, 2)
                    tSGSTAmt5 = Math.Round(tSGSTAmt5 + xSGSTAmt5, 2) : tSGSTTax5 = Math.Round(tSGSTTax5 + xSGSTTax5, 2)
                    tSGSTAmt12 = Math.Round(tSGSTAmt12 + xSGSTAmt12, 2) : tSGSTTax12 = Math.Round(tSGSTTax12 + xSGSTTax12, 2)
                    tSGSTAmt18 = Math.Round(tSGSTAmt18 + xSGSTAmt18, 2) : tSGSTTax18 = Math.Round(tSGSTTax18 + xSGSTTax18, 2)
                    tSGSTAmt28 = Math.Round(tSGSTAmt28 + xSGSTAmt28, 2) : tSGSTTax28 = Math.Round(tSGSTTax28 + xSGSTTax28, 2)

                    tCGSTAmt0 = Math.Round(tCGSTAmt0 + xCGSTAmt0, 2)
                    tCGSTAmt_25 = Math.Round(tCGSTAmt_25 + xCGSTAmt_25, 2) : tCGSTTax_25 = Math.Round(tCGSTTax_25 + xCGSTTax_25, 2)
                    tCGSTAmt3 = Math.Round(tCGSTAmt3 + xCGSTAmt3, 2) : tCGSTTax3 = Math.Round(tCGSTTax3 + xCGSTTax3, 2)
                    tCGSTAmt5 = Math.Round(tCGSTAmt5 + xCGSTAmt5, 2) : tCGSTTax5 = Math.Round(tCGSTTax5 + xCGSTTax5, 2)
                    tCGSTAmt12 = Math.Round(tCGSTAmt12 + xCGSTAmt12, 2) : tCGSTTax12 = Math.Round(tCGSTTax12 + xCGSTTax12, 2)
                    tCGSTAmt18 = Math.Round(tCGSTAmt18 + xCGSTAmt18, 2) : tCGSTTax18 = Math.Round(tCGSTTax18 + xCGSTTax18, 2)
                    tCGSTAmt28 = Math.Round(tCGSTAmt28 + xCGSTAmt28, 2) : tCGSTTax28 = Math.Round(tCGSTTax28 + xCGSTTax28, 2)

                    ' tGross uses the undiscounted Qty * Rate, while the discount amounts are
                    ' added up separately in tDisc.
                    tGross = tGross + Math.Round(Qty * Rate, 2)
                    tScmDis = Math.Round(tScmDis + ScmAmt, 2)
                    tPcs = tPcs + Math.Round(Qty + Free, 0)
                    totScmDis = Math.Round(totScmDis + ScmAmt, 2)

                    tDisc = Math.Round(tDisc + (xDis1 + xDis2), 2)
                Catch ex As Exception
                    MessageBox.Show(ex.Message & "  Calculate Totals")
                End Try

            End While
            dr1.Close()
            GrandTotal = Math.Round(tGross - tDisc - tScmDis + tIGSTTax5 + tIGSTTax12 + tIGSTTax18 + tIGSTTax28 _
                                    + tSGSTTax5 + tSGSTTax12 + tSGSTTax18 + tSGSTTax28 + tCGSTTax5 + tCGSTTax12 + tCGSTTax18 + tCGSTTax28, 2)
            GrandTotal = Math.Round(GrandTotal - DrCrAmt + tSe, 2)
            ' Taxable totals add all seven slabs, including the zero-rate one. Tax totals add six,
            ' because the zero slab never carries tax.
            tIGSTTaxable = Math.Round(tIGSTAmt0 + tIgstAmt_25 + tIgstAmt3 + tIGSTAmt5 + tIGSTAmt12 + tIGSTAmt18 + tIGSTAmt28, 2)
            tIGSTAmt = Math.Round(tIgstTax_25 + tIgstTax3 + tIGSTTax5 + tIGSTTax12 + tIGSTTax18 + tIGSTTax28, 2)
            tSGSTTaxable = Math.Round(tSGSTAmt0 + tSGSTAmt_25 + tSGSTAmt3 + tSGSTAmt5 + tSGSTAmt12 + tSGSTAmt18 + tSGSTAmt28, 2)
            tSGSTAmt = Math.Round(tSGSTTax_25 + tSGSTTax3 + tSGSTTax5 + tSGSTTax12 + tSGSTTax18 + tSGSTTax28, 2)
            tCGSTTaxable = Math.Round(tCGSTAmt0 + tCGSTAmt_25 + tCGSTAmt3 + tCGSTAmt5 + tCGSTAmt12 + tCGSTAmt18 + tCGSTAmt28, 2)
            tCGSTAmt = Math.Round(tCGSTTax_25 + tCGSTTax3 + tCGSTTax5 + tCGSTTax12 + tCGSTTax18 + tCGSTTax28, 2)

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' The six totals are placed into the SQL text as number literals, and only Cno is
            ' passed as a parameter. The update runs once per voucher, before the outer reader
            ' moves on.
            CurrCmd = New OleDbCommand("UPDATE consolidate_Trn SET Cn_IgstTaxableAmt=" & tIGSTTaxable _
                        & ",Cn_IgstAmt=" & tIGSTAmt _
                        & ",Cn_SgstTaxableAmt=" & tSGSTTaxable _
                        & ",Cn_SgstAmt=" & tSGSTAmt _
                        & ",Cn_CgstTaxableAmt=" & tCGSTTaxable _
                        & ",Cn_CgstAmt=" & tCGSTAmt _
                        & " WHERE Cno=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            CurrCmd.ExecuteNonQuery()
        End While
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Enter on a row passes that voucher to the shared ledger fields and opens the form for the
    ''' voucher type. Escape closes this form.
    ''' </summary>
    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dgv.KeyPress
        Try
            ' On an empty grid CurrentRow is Nothing, so this throws, and the Catch shows the
            ' message.
            CurrentRow = dgv.CurrentRow.Index
            ' The shared ledger fields are cleared on every key press, so no earlier row's values
            ' remain when a form opens.
            LedgerBillNo = "" : LedgerCno = "" : LedgerSeries = ""
            Dim ActivateNarration As String = ""
            If e.KeyChar = Chr(Keys.Enter) Then
                CurrentRow = CurrentRow
                BillLedger = True
                InvoiceType = dgv.Item(1, CurrentRow).Value
                LedgerBillNo = dgv.Item(2, CurrentRow).Value
                ' Cno comes from the hidden column 13, which the grid still holds even though it
                ' is not shown.
                LedgerCno = dgv.Item(13, CurrentRow).Value
                ' A DBNull series becomes an empty string. InvoiceType above takes the same cell
                ' unconverted.
                LedgerSeries = IIf(IsDBNull(dgv.Item(1, CurrentRow).Value) = False, dgv.Item(1, CurrentRow).Value, "")
                If cVType = "SALE INVOICE" Then
                    Dim frmTrnSale As New trnSaleBarcode
                    frmTrnSale.Show()
                ElseIf cVType = "PURCHASE INVOICE" Then
                    Dim frmPurchase As New trnPurchase
                    ' The purchase form becomes an MDI child of MainForm only when ScreenResOK is
                    ' true.
                    If ScreenResOK Then frmPurchase.MdiParent = My.Forms.MainForm
                    frmPurchase.Show()
                End If
            End If
            If e.KeyChar = Chr(Keys.Escape) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to the next cell on the right. From the last column it wraps to column 0 of the
    ''' next row, and on the last row it stays put.
    ''' </summary>
    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Dim ColumnCount As Integer = dgv.ColumnCount
            Dim RowCount As Integer = dgv.RowCount
            Dim osCell As DataGridViewCell = dgv.CurrentCell
            If osCell.ColumnIndex = ColumnCount - 1 Then ' the Last Column
                If osCell.RowIndex < RowCount - 1 Then
                    dgv.CurrentCell = dgv.Item(0, osCell.RowIndex + 1)
                End If
            Else
                ' Setting CurrentCell to the hidden Cno column throws, and the Catch keeps the
                ' current cell, so Enter stops at StateCode.
                Try
                    dgv.CurrentCell = dgv.Item(osCell.ColumnIndex + 1, osCell.RowIndex)
                Catch ex As Exception
                    dgv.CurrentCell = dgv.Item(osCell.ColumnIndex, osCell.RowIndex)
                End Try
            End If
            ' Marking Enter as handled stops the grid's default Enter handling in KeyDown.
            e.Handled = True
        End If
    End Sub
End Class
