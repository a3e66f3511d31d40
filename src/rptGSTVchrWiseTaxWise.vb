Imports System.Data.OleDb
''' <summary>
''' GST > 5. Voucher Wise GST (Tax Bifurcated). The voucher list of rptGSTVchrWise for one voucher
''' type (VchrType, set by the menu with ReportName "GST V WISE"), with each voucher's tax split
''' by rate and by head: one row per voucher and rate, its taxable value and its IGST, CGST and
''' SGST. The figures come from the voucher's Item_Trn lines (Tr_Igst, Tr_TaxableAmt,
''' Tr_TaxAmt), as the GSTR-1 files take them; a same-state voucher (Cn_LC "L") splits its tax
''' into equal CGST and SGST halves, any other goes to IGST. A voucher without lines (an amount
''' note) gives one row with its header figures. The grid can be sent to Excel with column
''' totals, and Enter on a row opens that invoice.
''' </summary>
Public Class rptGSTVchrWiseTaxWise
    Dim cVType, rName As String
    Dim d1, d2, d3 As String
    Dim CurrentRow As Integer
    Dim tTaxable, tIGST, tCGST, tSGST, tAmount As Double
    Private WithEvents bnd As BindingSource

    Private Sub rptGSTVchrWiseTaxWise_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
        End If
        rName = ReportName
        cVType = VchrType
        lblVchr.Text = cVType
        dgv.RowTemplate.Height = 18
        ' Same default range as rptGSTVchrWise: FinStart to today, or to FinEnd once the year is
        ' over.
        dtpFromDate.Value = FinStart
        If Date.Now.Date < FinEnd Then
            dtpToDate.Value = Date.Now.Date
        Else
            dtpToDate.Value = FinEnd
        End If
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
        txtFromDate.SelectAll()
    End Sub

    Sub Center_Form()
        Dim x As Integer
        Dim y As Integer
        x = Screen.PrimaryScreen.WorkingArea.Size.Width
        y = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (x - Panel1.Width) / 2
        Panel1.Top = (y - Panel1.Height) / 2
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text) : txtFromDate.Text = ReturnDate : If IsDate(xValidDate) Then dtpFromDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtFromDate.Focus() : Exit Sub
            txtToDate.Focus()
        End If
    End Sub

    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text) : txtToDate.Text = ReturnDate : If IsDate(xValidDate) Then dtpToDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtToDate.Focus() : Exit Sub
            cmdOk.Focus()
        End If
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Enter with an empty code opens the masParty help (sale or purchase side, as in
    ''' rptGSTVchrWise); the code is then checked against Party_Detail. Esc clears the party and
    ''' closes the form.
    ''' </summary>
    Private Sub txtLCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                If txtLCode.Text = "" Then
                    ProcedureName = "PHELP"
                    If cVType = "PURCHASE INVOICE" Or cVType = "DEBIT NOTE" Then
                        FilterCode = "006"
                    ElseIf cVType = "SALE INVOICE" Or cVType = "CREDIT NOTE" Then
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
                If txtLCode.Text = "" Then Exit Sub
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("SELECT Pr_Code,Pr_Name FROM Party_Detail WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows = True Then
                    CurrDr.Read()
                    txtLCode.Text = CurrDr.Item("Pr_Code").ToString
                    txtLName.Text = Replace(CurrDr.Item("Pr_Name").ToString, "'", "")
                    txtLName.Visible = True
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
    ''' Builds the list. The dates are read from the two text boxes (dd/MM/yyyy).
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Len(txtFromDate.Text) <> 10 Or Not IsNumeric(Mid(txtFromDate.Text, 1, 2) & Mid(txtFromDate.Text, 4, 2) & Mid(txtFromDate.Text, 7, 4)) Then MsgBox("Enter correct date.") : txtFromDate.Focus() : Exit Sub
        If Len(txtToDate.Text) <> 10 Or Not IsNumeric(Mid(txtToDate.Text, 1, 2) & Mid(txtToDate.Text, 4, 2) & Mid(txtToDate.Text, 7, 4)) Then MsgBox("Enter correct date.") : txtToDate.Focus() : Exit Sub
        d1 = Mid(txtFromDate.Text, 1, 2) : d2 = Mid(txtFromDate.Text, 4, 2) : d3 = Mid(txtFromDate.Text, 7, 4)
        dtpFromDate.Value = DateSerial(Val(d3), Val(d2), Val(d1))
        d1 = Mid(txtToDate.Text, 1, 2) : d2 = Mid(txtToDate.Text, 4, 2) : d3 = Mid(txtToDate.Text, 7, 4)
        dtpToDate.Value = DateSerial(Val(d3), Val(d2), Val(d1))
        dFromDate = dtpFromDate.Value.Date : dToDate = dtpToDate.Value.Date

        Dim dt As New DataTable("Cons_Party")
        dt.Columns.Add("Date", GetType(Date))
        dt.Columns.Add("Sufix", GetType(String))
        dt.Columns.Add("Vchr No", GetType(String))
        dt.Columns.Add("Party Name", GetType(String))
        dt.Columns.Add("GSTNo", GetType(String))
        dt.Columns.Add("Amount", GetType(Double))
        dt.Columns.Add("Rate", GetType(Double))
        dt.Columns.Add("Taxable", GetType(Double))
        dt.Columns.Add("IGST", GetType(Double))
        dt.Columns.Add("CGST", GetType(Double))
        dt.Columns.Add("SGST", GetType(Double))
        dt.Columns.Add("StateName", GetType(String))
        dt.Columns.Add("StateCode", GetType(String))
        dt.Columns.Add("Cno", GetType(String))
        tTaxable = 0 : tIGST = 0 : tCGST = 0 : tSGST = 0 : tAmount = 0

        ' The header list. The date range is taken as [from, to + 1 day) so that a voucher on the
        ' last day counts whatever time it carries.
        Dim sSQL As String = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_LC,State_Name,State_Code,Cno,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstAmt FROM Cons_Party WHERE VType=? And VchrDt>=? And VchrDt<? And (Cn_Canc<>'Y' Or Cn_Canc Is Null)"
        Dim sSeries As String = ""
        ' As in rptGSTVchrWise: with the box ticked, debit notes keep only series PR and credit
        ' notes only series SR converted into the GST return (Cn_ClConv 'Y'); the GST-number and
        ' party filters are then not applied.
        If cVType = "DEBIT NOTE" And chkGSTEff.Checked Then sSeries = "PR"
        If cVType = "CREDIT NOTE" And chkGSTEff.Checked Then sSeries = "SR"
        If sSeries <> "" Then
            sSQL = sSQL & " And Bill_Series=? And Cn_ClConv='Y'"
        Else
            If RadioButton1.Checked = True Then sSQL = sSQL & " And Pr_GstNo<>''"
            If RadioButton2.Checked = True Then sSQL = sSQL & " And (Pr_GstNo='' Or Pr_GstNo Is Null)"
            If txtLCode.Text <> "" Then sSQL = sSQL & " And Pr_Code=?"
        End If
        sSQL = sSQL & " ORDER BY VchrDt,VchrNo"

        Dim hdr As New DataTable
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            Dim da As New OleDbDataAdapter(sSQL, CurrConn)
            da.SelectCommand.Parameters.AddWithValue("?", cVType & "")
            da.SelectCommand.Parameters.AddWithValue("?", dFromDate)
            da.SelectCommand.Parameters.AddWithValue("?", dToDate.AddDays(1))
            If sSeries <> "" Then
                da.SelectCommand.Parameters.AddWithValue("?", sSeries)
            ElseIf txtLCode.Text <> "" Then
                da.SelectCommand.Parameters.AddWithValue("?", txtLCode.Text)
            End If
            da.Fill(hdr)

            For Each h As DataRow In hdr.Rows
                AddVoucherRows(dt, h)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        bnd = New BindingSource
        bnd.DataSource = dt
        dgv.DataSource = bnd
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgv.GridColor = Color.SkyBlue
        dgv.DefaultCellStyle.SelectionForeColor = Color.White
        ' Column indexes follow the table above: 1 (series), 2 (voucher number) and 13 (Cno) are
        ' read when an invoice is opened; the Excel totals sit under F and H to K.
        dgv.Columns(0).Width = 80 : dgv.Columns(1).Width = 40 : dgv.Columns(2).Width = 90 : dgv.Columns(3).Width = 200 : dgv.Columns(4).Width = 120 : dgv.Columns(5).Width = 80 : dgv.Columns(6).Width = 45 : dgv.Columns(7).Width = 80 : dgv.Columns(8).Width = 70 : dgv.Columns(9).Width = 70 : dgv.Columns(10).Width = 70 : dgv.Columns(11).Width = 110 : dgv.Columns(12).Width = 30
        dgv.Columns(13).Visible = False
        dgv.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        For i As Integer = 5 To 10
            dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns(i).DefaultCellStyle.Format = "0.00"
        Next
        dgv.ReadOnly = True
        lblTotal.Text = "Amount : " & Format(tAmount, "0.00") & "   Taxable : " & Format(tTaxable, "0.00") & "   IGST : " & Format(tIGST, "0.00") & "   CGST : " & Format(tCGST, "0.00") & "   SGST : " & Format(tSGST, "0.00")
        dgv.Focus()
    End Sub

    ''' <summary>
    ''' Adds one row per tax rate of the voucher h to dt. The voucher amount is shown on its first
    ''' row only, so the Amount column adds up to the vouchers' total.
    ''' </summary>
    Private Sub AddVoucherRows(ByVal dt As DataTable, ByVal h As DataRow)
        Dim xCno As String = h("Cno").ToString
        Dim TaxType As String = h("Cn_LC").ToString
        Dim xRate, xTaxable, xTax, xIGST, xCGST, xSGST As Double
        ' Rate -> {taxable, tax}, in rising rate order.
        Dim Rates As New SortedDictionary(Of Double, Double())

        Dim cmd As New OleDbCommand("SELECT Tr_Igst,Tr_TaxableAmt,Tr_TaxAmt FROM Item_Trn WHERE Cno=? And (Tr_Canc<>'Y' Or Tr_Canc Is Null)", CurrConn)
        cmd.Parameters.AddWithValue("?", xCno)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Do While dr.Read
            xRate = Math.Round(Val(dr("Tr_Igst").ToString), 2)
            If Not Rates.ContainsKey(xRate) Then Rates.Add(xRate, New Double() {0, 0})
            Rates(xRate)(0) = Math.Round(Rates(xRate)(0) + Val(dr("Tr_TaxableAmt").ToString), 2)
            Rates(xRate)(1) = Math.Round(Rates(xRate)(1) + Val(dr("Tr_TaxAmt").ToString), 2)
        Loop
        dr.Close()

        Dim first As Boolean = True
        If Rates.Count = 0 Then
            ' No lines: the header's own figures, without a rate.
            xTaxable = Math.Round(Val(h("Cn_IgstTaxableAmt").ToString) + Val(h("Cn_SgstTaxableAmt").ToString), 2)
            AddRow(dt, h, True, DBNull.Value, xTaxable, Val(h("Cn_IgstAmt").ToString), Val(h("Cn_CgstAmt").ToString), Val(h("Cn_SgstAmt").ToString))
            Exit Sub
        End If
        For Each kv As KeyValuePair(Of Double, Double()) In Rates
            xTaxable = kv.Value(0)
            xTax = kv.Value(1)
            If TaxType = "L" Then
                xIGST = 0
                xCGST = Math.Round(xTax / 2, 2)
                xSGST = Math.Round(xTax / 2, 2)
            Else
                xIGST = xTax
                xCGST = 0
                xSGST = 0
            End If
            AddRow(dt, h, first, kv.Key, xTaxable, xIGST, xCGST, xSGST)
            first = False
        Next
    End Sub

    Private Sub AddRow(ByVal dt As DataTable, ByVal h As DataRow, ByVal first As Boolean, ByVal xRate As Object, ByVal xTaxable As Double, ByVal xIGST As Double, ByVal xCGST As Double, ByVal xSGST As Double)
        Dim r As DataRow = dt.NewRow
        If IsDate(h("VchrDt")) Then r("Date") = CDate(h("VchrDt"))
        r("Sufix") = h("Bill_Series").ToString
        r("Vchr No") = h("VchrNo").ToString
        r("Party Name") = h("Pr_Name").ToString
        r("GSTNo") = h("Pr_GSTNo").ToString
        If first Then
            r("Amount") = Math.Round(Val(h("Cn_Net").ToString), 2)
            tAmount = Math.Round(tAmount + Val(h("Cn_Net").ToString), 2)
        End If
        r("Rate") = xRate
        r("Taxable") = xTaxable
        r("IGST") = xIGST
        r("CGST") = xCGST
        r("SGST") = xSGST
        r("StateName") = h("State_Name").ToString
        r("StateCode") = h("State_Code").ToString
        r("Cno") = h("Cno").ToString
        dt.Rows.Add(r)
        tTaxable = Math.Round(tTaxable + xTaxable, 2)
        tIGST = Math.Round(tIGST + xIGST, 2)
        tCGST = Math.Round(tCGST + xCGST, 2)
        tSGST = Math.Round(tSGST + xSGST, 2)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Excel export of rptGSTVchrWise: headers in row 1, the rows below, and sums of Amount,
    ''' Taxable, IGST, CGST and SGST two rows under the last one.
    ''' </summary>
    Private Sub btxExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btxExcel.Click
        If (dgv.Columns.Count = 0) Or (dgv.Rows.Count = 0) Then Exit Sub
        Dim oXL As Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        oXL = CreateObject("Excel.Application")
        oWB = oXL.Workbooks.Add
        oSheet = oWB.Worksheets(1)
        Dim colIndex As Integer = 0
        Dim rowIndex As Integer = 0
        For i As Integer = 0 To dgv.ColumnCount - 1
            oXL.Cells(1, i + 1) = dgv.Columns(i).HeaderText
        Next
        For i1 As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(i1).IsNewRow Then Continue For
            rowIndex = rowIndex + 1
            For j As Integer = 0 To dgv.ColumnCount - 1
                oXL.Cells(rowIndex + 1, j + 1) = dgv.Rows(i1).Cells(j).Value
            Next
        Next
        ' F is Amount, H to K are Taxable, IGST, CGST and SGST.
        oSheet.Range("F" & rowIndex + 3).Formula = "=SUM(F1:F" & rowIndex + 2 & ")"
        oSheet.Range("H" & rowIndex + 3).Formula = "=SUM(H1:H" & rowIndex + 2 & ")"
        oSheet.Range("I" & rowIndex + 3).Formula = "=SUM(I1:I" & rowIndex + 2 & ")"
        oSheet.Range("J" & rowIndex + 3).Formula = "=SUM(J1:J" & rowIndex + 2 & ")"
        oSheet.Range("K" & rowIndex + 3).Formula = "=SUM(K1:K" & rowIndex + 2 & ")"
        oSheet.Columns.AutoFit()
        ' A relative name, as in rptGSTVchrWise: the file is written in the current directory.
        Dim sPath As String = "SPGSTTaxWise.xls"
        If System.IO.File.Exists(sPath) Then
            Try
                System.IO.File.Delete(sPath)
            Catch ex As Exception
            End Try
        End If
        Try
            oWB.SaveAs(sPath)
        Catch ex As Exception
            MsgBox("The file name : " & sPath & " is already open. Please enter new name.")
            sPath = InputBox("Enter File Name")
            oWB.SaveAs(sPath)
        End Try
        oXL.Workbooks.Open(sPath)
        oXL.Visible = True
    End Sub

    ''' <summary>
    ''' Enter opens the voucher of the current row (sale or purchase invoice), as in
    ''' rptGSTVchrWise. Esc closes the form.
    ''' </summary>
    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                CurrentRow = dgv.CurrentRow.Index
                BillLedger = True
                LedgerBillNo = dgv.Item(2, CurrentRow).Value.ToString
                LedgerCno = dgv.Item(13, CurrentRow).Value.ToString
                LedgerSeries = dgv.Item(1, CurrentRow).Value.ToString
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
            If e.KeyChar = Chr(27) Then Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
