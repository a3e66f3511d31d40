' Exports GST reports as CSV files and recalculates taxable and tax amounts on sale item rows,
' working from the Cons_Party, Item_Trn and Tax_Calculator tables through the form-level CurrConn,
' CurrCmd and CurrDr. FillDocs_2 writes one summary row per document kind, giving its first and
' last number, its count and its cancelled count. CalGSTR2 writes a purchase register with one
' line per B2B purchase invoice and a closing totals line. UpdateGSTAmounts, run from btnCal,
' checks the date boxes, builds FromDateString and ToDateString and writes Tr_TaxableAmt and
' Tr_TaxAmt back to Item_Trn. Both exports put FromDateString and ToDateString into their SQL, so
' those must hold a valid range before either export runs, and UpdateGSTAmounts is one place that
' sets them.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes eight rows below a header, each holding nature, first number, last number, xState,
    ''' count and cancelled count. xState is used as it stands on entry, because this method never
    ''' sets it.
    ''' </summary>
    Private Sub FillDocs_2()
        Dim cnt1 As Integer
        Dim MinNo As String
        Dim MaxNo As String
        Dim strData As String
        cnt1 = 0
        MinNo = ""
        MaxNo = ""
        ' The name is built from CompName, FDate and TDate, so a run for the same company and
        ' range replaces the earlier file, which is deleted first.
        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_Docs.csv"
        If System.IO.File.Exists(ApplPath & "\ExportedFile\" & TextFileName) = True Then
            System.IO.File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If
        ' CancCnt starts at 0 and is reset after each section that counts cancellations.
        Dim CancCnt As Integer
        Dim oWrite As System.IO.StreamWriter
        oWrite = New System.IO.StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)


        ' The second header field starts with a tab character after the comma.
        strData = "Nature of Document," & vbTab & "Sr. No. From,Sr. No. To,State,Total Number,Cancelled"
        oWrite.WriteLine(strData)


        txtSubForm.Text = "Documents"
        '1
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Cancelled sale invoices are not filtered out here, so they count in both the total and
        ' the Cancelled column. The ORDER BY drives the first and last capture below, and if
        ' VchrNo is a text column it sorts by characters rather than by numeric value.
        strSQL = "SELECT * FROM Cons_Party WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ORDER BY VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            ' Rows come ordered by VchrNo, so the first row read gives the lowest number and the
            ' last gives the highest. When a section returns no rows, MinNo and MaxNo stay
            ' empty.
            If cnt1 = 0 Then MinNo = CurrDr("Vchrno").ToString
            If CurrDr("Cn_Canc").ToString = "Y" Then CancCnt = CancCnt + 1
            MaxNo = CurrDr("Vchrno").ToString
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()

        ' Worked example: rows 101, 102 and 103, with 102 cancelled, give "Invoices for outward
        ' supply,101,103,<xState>,3,1".
        strData = "Invoices for outward supply" & "," & MinNo & "," & MaxNo & "," & xState & "," & cnt1.ToString & "," & CancCnt.ToString
        oWrite.WriteLine(strData)
        cnt1 = 0
        CancCnt = 0


        '2
        strSQL = "SELECT * FROM Cons_Party WHERE VType='PURCHASE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GstNo='' ORDER BY VchrNo "
        ' This section returns only non-cancelled purchase invoices with a blank Pr_GstNo, and it
        ' writes only the count, leaving the range, state and cancelled fields empty.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()
        strData = "Invoices for inward supply from unregistered person" & ",,,," & cnt1.ToString & ","
        oWrite.WriteLine(strData)
        i = i + 1

        cnt1 = 0
        MinNo = ""
        MaxNo = ""
        '3
        strSQL = "SELECT * FROM Cons_Party WHERE VType='DEBIT NOTE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Bill_Sufix='PR' ORDER BY VchrNo "
        ' Debit notes are split into three rows by Bill_Sufix (PR, PRWS, PRA), and each suffix is
        ' put in front of the first and last numbers.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            If cnt1 = 0 Then MinNo = CurrDr("Vchrno").ToString
            If CurrDr("Cn_Canc").ToString = "Y" Then CancCnt = CancCnt + 1
            MaxNo = CurrDr("Vchrno").ToString
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()
        ' With no PR rows, MinNo and MaxNo are empty, and the row becomes "Debit Note,PR ,PR
        ' ,<xState>,0,0".
        strData = "Debit Note" & "," & "PR " & MinNo & "," & "PR " & MaxNo & "," & xState & "," & cnt1.ToString & "," & CancCnt.ToString
        oWrite.WriteLine(strData)

        cnt1 = 0
        CancCnt = 0
        MinNo = ""
        MaxNo = ""
        '4
        strSQL = "SELECT * FROM Cons_Party WHERE VType='DEBIT NOTE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Bill_Sufix='PRWS' ORDER BY VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            If cnt1 = 0 Then MinNo = CurrDr("Vchrno").ToString
            If CurrDr("Cn_Canc").ToString = "Y" Then CancCnt = CancCnt + 1
            MaxNo = CurrDr("Vchrno").ToString
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()
        strData = "Debit Note" & "," & "PRWS " & MinNo & "," & "PRWS " & MaxNo & "," & xState & "," & cnt1.ToString & "," & CancCnt.ToString
        oWrite.WriteLine(strData)

        cnt1 = 0
        CancCnt = 0
        MinNo = ""
        MaxNo = ""
        '5
        strSQL = "SELECT * FROM Cons_Party WHERE VType='DEBIT NOTE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Bill_Sufix='PRA' ORDER BY VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            If cnt1 = 0 Then MinNo = CurrDr("Vchrno").ToString
            If CurrDr("Cn_Canc").ToString = "Y" Then CancCnt = CancCnt + 1
            MaxNo = CurrDr("Vchrno").ToString
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()
        strData = "Debit Note" & "," & "PRA " & MinNo & "," & "PRA " & MaxNo & "," & xState & "," & cnt1.ToString & "," & CancCnt.ToString
        oWrite.WriteLine(strData)

        cnt1 = 0
        CancCnt = 0
        MinNo = ""
        MaxNo = ""
        '6
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Bill_Sufix='SRA' ORDER BY VchrNo "
        ' Credit notes follow the same pattern as the debit notes, with one row each for the SRA,
        ' SR and SRWS suffixes.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            If cnt1 = 0 Then MinNo = CurrDr("Vchrno").ToString
            If CurrDr("Cn_Canc").ToString = "Y" Then CancCnt = CancCnt + 1
            MaxNo = CurrDr("Vchrno").ToString
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()
        strData = "Credit Note" & "," & "SRA " & MinNo & "," & "SRA " & MaxNo & "," & xState & "," & cnt1.ToString & "," & CancCnt.ToString
        oWrite.WriteLine(strData)

        cnt1 = 0
        CancCnt = 0
        MinNo = ""
        MaxNo = ""
        '7
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Bill_Sufix='SR' ORDER BY VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            If cnt1 = 0 Then MinNo = CurrDr("Vchrno").ToString
            If CurrDr("Cn_Canc").ToString = "Y" Then CancCnt = CancCnt + 1
            MaxNo = CurrDr("Vchrno").ToString
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()
        strData = "Credit Note" & "," & "SR " & MinNo & "," & "SR " & MaxNo & "," & xState & "," & cnt1.ToString & "," & CancCnt.ToString
        oWrite.WriteLine(strData)

        cnt1 = 0
        CancCnt = 0
        MinNo = ""
        MaxNo = ""
        '8
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Bill_Sufix='SRWS' ORDER BY VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            If cnt1 = 0 Then MinNo = CurrDr("Vchrno").ToString
            If CurrDr("Cn_Canc").ToString = "Y" Then CancCnt = CancCnt + 1
            MaxNo = CurrDr("Vchrno").ToString
            cnt1 = cnt1 + 1
        End While
        CurrDr.Close()
        strData = "Credit Note" & "," & "SRWS " & MinNo & "," & "SRWS " & MaxNo & "," & xState & "," & cnt1.ToString & "," & CancCnt.ToString
        oWrite.WriteLine(strData)

        ' Close flushes the buffered text to disk, so without it the CSV could be left short.
        oWrite.Close()
        oWrite.Dispose()

    End Sub
    ''' <summary>
    ''' Writes a heading block of company name, address, GSTIN, a blank line, title, date range,
    ''' section name and a two-line column heading. It then writes one line per non-cancelled
    ''' purchase invoice with a non-blank Pr_GstNo, ordered by date and then number, and ends with a
    ''' totals line.
    ''' </summary>
    Private Sub CalGSTR2()
        Dim strData As String
        Dim cnt As Integer
        cnt = 0

        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR2.csv"
        If System.IO.File.Exists(ApplPath & "\ExportedFile\" & TextFileName) = True Then
            System.IO.File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If
        Dim xFromDt As String
        Dim xToDt As String
        Dim xAcName As String
        Dim xInvValue As Double
        Dim xIgsT As Double
        Dim xCgsT As Double
        Dim xSgsT As Double
        Dim xTotVal As Double
        Dim xIgsT1 As Double
        Dim xCgsT1 As Double
        Dim xSgsT1 As Double
        Dim xTaxableValue1 As Double
        Dim xIGstTaxableAmt As Double
        Dim xSGstTaxableAmt As Double
        Dim xCGstTaxableAmt As Double
        Dim xTotT As Double
        Dim xTotVal1 As Double
        Dim xTotT1 As Double
        Dim oWrite As System.IO.StreamWriter
        oWrite = New System.IO.StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)


        strData = CompName
        oWrite.WriteLine(strData)
        strData = CompAddress
        oWrite.WriteLine(strData)
        strData = "GSTIN :" & CompGstNo
        oWrite.WriteLine(strData)
        strData = ""
        oWrite.WriteLine(strData)

        strData = "Purchase Register"
        oWrite.WriteLine(strData)

        ' The range dates in dd-Mon-yyyy form for the heading line.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        cMonth = ReturnMonthName(d2)
        cMonth = Mid(cMonth, 1, 3)
        xFromDt = d1 & "-" & cMonth & "-" & d3


        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        cMonth = ReturnMonthName(d2)
        cMonth = Mid(cMonth, 1, 3)
        xToDt = d1 & "-" & cMonth & "-" & d3

        strData = "From Date :" & xFromDt & " To Date :" & xToDt
        oWrite.WriteLine(strData)
        strData = "Vouchers of : B2B Invoices "
        oWrite.WriteLine(strData)

        strData = "Date,Particulars,GSTIN/UIN,Vch Type,Vch No.,Taxable,Integrated Tax,Central Tax,State Tax,Cess,Total Tax,Invoice"
        oWrite.WriteLine(strData)

        strData = ",,,,,Value,Amount,Amount,Amount,Amount,Amount,Amount"
        oWrite.WriteLine(strData)

        txtSubForm.Text = "B2B"
        'Calculating Total Records
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The count uses the same filter as the main query below, so the progress bar maximum
        ' equals the number of rows that will be read. A NULL count sets the maximum to 0.
        CurrCmd = New OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='PURCHASE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GstNo<>'' And Cn_Canc<>'Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        totRecs = IIf(Not IsDBNull(CurrDr("ID")), CurrDr("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0
        ' These running totals feed the closing line. xTotT, xTotT1 and xTotVal1 add up the IGST,
        ' CGST and SGST taxable amounts respectively.
        xTotVal = 0.0
        xIgsT1 = 0.0
        xCgsT1 = 0.0
        xSgsT1 = 0.0
        xTotVal = 0.0
        xIgsT1 = 0.0
        xCgsT1 = 0.0
        xSgsT1 = 0.0
        xTotT = 0.0
        xTotT1 = 0.0
        xTotVal1 = 0.0
        xTaxableValue1 = 0.0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        strSQL = "SELECT * FROM Cons_Party WHERE VType='PURCHASE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GstNo<>'' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            pGstNo = CurrDr("Pr_GstNo").ToString
            pGstNo = UCase(pGstNo)
            xVNo = CurrDr("VchrNo").ToString
            ' The voucher number is Invoice_Type followed by the last six characters of the
            ' trimmed VchrNo. For example, type "P" and VchrNo "12345678" give "P345678".
            xVNo = CurrDr("Invoice_Type").ToString & Strings.Right(Trim(xVNo), 6)
            ' The date is formatted as dd/MM/yyyy and then cut by position into day, month and
            ' year, with the month replaced by the first three characters of the name from
            ' ReturnMonthName. This gives the same dd-Mon-yyyy form as the heading.
            xVdt = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            d1 = Mid(xVdt, 1, 2)
            d2 = Mid(xVdt, 4, 2)
            d3 = Mid(xVdt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            xVdt = d1 & "-" & cMonth & "-" & d3


            xAcName = CurrDr("Pr_Name").ToString
            ' A name holding a comma or a quote is quoted, with inner quotes doubled, so it stays
            ' in one CSV field.
            If xAcName.IndexOfAny(New Char() {","c, """"c}) >= 0 Then xAcName = """" & xAcName.Replace("""", """""") & """"
            xInvValue = Val(CurrDr("Cn_Net").ToString)
            xState = CurrDr("State_Code").ToString & "-" & CurrDr("State_Name").ToString
            xRevChg = "N"
            xInvType = "Regular B2B"

            xCno = CurrDr("Cno").ToString
            TaxType = CurrDr("Cn_LC").ToString

            ' Val reads the leading numeric part of the text and returns 0 for blank text, so
            ' empty amount columns add nothing.
            xIgsT = Val(CurrDr("Cn_IgstAmt").ToString)
            xCgsT = Val(CurrDr("Cn_CgstAmt").ToString)
            xSgsT = Val(CurrDr("Cn_SgstAmt").ToString)

            xIGstTaxableAmt = Val(CurrDr("Cn_IgstTaxableAmt").ToString)
            xSGstTaxableAmt = Val(CurrDr("Cn_SgstTaxableAmt").ToString)
            xCGstTaxableAmt = Val(CurrDr("Cn_CgstTaxableAmt").ToString)
            ' The Taxable column is the IGST taxable amount plus the SGST taxable amount. An
            ' inter-state row of 1000 and 0 and an intra-state row of 0 and 1000 both give 1000.
            xTaxableValue = Str(xIGstTaxableAmt + xSGstTaxableAmt)

            ' Str gives non-negative numbers a leading space, so the numeric fields start with a
            ' blank. Cess is always written as 0, and Total Tax is IGST plus SGST plus CGST, so
            ' CGST 90 and SGST 90 give " 180".
            strData = xVdt & "," & xAcName & "," & pGstNo & "," & "PURCHASE GST" & "," & xVNo & "," & xTaxableValue & "," & Str(xIgsT) & "," & Str(xCgsT) & "," & Str(xSgsT) & "," & "0" & "," & Str(xIgsT + xSgsT + xCgsT) & "," & Str(xInvValue)
            oWrite.WriteLine(strData)

            ' Each total is rounded to two decimals after every addition, which keeps small
            ' floating-point remainders from building up over many rows.
            xTotVal = Math.Round(xTotVal + xInvValue, 2)
            xIgsT1 = Math.Round(xIgsT1 + xIgsT, 2)
            xCgsT1 = Math.Round(xCgsT1 + xCgsT, 2)
            xSgsT1 = Math.Round(xSgsT1 + xSgsT, 2)
            xTotT = Math.Round(xTotT + xIGstTaxableAmt, 2)
            xTotT1 = Math.Round(xTotT1 + xCGstTaxableAmt, 2)
            xTotVal1 = Math.Round(xTotVal1 + xSGstTaxableAmt, 2)
            xTaxableValue1 = Math.Round(xTaxableValue1 + (xIGstTaxableAmt + xSGstTaxableAmt), 2)
            cnt = cnt + 1
            ' Setting Value above Maximum throws an exception, and the empty Catch lets the loop
            ' carry on.
            Try
                ProgressBar1.Value = cnt
            Catch ex As Exception

            End Try
        End While
        CurrDr.Close()


        ' Five empty leading fields line the totals up under the Taxable column, and the total tax
        ' is worked out the same way as on each row.
        strData = "," & "," & "," & "," & "," & Str(xTaxableValue1) & "," & Str(xIgsT1) & "," & Str(xCgsT1) & "," & Str(xSgsT1) & "," & "0" & "," & Str(xIgsT1 + xSgsT1 + xCgsT1) & "," & Str(xTotVal)
        oWrite.WriteLine(strData)


        oWrite.Close()
        oWrite.Dispose()
        MsgBox("GSTR 2 Files Created ! You can find the file " & strFileName)

    End Sub

    ''' <summary>
    ''' Validates the two date boxes, stores the parsed dates in the pickers and in dFromDate and
    ''' dToDate, builds the SQL date strings, and then recalculates each non-cancelled sale row in
    ''' the range.
    ''' </summary>
    Private Sub UpdateGSTAmounts()
        i = 0

        ' The length is compared after converting "10", so any text that is not exactly ten
        ' characters is rejected. The characters themselves are not checked.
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

        ' The text is taken as characters 1-2 for the day, 4-5 for the month and 7-10 for the
        ' year. When SysDateFormate is "A", day and month are swapped before DateValue parses the
        ' text.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)

        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        'To Date
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)

        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        ' SQL Server databases get quoted MM/dd/yyyy literals. Other databases get
        ' DateValue('...') around the date in its default text form, and the database engine
        ' parses it.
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

        'Calculating Total Records
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The progress maximum comes from Item_Trn, while the rows below are read from
        ' Tax_Calculator, and the bar moves forward only after each successful update.
        CurrCmd = New OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Item_Trn WHERE VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        totRecs = IIf(Not IsDBNull(CurrDr("ID")), CurrDr("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0
        txtSubForm.Text = "Calculating..."
        strSQL = "SELECT * FROM Tax_Calculator WHERE Tr_Canc<>'Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And VType='SALE INVOICE' ORDER BY VchrDt,VchrNo"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        dr1 = CurrCmd.ExecuteReader
        Dim xCAmt As Double
        Dim TaxAmt As Double
        Dim xDis As Double
        Dim xDis1 As Double
        Dim xDisR As Double
        Dim TrQty As Double
        Dim xSP As Double
        Dim xIGST As Double
        Dim DAP As String
        Dim xVType As String
        Dim BRecN As Integer
        Dim xVNum As String
        Dim xDisP As Double
        Dim TrDate As String
        Do While dr1.Read
            xVType = dr1.Item("VType").ToString
            BRecN = dr1.Item("RecNos").ToString
            BType = dr1.Item("Bill_type").ToString
            xVNum = dr1.Item("VchrNo").ToString


            BType = dr1.Item("Bill_Type").ToString
            TrDate = dr1.Item("VchrDt")


            ' Quantity is received plus issued quantity. Bills of type RET use Tr_Uiss instead.
            TrQty = Val(dr1.Item("Tr_Qrec").ToString) + Val(dr1.Item("Tr_Qiss").ToString)
            Free = Val(dr1.Item("Tr_RecFree").ToString) + Val(dr1.Item("Tr_IssFree").ToString)

            If BType = "RET" Then
                TrQty = Val(dr1.Item("Tr_Uiss").ToString)
            End If

            ' The price comes from Tr_SP for sale invoices and from Tr_TrdCP for any other VType.
            If xVType = "SALE INVOICE" Then
                xSP = Val(dr1.Item("Tr_SP").ToString)
            Else
                xSP = Val(dr1.Item("Tr_TrdCP").ToString)
            End If


            xDis = Val(dr1.Item("Tr_Dis").ToString)
            xDis1 = Val(dr1.Item("Tr_Dis1").ToString)
            DAP = dr1.Item("Dis2AP").ToString
            xIGST = Val(dr1.Item("Tr_IGST").ToString)

            ' Each half-rate is half of the IGST rate, so 18 gives 9 and 9.
            xSgstPer = Math.Round(xIGST / 2, 2)
            xCgstPer = Math.Round(xIGST / 2, 2)

            ' RET prices include tax. The discount comes off first and the tax is then taken out.
            ' Example: price 118, no discount, 18% gives 118*100/118 = 100 per unit, times the
            ' quantity.
            If BType = "RET" Then
                xDisR = Math.Round(xSP * xDis / 100, 4)
                xDisP = Math.Round(xSP - xDisR, 4)
                xSp0 = Math.Round((xDisP * 100) / (xIGST + 100), 4)
                xGross = xSp0 * TrQty
            Else
                ' Example: price 100, quantity 10 gives 1000, and a 10% discount leaves 900. With
                ' DAP "P" and a second discount of 5, 45 comes off and leaves 855. Otherwise a
                ' second discount of 2 per unit takes off 20 and leaves 880.
                xGross = xSP * TrQty
                xDisR = Math.Round(xGross * xDis / 100, 4)
                xGross = xGross - xDisR
                If DAP = "P" Then
                    xDis1 = Math.Round(xGross * xDis1 / 100, 2)
                Else
                    xDis1 = Math.Round(xDis1 * TrQty, 2)
                End If
                xGross = xGross - xDis1
                TotDis = xDisR + xDis1
                xSp0 = Rate
            End If
            xCAmt = Math.Round(xGross, 2)
            ' Example: 855 at 18% gives a TaxAmt of 153.9.
            TaxAmt = Math.Round(xCAmt * xIGST / 100, 2)


            Try
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' The Item_Trn row whose Recnos matches this row's RecNos receives the rounded
                ' amounts. A failing update goes to the empty Catch, the row is skipped, and the
                ' progress bar does not move.
                CurrCmd = New OleDb.OleDbCommand("UPDATE Item_Trn SET Tr_TaxableAmt=" & xCAmt & ",Tr_TaxAmt=" & TaxAmt & " WHERE Recnos=" & BRecN & " ", CurrConn)
                CurrCmd.ExecuteNonQuery()
                ProgressBar1.Value = ProgressBar1.Value + 1
            Catch ex As Exception

            End Try
        Loop
        dr1.Close()
        MsgBox("Calculation Done")
    End Sub

    ''' <summary>
    ''' The Calculate button runs the recalculation, which also sets the date range strings that the
    ''' exports use.
    ''' </summary>
    Private Sub btnCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCal.Click
        UpdateGSTAmounts()
    End Sub
End Class
