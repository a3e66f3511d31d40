' Builds a purchase summary grouped by HSN code for a date range and shows it in the grid dgv,
' which the Excel button exports. The form opens with the range already filled in. Typing a date
' and pressing Enter, or picking one in a date picker, keeps each text box and its picker in step.
' cmdOk_Click checks both texts and turns them into date literals for the current database type.
' It then rewrites blank or dash HSN codes in ITEM_TRN to 3004, totals each distinct code's
' purchase invoice lines from Print_File, and adds one grid row per code. Shared module state such
' as CurrConn, CurrCmd, CurrDr and the date strings carries data between these steps.
Imports System.Data.OleDb

Public Class rptHSNPurchase
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year pieces cut from a dd/MM/yyyy text; NewDt puts
    ''' them back together in the order that DateValue needs under SysDateFormate.
    ''' </summary>
    Dim d1, d2, d3 As String
    Dim NewDt As String
    ''' <summary>
    ''' TDate and FDate keep the range as day, month and year run together with no separators; they
    ''' are set in cmdOk_Click.
    ''' </summary>
    Dim TDate, FDate As String
    Private Sub rptHSNPurchase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Clear()
        ' The dates read below start from the year's first day and today, as in rptInExGSTReport.
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        ' The To date is capped at FinEnd, so once the year has ended the box shows FinEnd rather
        ' than today.
        txtToDate.Text = Format(If(Date.Now.Date < FinEnd, Now, FinEnd), "dd/MM/yyyy")
        dgv.Font = New System.Drawing.Font("Verdana", 8, System.Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)

        ' Characters 1-2, 4-5 and 7-10 are the day, month and year; when SysDateFormate is "A",
        ' day and month swap places before DateValue reads the text.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        ' Setting the picker fires dtpFromDate_ValueChanged, which writes the text back in
        ' dd/MM/yyyy form.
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
        txtFromDate.Focus()
    End Sub

    Private Sub btxExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btxExcel.Click
        Call ExportExcel(dgv)
    End Sub
    Private Sub Clear()
        txtFromDate.Clear()
        txtToDate.Clear()
    End Sub

    ''' <summary>
    ''' On Enter, ConvertDate is given the typed text, and its results in ReturnDate and xValidDate
    ''' replace the text and, when valid, set the picker; an invalid date shows a message and keeps
    ''' focus here.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            ConvertDate(txtFromDate.Text)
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
    ''' Works like the From handler, but on success focus moves to the OK button.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            ConvertDate(txtToDate.Text)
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
    ''' Keeps the text box showing the picker's value whenever it changes, including changes made in
    ''' code.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim CurrDr1 As OleDbDataReader
        Dim HSNCode As String
        Dim Qty, Qfree, QtyTot, AddI, TaxV, TaxP As Double
        Dim TaxPLess, TaxVLess, Igst, Amount As Double
        Dim TotVal, Sgst, Cgst As Double
        Dim TotValG, TotValR, TaxValG, CgstR, SgstR As Double
        Dim TvalLP, TvalUP, TvalLG, TvalUG, IgstG, IgstR, CessG As Double
        Dim Col, Vtype, ClConv, BillSeries, Description, UQC As String
        Dim i As Integer = 0

        ' The grid is cleared first so rows never pile up across runs; a date text that is not
        ' exactly ten characters long stops the run before any query.
        dgv.Rows.Clear()

        If (txtFromDate.Text.Length <> 10) Then
            MsgBox("Please Enter the Correct Date.")
            txtFromDate.Focus()
            Exit Sub
        End If

        If (txtToDate.Text.Length <> 10) Then
            MsgBox("Please Enter the Correct Date.")
            txtToDate.Focus()
            Exit Sub
        End If

        DateTimeEvent()

        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)
        FDate = d1 & d2 & d3

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        TDate = d1 & d2 & d3

        ' For SQL and SQLEXPRESS the dates become quoted MM/dd/yyyy literals; any other type wraps
        ' the literal in a DateValue call inside the SQL text, and both forms are pasted into the
        ' query string.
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

        'Change Empty HSN Code to 3004 
        CurrCmd = New OleDbCommand("UPDATE ITEM_TRN SET Tr_HsnCode='3004' WHERE Tr_HsnCode='' ", CurrConn)
        CurrCmd.ExecuteNonQuery()
        ' A dash is treated the same as an empty code; both updates change ITEM_TRN on every OK
        ' click, before Print_File is read.
        CurrCmd = New OleDbCommand("UPDATE ITEM_TRN SET Tr_HsnCode='3004' WHERE Tr_HsnCode='-' ", CurrConn)
        CurrCmd.ExecuteNonQuery()

        ' Only the company and the date range decide which HSN codes are listed; each code's
        ' totals come from the query below.
        strSQL = "SELECT Distinct Tr_HsnCode FROM Print_File WHERE Company_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' ORDER BY Tr_HsnCode"

        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode)
        CurrDr = CurrCmd.ExecuteReader

        ' Per-code totals reset here, while per-line values reset at the top of the inner loop, so
        ' a line that matches no branch adds zero.
        While CurrDr.Read
            HSNCode = CurrDr("Tr_HsnCode").ToString
            QtyTot = 0
            TotValG = 0
            TvalUP = 0
            TvalLP = 0
            TaxValG = 0
            CessG = 0
            IgstR = 0
            SgstR = 0
            CgstR = 0


            strSQL = "SELECT * FROM Print_File WHERE (Vtype='PURCHASE INVOICE') " & _
                     " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_HsnCode=?"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("?", HSNCode)
            CurrDr1 = CurrCmd.ExecuteReader

            While CurrDr1.Read
                TotValR = 0
                TvalLG = 0
                TvalUG = 0
                Igst = 0
                Sgst = 0
                Cgst = 0
                IgstG = 0
                TaxVLess = 0
                TaxPLess = 0

                TaxV = Math.Round(Val(CurrDr1("Tr_TaxableAmt").ToString), 2)
                TaxP = Math.Round(Val(CurrDr1("Tr_TaxAmt").ToString), 2)
                ' BType is assigned here without a local declaration.
                BType = CurrDr1("Bill_Type").ToString

                'Total Quantity Start
                Qty = Val(CurrDr1("Tr_Qiss").ToString) + Val(CurrDr1("Tr_Qrec").ToString)
                Qfree = Val(CurrDr1("Tr_IssFree").ToString) + Val(CurrDr1("Tr_RecFree").ToString)
                ' For a RET bill the quantity is Tr_Uiss alone, while the free quantity from
                ' Tr_IssFree and Tr_RecFree is still added into QtyTot.
                If BType = "RET" Then
                    Qty = Val(CurrDr1("Tr_Uiss").ToString)
                End If
                Col = CurrDr1("Cn_LC").ToString
                Vtype = CurrDr1("VType").ToString
                TotVal = CurrDr1("Tr_TrdCp").ToString
                ClConv = CurrDr1("Cn_ClConv").ToString
                BillSeries = CurrDr1("Bill_Series").ToString
                'Total Quantity End

                'GST Amount Set Split Start
                Igst = Val(CurrDr1("Tr_Igst").ToString)
                Cgst = Math.Round(Igst / 2, 2)
                Sgst = Math.Round(Igst / 2, 2)
                'GST Amount Set Split End

                AddI = Math.Round(Qty + Qfree, 2)
                Amount = TotVal * Qty

                'Tot Qty Start
                QtyTot = QtyTot + Qty + Qfree
                Amount = TotVal * Qty
                'Tot Qty End


                If Vtype = "PURCHASE INVOICE" Then
                    ' Local lines, where Cn_LC is "L", put the taxable value in the local column
                    ' and split the tax in halves for CGST and SGST, so a tax of 18.30 gives 9.15
                    ' each; other lines put the whole tax into IGST.
                    If Col = "L" Then
                        TvalLG = TaxV
                        TaxPLess = Math.Round(TaxP / 2, 2)
                        TaxVLess = Math.Round(TaxP / 2, 2)
                    Else
                        TvalUG = TaxV
                        IgstG = TaxP
                    End If
                End If

                ' A debit note on series PR with Cn_ClConv "Y" reduces the totals: the tax and
                ' taxable value are negated before the same local or IGST split.
                If Vtype = "DEBIT NOTE" And ClConv = "Y" And BillSeries = "PR" Then
                    If Col = "L" Then
                        TaxP = 0 - TaxP
                        TvalLG = 0 - TaxV
                        TaxPLess = Math.Round(TaxP / 2, 2)
                        TaxVLess = Math.Round(TaxP / 2, 2)
                    Else
                        TvalUG = 0 - TaxV
                        IgstG = 0 - TaxP
                    End If
                End If

                ' Each total is rounded to two places after every addition; TotValG sums rate
                ' Tr_TrdCp times quantity and only decides whether the code gets a row.
                TotValG = Math.Round(TotValG + Amount, 2)
                TvalUP = Math.Round(TvalUP + TvalUG, 2)
                TvalLP = Math.Round(TvalLP + TvalLG, 2)
                IgstR = Math.Round(IgstR + IgstG, 2)
                CgstR = Math.Round(CgstR + TaxVLess, 2)
                SgstR = Math.Round(SgstR + TaxPLess, 2)
                CessG = 0
            End While
            CurrDr1.Close()

            ' Description and UQC come from HSNCodeList; a missing row or any error during the
            ' lookup falls back to the medicines and numbers defaults.
            Try
                strSQL = "SELECT * FROM HSNCodeList WHERE HsnCode=?"
                CurrCmd = New OleDbCommand(strSQL, CurrConn)
                CurrCmd.Parameters.AddWithValue("?", HSNCode)
                CurrDr1 = CurrCmd.ExecuteReader

                If CurrDr1.HasRows Then
                    CurrDr1.Read()
                    Description = CurrDr1("HSNDescription").ToString
                    UQC = CurrDr1("UQC").ToString
                Else
                    Description = "MED-Medicines"
                    UQC = "NOS-Numbers"
                End If

                CurrDr1.Close()
            Catch ex As Exception
                Description = "MED-Medicines"
                UQC = "NOS-Numbers"
            End Try

            ' Commas, semicolons and periods in the description all become slashes before it
            ' reaches the grid.
            Description = Replace(Description, ",", "/")
            Description = Replace(Description, ";", "/")
            Description = Replace(Description, ".", "/")

            ' A code whose TotValG is zero or negative gets no row, so i counts only the rows
            ' added and keeps dgv.Item pointing at the row just created.
            If TotValG > 0 Then
                dgv.Rows.Add()
                dgv.Item(0, i).Value = HSNCode
                dgv.Item(1, i).Value = Description
                dgv.Item(2, i).Value = UQC
                dgv.Item(3, i).Value = Str(QtyTot)
                ' Column 4 is the taxable value plus all taxes and column 5 is the taxable value
                ' alone, so a local line of taxable 100 and tax 18 gives 118, 100, IGST 0, CGST 9,
                ' SGST 9 and cess 0; Str puts a leading space before non-negative numbers.
                dgv.Item(4, i).Value = Str(TvalUP + TvalLP + IgstR + CgstR + SgstR + CessG)
                dgv.Item(5, i).Value = Str(TvalUP + TvalLP)
                dgv.Item(6, i).Value = Str(IgstR)
                dgv.Item(7, i).Value = Str(CgstR)
                dgv.Item(8, i).Value = Str(SgstR)
                dgv.Item(9, i).Value = Str(CessG)
                i = i + 1
            End If
        End While

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
