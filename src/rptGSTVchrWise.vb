' Lists one voucher type's consolidated entries from Cons_Party between two dates in a read-only
' grid, filtered by whether the party has a GST number and optionally by one party code. Dates are
' typed as dd/MM/yyyy text and kept in step with two pickers; cmdOk_Click turns them into SQL date
' literals in the shared FromDateString/ToDateString, builds the query and binds the result
' through a BindingSource. From the grid, Enter opens the chosen voucher in its entry form through
' shared Ledger* globals, and btxExcel_Click copies the grid into a new Excel workbook with column
' sums. UpdateDatabase reads the same date strings, so cmdOk_Click must run first; it rebuilds
' each voucher's IGST/SGST/CGST taxable and tax totals from its Item_Trn lines and writes them to
' consolidate_Trn.
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Class rptGSTVchrWise
    Dim ds As New DataSet
    Dim cb As OleDb.OleDbCommandBuilder
    Dim dr1 As OleDbDataReader
    Dim CurrentRow, i As Integer
    Dim OleDbCommand As String
    Dim OleDbCommand1 As String
    Dim TotalValue As Double
    Dim nD As Date
    Dim cVType, rName, BType As String
    Dim d1, d2, d3 As String
    Dim NewDt As String
    Dim MultiBill As String
    Private xBamt, xRecdCash, xPaidCash, xCashSale, gCashSale, xIPDCash, gIPDCash As Double
    Private xCreditSale, gCreditSale, xIPDCredit, gIPDCredit As Double
    Private gAmt, xPurc, xSaleRtn, gSaleRtn, xIPDReturn, gIPDReturn As Double
    Private gRecdCash, gPaidCash As Double
    Private xSlNo As Integer
    Private xCanc As String
    Private cRow As Integer
    Private DataString As String
    Private xCr, xDr, gDr, gCr, xPurcAmt, gPurcAmt As Double
    Private ListClause As String
    Private xInvType, xVchrNo, xVchrDt, xName, xPrName, xCashCard As String
    Private xCno, xSeries As String 'Changed for Bill Series
    Private xVType, xUser, xPrCode, xFinYr As String
    Private xHSNCode As String
    'Conslidated File
    Private xIgstPer, xCgstPer, xSgstPer As Double
    ''' <summary>
    ''' The t-prefixed fields hold one voucher's running totals per tax rate bucket (0, 0.25, 3, 5,
    ''' 12, 18, 28), and the matching x-prefixed fields hold one item line's share. UpdateDatabase
    ''' resets both sets before use, so they carry no meaning outside it.
    ''' </summary>
    Private tIGSTAmt0, tIgstAmt_25, tIgstAmt3, tIGSTAmt5, tIGSTAmt12, tIGSTAmt18, tIGSTAmt28 As Double
    Private xIGSTAmt0, xIgstAmt_25, xIgstAmt3, xIGSTAmt5, xIGSTAmt12, xIGSTAmt18, xIGSTAmt28 As Double
    Private xIGSTTax5, xIgstTax_25, xIgstTax3, xIGSTTax12, xIGSTTax18, xIGSTTax28 As Double
    Private tIGSTTax5, tIgstTax_25, tIgstTax3, tIGSTTax12, tIGSTTax18, tIGSTTax28 As Double
    Private tSGSTAmt0, tSGSTAmt_25, tSGSTAmt3, tSGSTAmt5, tSGSTAmt12, tSGSTAmt18, tSGSTAmt28 As Double
    Private xSGSTAmt0, xSGSTAmt_25, xSGSTAmt3, xSGSTAmt5, xSGSTAmt12, xSGSTAmt18, xSGSTAmt28 As Double
    Private xSGSTTax5, xSGSTTax_25, xSGSTTax3, xSGSTTax12, xSGSTTax18, xSGSTTax28 As Double
    Private tSGSTTax5, tSGSTTax_25, tSGSTTax3, tSGSTTax12, tSGSTTax18, tSGSTTax28 As Double
    Private tCGSTAmt0, tCGSTAmt_25, tCGSTAmt3, tCGSTAmt5, tCGSTAmt12, tCGSTAmt18, tCGSTAmt28 As Double
    Private xCGSTAmt0, xCGSTAmt_25, xCGSTAmt3, xCGSTAmt5, xCGSTAmt12, xCGSTAmt18, xCGSTAmt28 As Double
    Private xCGSTTax5, xCGSTTax_25, xCGSTTax3, xCGSTTax12, xCGSTTax18, xCGSTTax28 As Double
    Private tCGSTTax5, tCGSTTax_25, tCGSTTax3, tCGSTTax12, tCGSTTax18, tCGSTTax28 As Double
    Private tIGSTAmt, tCGSTAmt, tSGSTAmt As Double
    Private BillAmount As Double
    Private tIGSTTaxable, tSGSTTaxable, tCGSTTaxable As Double
    Private xRefNo, CnForm As String
    Private TotDis, TotDisPer, Qty, Free As Double
    Private tScmDis, totScmDis, tDisc, DrCrAmt As Double
    Private tSe, tGross As Double
    Private xGSTNo, xSufix, xIncl As String
    Private xDis1, xDis2, xExcise, xGross, xItems As Double
    Private xParty, xVno As String
    Private xVdt, xCdt, xRem As String
    Private TaxType As String
    Private GTotal, tDiscount, tSurcharge, tExcise, tTax, tCp, tMRP, tPcs, GrandTotal As Double
    Private xMrp, tMrpValue, Rate, Dis1, Dis2, xSp0, NetValue, ScmAmt As Double
    Private Dis2AP As String
    ''' <summary>
    ''' Replaced by a new BindingSource on each cmdOk_Click, so the grid always shows the latest
    ''' query and never a mix of old and new rows.
    ''' </summary>
    Private WithEvents bnd As BindingSource

    ''' <summary>
    ''' Either centres the panel on a maximised form or lets the form scroll and size itself,
    ''' depending on ScreenResOK. It then sets the range to start at FinStart and end at today, or
    ''' at FinEnd once today is past it.
    ''' </summary>
    Private Sub rptGSTVchrWise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If
        cRow = 0
        rName = ReportName
        cVType = VchrType
        lblVchr.Text = cVType
        dgv.RowTemplate.Height = 18
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        ' Caps the default end date at the financial year end. When today is before FinEnd the end
        ' date is today; otherwise it is FinEnd.
        If Date.Now.Date < FinEnd Then
            txtToDate.Text = Format(Now, "dd/MM/yyyy")
        Else
            txtToDate.Text = Format(FinEnd, "dd/MM/yyyy")
        End If
        dgv.Font = New Font("Verdana", 8, FontStyle.Bold, GraphicsUnit.Point)
        ' The text is always dd/MM/yyyy, so Mid at positions 1, 4 and 7 picks day, month and year.
        ' For "07/03/yyyy", d1="07" and d2="03", and with SysDateFormate "A" the string becomes
        ' "03/07/yyyy", so DateValue reads the same day under a month-first system format.
        d1 = Mid(txtFromDate.Text, 1, 2) : d2 = Mid(txtFromDate.Text, 4, 2) : d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2) : d2 = Mid(txtToDate.Text, 4, 2) : d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        ' Leaves the caret in the from-date box with its text selected, so typing replaces the
        ' default date.
        txtFromDate.Focus()
        txtFromDate.SelectAll()
        txtFromDate.Focus()
    End Sub
    ''' <summary>
    ''' Maximises the form and centres Panel1 within the working area, using only 85% of its height.
    ''' For a working height of 1000, y is 850, so a 400-high panel gets Top = 225.
    ''' </summary>
    Sub Center_Form()
        Dim x As Integer
        Dim y As Integer
        x = Screen.PrimaryScreen.WorkingArea.Size.Width
        y = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (x - Panel1.Width) / 2
        Panel1.Top = (y - Panel1.Height) / 2
    End Sub
    Private Sub Clear()
        txtFromDate.Clear()
        txtToDate.Clear()
    End Sub
    ''' <summary>
    ''' Enter runs the shared ConvertDate, which returns the normalised text in ReturnDate and the
    ''' parsed value in xValidDate. The Else branch of the single-line If covers the message, focus
    ''' and Exit Sub, so focus moves to the to-date box only when the date parsed.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text) : txtFromDate.Text = ReturnDate : If IsDate(xValidDate) Then dtpFromDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtFromDate.Focus() : Exit Sub
            txtToDate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same as the from-date handler. On a valid date, focus moves on to the OK button.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text) : txtToDate.Text = ReturnDate : If IsDate(xValidDate) Then dtpToDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtToDate.Focus() : Exit Sub
            cmdOk.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Writes every picker change back into the text box as dd/MM/yyyy, because cmdOk_Click parses
    ''' the text boxes, not the pickers.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
    End Sub
    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub
    ''' <summary>
    ''' On Enter with an empty code, opens the masParty lookup dialog and reads the choice back from
    ''' the shared LCode/LName. Whatever code results is then checked against Party_Detail. Escape
    ''' clears the party and closes the form.
    ''' </summary>
    Private Sub txtLCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                If txtLCode.Text = "" Then
                    ' The lookup form reads ProcedureName and FilterCode while open. "006" goes
                    ' with the purchase-side voucher types and "005" with the sale-side ones. Both
                    ' globals are cleared after the dialog closes, so later lookups elsewhere
                    ' start unfiltered.
                    ProcedureName = "PHELP"
                    If cVType = "PURCHASE INVOICE" Or cVType = "PURCHASE CHALLAN" Or cVType = "DEBIT NOTE" Then
                        FilterCode = "006"
                    ElseIf cVType = "SALE INVOICE" Or cVType = "SALE CHALLAN" Or cVType = "CREDIT NOTE" Then
                        FilterCode = "005"
                    Else
                        FilterCode = ""
                    End If
                    Using frm As New masParty
                        frm.ShowDialog()
                    End Using
                    txtLCode.Text = LCode
                    txtLName.Text = LName
                    ProcedureName = ""
                    FilterCode = ""
                End If
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' The code is bound as a parameter. A match replaces both boxes with the stored
                ' code and the name with single quotes stripped; no match clears the code and
                ' keeps focus on it.
                CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Detail WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows = True Then
                    CurrDr.Read()
                    txtLCode.Text = CurrDr.Item("Pr_Code").ToString
                    txtLName.Text = Replace(CurrDr.Item("Pr_Name").ToString, "'", "")
                    cmdOk.Focus()
                Else
                    MessageBox.Show("No Code Exist")
                    txtLCode.Clear()
                    txtLCode.Focus()
                End If
                CurrDr.Close()
            End If
            If e.KeyChar = Chr(27) Then
                LCode = ""
                LName = ""
                txtLCode.Clear()
                txtLName.Text = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Both date boxes must hold exactly ten characters, the dd/MM/yyyy length, before anything is
    ''' parsed.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Len(txtFromDate.Text) <> "10" Then MsgBox("Enter correct date.") : txtFromDate.Focus() : Exit Sub
        If Len(txtToDate.Text) <> "10" Then MsgBox("Enter correct date.") : txtToDate.Focus() : Exit Sub
        cRow = 0

        ' Re-parses the typed text into the pickers so that text edited without pressing Enter
        ' still sets the range, using the same day/month swap as the Load handler.
        d1 = Mid(txtFromDate.Text, 1, 2) : d2 = Mid(txtFromDate.Text, 4, 2) : d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2) : d2 = Mid(txtToDate.Text, 4, 2) : d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        ' SQL Server gets a quoted MM/dd/yyyy literal; any other DatabaseType gets a
        ' DateValue('...') expression around the date's string form. Both strings are spliced
        ' straight into the queries below and into UpdateDatabase.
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
        dFromDate = dtpFromDate.Value : dToDate = dtpToDate.Value
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Turns NULL GST numbers into empty strings first. A NULL matches neither Pr_GstNo<>'' nor
        ' Pr_GstNo='', so without this, parties with no stored number would drop out of both
        ' filtered lists.
        CurrCmd = New OleDb.OleDbCommand("UPDATE PARTY_MAS SET PR_GSTNO='' WHERE PR_GSTNO IS NULL  ", CurrConn)
        CurrCmd.ExecuteNonQuery()
        ' RadioButton1 keeps only parties with a GST number, RadioButton2 only those without, and
        ' any other choice keeps all. Cancelled vouchers (Cn_Canc='Y') are always left out.
        If RadioButton1.Checked = True Then
            strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt,State_Name,State_Code,Cno FROM Cons_Party WHERE VTYpe='" & cVType & "'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GstNo<>''"
        ElseIf RadioButton2.Checked = True Then
            strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt,State_Name,State_Code,Cno FROM Cons_Party WHERE VTYpe='" & cVType & "'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GstNo=''"
        Else
            strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt,State_Name,State_Code,Cno FROM Cons_Party WHERE VTYpe='" & cVType & "'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y'"
        End If
        ' The party filter is a positional placeholder whose value is bound when the adapter is
        ' built.
        If txtLCode.Text <> "" Then strSQL = strSQL & " And Pr_Code=?"
        strSQL = strSQL & " ORDER BY VchrDt,VchrNo "
        ' With chkGSTEff ticked, debit notes and credit notes swap in their own fixed query:
        ' series PR or SR, with Cn_ClConv='Y'. This drops the radio-button and party filters, and
        ' the missing "Pr_Code=?" is why the parameter below is bound only when the text still
        ' contains it.
        If cVType = "DEBIT NOTE" And chkGSTEff.Checked Then   'Included as per GST RETURN 30 APR 2019
            strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt,State_Name,State_Code,Cno FROM Cons_Party WHERE VTYpe='DEBIT NOTE' And Bill_Series='PR' And Cn_ClConv='Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        End If
        If cVType = "CREDIT NOTE" And chkGSTEff.Checked Then   'Included as per GST RETURN 30 APR 2019
            strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt,State_Name,State_Code,Cno FROM Cons_Party WHERE VTYpe='CREDIT NOTE' And Bill_Series='SR' And Cn_ClConv='Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        End If
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' A new local DataSet per run hides the ds field, so each query fills an empty set.
        ' FillSchema before Fill brings in column types and keys from the source.
        Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
        If txtLCode.Text <> "" And strSQL.Contains("Pr_Code=?") Then da.SelectCommand.Parameters.AddWithValue("?", txtLCode.Text)
        Dim ds As New DataSet
        cb = New OleDb.OleDbCommandBuilder(da)
        ds.Clear()
        da.FillSchema(ds, SchemaType.Source, "Cons_Party")
        da.Fill(ds, "Cons_Party")
        bnd = New BindingSource
        bnd.DataMember = "Cons_Party"
        bnd.DataSource = ds
        dgv.DataSource = bnd
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgv.GridColor = Color.SkyBlue
        dgv.AllowUserToResizeRows = True
        dgv.DefaultCellStyle.SelectionForeColor = Color.White
        dgv.DefaultCellStyle.NullValue = "."
        ' Column indexes follow the SELECT list order, so any change to that list must be matched
        ' here and in dgv_KeyPress. Index 13 (Cno) is hidden but still read when a voucher is
        ' opened.
        dgv.Columns(0).HeaderText = "Date" : dgv.Columns(1).HeaderText = "Sufix" : dgv.Columns(2).HeaderText = "Vchr No" : dgv.Columns(3).HeaderText = "Party Name" : dgv.Columns(4).HeaderText = "GSTNo" : dgv.Columns(5).HeaderText = "Amount" : dgv.Columns(6).HeaderText = "IGST Taxable" : dgv.Columns(7).HeaderText = "IGST" : dgv.Columns(8).HeaderText = "Local Taxable" : dgv.Columns(9).HeaderText = "SGST" : dgv.Columns(10).HeaderText = "CGST" : dgv.Columns(11).HeaderText = "StateName" : dgv.Columns(12).HeaderText = "StateCode" : dgv.Columns(13).HeaderText = "Cno"
        dgv.Columns(0).Width = 80 : dgv.Columns(1).Width = 40 : dgv.Columns(2).Width = 100 : dgv.Columns(3).Width = 250 : dgv.Columns(4).Width = 125 : dgv.Columns(5).Width = 80 : dgv.Columns(6).Width = 80 : dgv.Columns(7).Width = 80 : dgv.Columns(8).Width = 80 : dgv.Columns(9).Width = 80 : dgv.Columns(10).Width = 80 : dgv.Columns(11).Width = 150 : dgv.Columns(12).Width = 30 : dgv.Columns(13).Visible = False
        dgv.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : dgv.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : dgv.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : dgv.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : dgv.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.ReadOnly = True
        dgv.Focus()
    End Sub
    ''' <summary>
    ''' Closes TCn if it is open, then closes the form.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If TCn.State = ConnectionState.Open Then TCn.Close()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sums the Total column over rows with EmpID = 5 in the Orders table of the given DataSet,
    ''' using DataTable.Compute. The Object it returns is DBNull when no row matches.
    ''' </summary>
    Private Sub ComputeBySalesSalesID(ByVal dataSet As DataSet)

        ' Retrieve the table from the DataSet.
        Dim invoiceTable As System.Data.DataTable = dataSet.Tables("Orders")

        ' Declare an object variable.
        Dim objectSum As Object
        objectSum = invoiceTable.Compute("Sum(Total)", "EmpID = 5")

    End Sub
    ''' <summary>
    ''' Exits when the grid has no columns or rows. Otherwise it copies the grid into a DataTable
    ''' named by header texts, hidden Cno column included, then writes it cell by cell into a new
    ''' worksheet. Headers go in row 1 and data starts in row 2.
    ''' </summary>
    Private Sub btxExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btxExcel.Click
        Dim stTitle As String
        If cVType = "SALE INVOICE" Then
            stTitle = "Sale Register between dates :"
        Else
            stTitle = "Purchase Register between dates :"
        End If
        If (dgv.Columns.Count = 0) Or (dgv.Rows.Count = 0) Then Exit Sub
        Dim colName As String
        Dim s As DataSet = New DataSet()
        s.Tables.Add()
        Dim dr1 As DataRow
        For i = 0 To dgv.ColumnCount - 1
            colName = dgv.Columns(i).HeaderText
            s.Tables(0).Columns.Add(dgv.Columns(i).HeaderText)
        Next i
        For i1 = 0 To dgv.RowCount - 1
            dr1 = s.Tables(0).NewRow
            For j = 0 To dgv.Columns.Count - 1
                dr1.Item(j) = dgv.Rows(i1).Cells(j).Value
            Next j
            s.Tables(0).Rows.Add(dr1)
        Next i1
        Dim oXL As Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        ' Excel is started by late binding through CreateObject, so the export needs Excel
        ' installed and registered on the machine.
        oXL = CreateObject("Excel.Application")
        oWB = oXL.Workbooks.Add
        oSheet = oWB.Worksheets(1)
        Dim dt As DataTable = s.Tables(0)
        Dim dc As DataColumn
        Dim dRow As DataRow
        Dim colIndex As Integer = 0
        Dim rowIndex As Integer = 0
        For Each dc In dt.Columns
            colIndex = colIndex + 1
            oXL.Cells(1, colIndex) = dc.ColumnName
        Next
        For Each dRow In dt.Rows
            rowIndex = rowIndex + 1
            colIndex = 0
            For Each dc In dt.Columns
                colIndex = colIndex + 1
                oXL.Cells(rowIndex + 1, colIndex) = dRow(dc.ColumnName)
            Next
        Next
        ' With n data rows, the data fills rows 2 to n+1, row n+2 stays blank, and each total sits
        ' in row n+3, summing rows 1 to n+2. For 10 rows the formulas go in row 13 and sum F1:F12;
        ' SUM skips the header text in row 1. Columns F to L are the sixth to twelfth grid
        ' columns, from Amount onward.
        oSheet.Range("F" & rowIndex + 3).Formula = "=SUM(F1:F" & rowIndex + 2 & ")"
        oSheet.Range("G" & rowIndex + 3).Formula = "=SUM(G1:G" & rowIndex + 2 & ")"
        oSheet.Range("H" & rowIndex + 3).Formula = "=SUM(H1:H" & rowIndex + 2 & ")"
        oSheet.Range("I" & rowIndex + 3).Formula = "=SUM(I1:I" & rowIndex + 2 & ")"
        oSheet.Range("J" & rowIndex + 3).Formula = "=SUM(J1:J" & rowIndex + 2 & ")"
        oSheet.Range("K" & rowIndex + 3).Formula = "=SUM(K1:K" & rowIndex + 2 & ")"
        oSheet.Range("L" & rowIndex + 3).Formula = "=SUM(L1:L" & rowIndex + 2 & ")"

        oSheet.Columns.AutoFit()
        ' A relative name, so the workbook is saved in the process's current directory.
        Dim sPath As String = "SPGSTRegister.xls"
        Dim blnFileOpen As Boolean = False
        ' Tries to open the file for writing as a probe. Failure is taken to mean another program
        ' holds it, and blnFileOpen then keeps it from being deleted.
        Try
            Dim fileTemp As System.IO.FileStream = System.IO.File.OpenWrite(sPath)
            fileTemp.Close()
        Catch ex As Exception
            blnFileOpen = True
        End Try
        ' An existing file of that name is removed first so SaveAs writes a fresh copy, unless it
        ' is open and cannot be written.
        If System.IO.File.Exists(sPath) And Not blnFileOpen Then
            System.IO.File.Delete(sPath)
        End If
        ' If saving under the fixed name fails, the user is asked for another name and the save is
        ' tried once more. That second attempt is not inside a Try.
        Try
            oWB.SaveAs(sPath)
        Catch ex As Exception
            MsgBox("The file name : " & sPath & " is already open. Please enter new name.")
            sPath = InputBox("Enter File Name")
            oWB.SaveAs(sPath)
        End Try
        ' Opens the saved file and makes the Excel instance visible, handing it to the user.
        oXL.Workbooks.Open(sPath)
        oXL.Visible = True
    End Sub
    ''' <summary>
    ''' Recomputes each matching voucher's taxable and tax totals from its item lines and writes
    ''' them back to consolidate_Trn. It relies on FromDateString/ToDateString from cmdOk_Click.
    ''' RadioButton3 selects all vouchers, RadioButton1 those with Cn_LC='L', and RadioButton2 those
    ''' with Cn_LC='C'.
    ''' </summary>
    Private Sub UpdateDatabase()
        If RadioButton3.Checked = True Then
            strSQL = "SELECT Vtype,Vchrdt,Bill_Series,Vchrno,Pr_Name,Pr_GstNo,Cn_Net,Cno,Bill_Type,Cn_Canc,Cn_LC FROM Cons_Party WHERE VTYpe='" & cVType & "'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        End If
        If RadioButton1.Checked = True Then
            strSQL = "SELECT Vtype,Vchrdt,Bill_Series,Vchrno,Pr_Name,Pr_GstNo,Cn_Net,Cno,Bill_Type,Cn_Canc,Cn_LC FROM Cons_Party WHERE VTYpe='" & cVType & "'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Cn_LC='L' ORDER BY VchrDt,VchrNo "
        End If

        If RadioButton2.Checked = True Then
            strSQL = "SELECT Vtype,Vchrdt,Bill_Series,Vchrno,Pr_Name,Pr_GstNo,Cn_Net,Cno,Bill_Type,Cn_Canc,Cn_LC FROM Cons_Party WHERE VTYpe='" & cVType & "'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Cn_LC='C' ORDER BY VchrDt,VchrNo "
        End If
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            xCno = CurrDr.Item("Cno").ToString
            xVType = CurrDr.Item("Vtype").ToString
            xVno = CurrDr.Item("Vchrno").ToString
            ' Voucher numbers for every type except purchase invoices are left-padded to six
            ' digits, so "42" becomes "000042".
            If cVType <> "PURCHASE INVOICE" Then
                xVno = Microsoft.VisualBasic.Right("000000" & Trim(xVno), 6)
            End If
            xSufix = CurrDr.Item("Bill_Series").ToString
            xVdt = CurrDr.Item("VchrDt").ToString
            xParty = CurrDr.Item("Pr_Name").ToString
            xGSTNo = CurrDr.Item("Pr_GSTNo").ToString
            BType = CurrDr.Item("Bill_Type").ToString
            xBamt = Val(CurrDr.Item("Cn_Net").ToString)
            ' Bill_Type "RET" marks rates as tax-inclusive. xIncl then makes the line loop strip
            ' the tax back out of the rate.
            If BType = "RET" Then
                xIncl = "Y"
            Else
                xIncl = "N"
            End If
            TaxType = CurrDr.Item("Cn_LC").ToString
            ' Per-voucher totals are zeroed before reading that voucher's lines. Otherwise one
            ' voucher's amounts would flow into the next voucher's UPDATE.
            tIGSTAmt0 = 0 : tIgstAmt_25 = 0 : tIgstAmt3 = 0 : tIGSTAmt5 = 0 : tIGSTAmt12 = 0 : tIGSTAmt18 = 0 : tIGSTAmt28 = 0 : tIgstTax_25 = 0 : tIgstTax3 = 0 : tIGSTTax5 = 0 : tIGSTTax12 = 0 : tIGSTTax18 = 0 : tIGSTTax28 = 0 : tSGSTAmt0 = 0 : tSGSTAmt_25 = 0 : tSGSTAmt3 = 0 : tSGSTAmt5 = 0 : tSGSTAmt12 = 0 : tSGSTAmt18 = 0 : tSGSTAmt28 = 0 : tSGSTTax_25 = 0 : tSGSTTax3 = 0 : tSGSTTax5 = 0 : tSGSTTax12 = 0 : tSGSTTax18 = 0 : tSGSTTax28 = 0 : tCGSTAmt0 = 0 : tCGSTAmt_25 = 0 : tCGSTAmt3 = 0 : tCGSTAmt5 = 0 : tCGSTAmt12 = 0 : tCGSTAmt18 = 0 : tCGSTAmt28 = 0 : tCGSTTax_25 = 0 : tCGSTTax3 = 0 : tCGSTTax5 = 0 : tCGSTTax12 = 0 : tCGSTTax18 = 0 : tCGSTTax28 = 0 : tGross = 0 : GrandTotal = 0 : tDisc = 0 : GTotal = 0
            ' Each item line is matched to the voucher by the same voucher type and Cno, with
            ' cancelled lines left out.
            CurrCmd = New System.Data.OleDb.OleDbCommand("SELECT * FROM Item_Trn WHERE VType='" & cVType & "'  And Cno='" & xCno & "' And Tr_Canc<>'Y' ", CurrConn)
            dr1 = CurrCmd.ExecuteReader
            Do While dr1.Read
                Try
                    ' Clearing every per-line bucket means only the bucket for this line's rate is
                    ' nonzero when all of them are added to the totals below.
                    xDis1 = 0 : xDis2 = 0 : xItems += 1 : xIGSTAmt0 = 0 : xIgstAmt_25 = 0 : xIgstAmt3 = 0 : xIGSTAmt5 = 0 : xIGSTAmt12 = 0 : xIGSTAmt18 = 0 : xIGSTAmt28 = 0 : xIgstTax_25 = 0 : xIgstTax3 = 0 : xIGSTTax5 = 0 : xIGSTTax12 = 0 : xIGSTTax18 = 0 : xIGSTTax28 = 0 : xSGSTAmt0 = 0 : xSGSTAmt_25 = 0 : xSGSTAmt3 = 0 : xSGSTAmt5 = 0 : xSGSTAmt12 = 0 : xSGSTAmt18 = 0 : xSGSTAmt28 = 0 : xSGSTTax_25 = 0 : xSGSTTax3 = 0 : xSGSTTax5 = 0 : xSGSTTax12 = 0 : xSGSTTax18 = 0 : xSGSTTax28 = 0 : xCGSTAmt0 = 0 : xCGSTAmt_25 = 0 : xCGSTAmt3 = 0 : xCGSTAmt5 = 0 : xCGSTAmt12 = 0 : xCGSTAmt18 = 0 : xCGSTAmt28 = 0 : xCGSTTax_25 = 0 : xCGSTTax3 = 0 : xCGSTTax5 = 0 : xCGSTTax12 = 0 : xCGSTTax18 = 0 : xCGSTTax28 = 0
                    ' Qty is issue plus receipt quantity. For RET bills it is replaced by Tr_Uiss,
                    ' and free quantity only feeds the piece count.
                    Qty = Val(dr1.Item("Tr_Qiss").ToString) + Val(dr1.Item("Tr_Qrec").ToString)
                    Free = Val(dr1.Item("Tr_IssFree").ToString) + Val(dr1.Item("Tr_RecFree").ToString)
                    If BType = "RET" Then Qty = Val(dr1.Item("Tr_Uiss").ToString)
                    ' Sale invoices price lines at Tr_Sp; every other type uses Tr_TrdCp.
                    If cVType = "SALE INVOICE" Then
                        Rate = Val(dr1.Item("Tr_Sp").ToString)
                    Else
                        Rate = Val(dr1.Item("Tr_TrdCp").ToString)
                    End If
                    Dis1 = Val(dr1.Item("Tr_Dis").ToString) : Dis2 = Val(dr1.Item("Tr_Dis1").ToString) : Dis2AP = dr1.Item("Dis2AP").ToString
                    xIgstPer = Val(dr1.Item("Tr_Igst").ToString)
                    ' SGST and CGST each take half the line's Tr_Igst rate, rounded to two places.
                    ' For example, 18 gives 9 and 9.
                    xSgstPer = Math.Round(xIgstPer / 2, 2)
                    xCgstPer = Math.Round(xIgstPer / 2, 2)
                    ' Only the first discount percentage is taken off the rate here.
                    xDis1 = Math.Round(Rate * Dis1 / 100, 4)
                    NetValue = Math.Round(Rate - xDis1, 4)
                    ' Inclusive rates are divided back to the pre-tax price. A rate of 118 with no
                    ' discount at 18% gives 11800/118 = 100, and a Qty of 3 makes xGross 300.
                    If xIncl = "Y" Then
                        xSp0 = Math.Round((NetValue * 100) / (xIgstPer + 100), 4)
                    Else
                        xSp0 = NetValue
                    End If
                    xGross = xSp0 * Qty
                    ' Cn_LC "C" puts the whole line gross into the IGST bucket for its rate and
                    ' taxes it at the full rate, rounded to two places. The 300 at 18% above gives
                    ' 54.
                    If TaxType = "C" Then
                        If xIgstPer = 0 Then xIGSTAmt0 = xGross
                        If xIgstPer = 0.25 Then xIgstAmt_25 = xGross : xIgstTax_25 = Math.Round((xIgstAmt_25 * xIgstPer) / 100, 2)
                        If xIgstPer = 3 Then xIgstAmt3 = xGross : xIgstTax3 = Math.Round((xIgstAmt3 * xIgstPer) / 100, 2)
                        If xIgstPer = 5 Then xIGSTAmt5 = xGross : xIGSTTax5 = Math.Round((xIGSTAmt5 * xIgstPer) / 100, 2)
                        If xIgstPer = 12 Then xIGSTAmt12 = xGross : xIGSTTax12 = Math.Round((xIGSTAmt12 * xIgstPer) / 100, 2)
                        If xIgstPer = 18 Then xIGSTAmt18 = xGross : xIGSTTax18 = Math.Round((xIGSTAmt18 * xIgstPer) / 100, 2)
                        If xIgstPer = 28 Then xIGSTAmt28 = xGross : xIGSTTax28 = Math.Round((xIGSTAmt28 * xIgstPer) / 100, 2)
                    End If
                    ' Cn_LC "L" records the same gross in both the SGST and CGST buckets, each
                    ' taxed at half the rate. The 300 at 18% gives 27 SGST and 27 CGST. A rate
                    ' that matches none of the listed values adds to no bucket.
                    If TaxType = "L" Then
                        If xIgstPer = 0 Then xSGSTAmt0 = xGross
                        If xIgstPer = 0.25 Then xSGSTAmt_25 = xGross : xSGSTTax_25 = Math.Round((xSGSTAmt_25 * xSgstPer) / 100, 2)
                        If xIgstPer = 3 Then xSGSTAmt3 = xGross : xSGSTTax3 = Math.Round((xSGSTAmt3 * xSgstPer) / 100, 2)
                        If xIgstPer = 5 Then xSGSTAmt5 = xGross : xSGSTTax5 = Math.Round((xSGSTAmt5 * xSgstPer) / 100, 2)
                        If xIgstPer = 12 Then xSGSTAmt12 = xGross : xSGSTTax12 = Math.Round((xSGSTAmt12 * xSgstPer) / 100, 2)
                        If xIgstPer = 18 Then xSGSTAmt18 = xGross : xSGSTTax18 = Math.Round((xSGSTAmt18 * xSgstPer) / 100, 2)
                        If xIgstPer = 28 Then xSGSTAmt28 = xGross : xSGSTTax28 = Math.Round((xSGSTAmt28 * xSgstPer) / 100, 2)
                        If xIgstPer = 0 Then xCGSTAmt0 = xGross
                        If xIgstPer = 0.25 Then xCGSTAmt_25 = xGross : xCGSTTax_25 = Math.Round((xCGSTAmt_25 * xCgstPer) / 100, 2)
                        If xIgstPer = 3 Then xCGSTAmt3 = xGross : xCGSTTax3 = Math.Round((xCGSTAmt3 * xCgstPer) / 100, 2)
                        If xIgstPer = 5 Then xCGSTAmt5 = xGross : xCGSTTax5 = Math.Round((xCGSTAmt5 * xCgstPer) / 100, 2)
                        If xIgstPer = 12 Then xCGSTAmt12 = xGross : xCGSTTax12 = Math.Round((xCGSTAmt12 * xCgstPer) / 100, 2)
                        If xIgstPer = 18 Then xCGSTAmt18 = xGross : xCGSTTax18 = Math.Round((xCGSTAmt18 * xCgstPer) / 100, 2)
                        If xIgstPer = 28 Then xCGSTAmt28 = xGross : xCGSTTax28 = Math.Round((xCGSTAmt28 * xCgstPer) / 100, 2)
                    End If
                    ' Line amounts are added to the voucher totals one line at a time, rounding to
                    ' two places after each addition.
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
                    ' tGross uses the undiscounted Rate times Qty, while the tax buckets use the
                    ' discounted, tax-stripped price.
                    tGross = tGross + Math.Round(Qty * Rate, 2)
                    tScmDis = Math.Round(tScmDis + ScmAmt, 2)
                    tPcs = tPcs + Math.Round(Qty + Free, 0)
                    totScmDis = Math.Round(totScmDis + ScmAmt, 2)
                    tDisc = Math.Round(tDisc + (xDis1 + xDis2), 2)
                Catch ex As Exception
                    MessageBox.Show(ex.Message + "  Calculate Totals")
                End Try
            Loop
            dr1.Close()
            GrandTotal = Math.Round(tGross - tDisc - tScmDis + tIGSTTax5 + tIGSTTax12 + tIGSTTax18 + tIGSTTax28 + tSGSTTax5 + tSGSTTax12 + tSGSTTax18 + tSGSTTax28 + tCGSTTax5 + tCGSTTax12 + tCGSTTax18 + tCGSTTax28, 2)
            GrandTotal = Math.Round(GrandTotal - DrCrAmt + tSe, 2)
            ' Taxable totals include the zero-rate bucket, which carries no tax, so they can
            ' exceed what the tax totals imply. A voucher with 300 at 18% and 50 at 0% under "L"
            ' gets SGST taxable 350 and SGST 27.
            tIGSTTaxable = Math.Round(tIGSTAmt0 + tIgstAmt_25 + tIgstAmt3 + tIGSTAmt5 + tIGSTAmt12 + tIGSTAmt18 + tIGSTAmt28, 2)
            tIGSTAmt = Math.Round(tIgstTax_25 + tIgstTax3 + tIGSTTax5 + tIGSTTax12 + tIGSTTax18 + tIGSTTax28, 2)
            tSGSTTaxable = Math.Round(tSGSTAmt0 + tSGSTAmt_25 + tSGSTAmt3 + tSGSTAmt5 + tSGSTAmt12 + tSGSTAmt18 + tSGSTAmt28, 2)
            tSGSTAmt = Math.Round(tSGSTTax_25 + tSGSTTax3 + tSGSTTax5 + tSGSTTax12 + tSGSTTax18 + tSGSTTax28, 2)
            tCGSTTaxable = Math.Round(tCGSTAmt0 + tCGSTAmt_25 + tCGSTAmt3 + tCGSTAmt5 + tCGSTAmt12 + tCGSTAmt18 + tCGSTAmt28, 2)
            tCGSTAmt = Math.Round(tCGSTTax_25 + tCGSTTax3 + tCGSTTax5 + tCGSTTax12 + tCGSTTax18 + tCGSTTax28, 2)
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' The totals are joined into the SQL as their string form and written to the
            ' consolidate_Trn row with this voucher's Cno, one UPDATE per voucher.
            CurrCmd = New System.Data.OleDb.OleDbCommand("UPDATE consolidate_Trn SET Cn_IgstTaxableAmt=" & tIGSTTaxable & ",Cn_IgstAmt=" & tIGSTAmt & ",Cn_SgstTaxableAmt=" & tSGSTTaxable & ",Cn_SgstAmt=" & tSGSTAmt & ",Cn_CgstTaxableAmt=" & tCGSTTaxable & ",Cn_CgstAmt=" & tCGSTAmt & " WHERE Cno='" & xCno & "' ", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Loop
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Every key press first clears the shared LedgerBillNo/LedgerCno/LedgerSeries. Enter then
    ''' fills them from the current row's voucher number, hidden Cno and series (empty when the
    ''' series is null), sets BillLedger, and opens the sale or purchase entry form, which reads
    ''' those globals. Other voucher types open nothing.
    ''' </summary>
    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        Try
            CurrentRow = dgv.CurrentRow.Index
            LedgerBillNo = ""
            LedgerCno = ""
            LedgerSeries = ""
            Dim rptName As String = ""
            If e.KeyChar = Chr(13) Then
                CurrentRow = CurrentRow
                BillLedger = True
                LedgerBillNo = dgv.Item(2, CurrentRow).Value()
                LedgerCno = dgv.Item(13, CurrentRow).Value()
                LedgerSeries = IIf(Not IsDBNull(dgv.Item(1, CurrentRow).Value), dgv.Item(1, CurrentRow).Value(), "")
                If cVType = "SALE INVOICE" Then
                    Dim frmNew As New trnSaleBarcode
                    If ScreenResOK Then frmNew.MdiParent = My.Forms.MainForm
                    frmNew.Show()
                ElseIf cVType = "PURCHASE INVOICE" Then
                    Dim frmNew As New trnPurchase
                    If ScreenResOK Then frmNew.MdiParent = My.Forms.MainForm
                    frmNew.Show()
                End If

            End If
            ' Escape closes the report form. An empty grid has no current row, so its exception
            ' ends up in the message box below.
            If e.KeyChar = Chr(27) Then Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes Enter move one cell to the right, wrapping to the first column of the next row and
    ''' staying put on the last row. Setting e.Handled stops the grid's own move down. This handler
    ''' runs before dgv_KeyPress, which then reads whatever row is current after the move.
    ''' </summary>
    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim totalColumns As Integer = dgv.ColumnCount
            Dim totalRows As Integer = dgv.RowCount
            Dim currentCell As DataGridViewCell = dgv.CurrentCell
            If currentCell.ColumnIndex = totalColumns - 1 Then
                If currentCell.RowIndex < totalRows - 1 Then
                    dgv.CurrentCell = dgv.Item(0, currentCell.RowIndex + 1)
                End If
            Else
                Try
                    ' If the next cell cannot become current, as with the hidden Cno column, the
                    ' current cell is assigned again and the selection stays where it was.
                    dgv.CurrentCell = dgv.Item(currentCell.ColumnIndex + 1, currentCell.RowIndex)
                Catch ex As Exception
                    dgv.CurrentCell = dgv.Item(currentCell.ColumnIndex, currentCell.RowIndex)
                End Try
            End If
            e.Handled = True
        End If
    End Sub

End Class
