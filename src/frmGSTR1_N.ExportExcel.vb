' Fills the "exp" worksheet of an existing Excel workbook with rows built from sale invoices in
' the selected date range whose Cn_Lc is 'I' and that are not cancelled. CalExport first counts
' the matching invoices to size the progress bar, then reads them in date and number order. An
' invoice with tax on its header is split by its Tax_Calculator lines into rate buckets, and each
' nonzero bucket becomes one sheet row; an invoice without tax becomes a single zero-rate row
' carrying its net amount. Most state lives in form-level fields rather than locals: the
' connection, command and readers, the row cursor i, the Excel objects and the date strings. Excel
' is closed and released in a Finally block, even when the export fails part way.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the rows in one pass over the invoice reader, then saves the workbook in place at
    ''' strFileName; nothing is returned, and a failure leaves the workbook unsaved.
    ''' </summary>
    Private Sub CalExport()
        Dim Cnt As Integer
        Dim xIgstAmt As Double = 0
        Cnt = 0
        ' Runs before a new Excel instance is created, so a leftover Excel process does not hold
        ' the workbook open when it is opened below.
        KillExcelProcess()
        ' i is the sheet row cursor. Writing starts at row 5, so rows 1 to 4 are left as the file
        ' has them, and every row written moves i down by one.
        i = 5
        xlApp = New Excel.Application
        xlWorkBook = Nothing
        xlWorkSheet = Nothing
        Try
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("exp")
        ' Manual calculation is set here so Excel does not recalculate after every cell write in
        ' the loop. It is switched back to automatic just before the save.
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False
        txtSubForm.Text = "Export"

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Lc='I' And Cn_Canc<>'Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        ' A null count falls back to 0, which gives the progress bar a maximum of 0.
        totRecs = IIf(Not IsDBNull(CurrDr.Item("ID")), CurrDr.Item("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Cons_Party WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Lc='I' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            pGstNo = CurrDr.Item("Pr_GstNo").ToString
            pGstNo = UCase(pGstNo)
            xVNo = CurrDr.Item("VchrNo").ToString
            ' The exported invoice number is the Invoice_Type text followed by the last six
            ' characters of the trimmed VchrNo. A VchrNo shorter than six characters is used
            ' whole.
            xVNo = CurrDr.Item("Invoice_Type").ToString & Strings.Right(Trim(xVNo), 6)
            xVdt = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            xInvAmt = Val(CurrDr.Item("Cn_Net").ToString)
            xIgstAmt = Val(CurrDr.Item("Cn_Tax").ToString)
            xCno = CurrDr.Item("CNo").ToString
            TaxType = CurrDr.Item("Cn_LC").ToString
            If xIgstAmt > 0 Then xInvType = "WPAY" Else xInvType = "WOPAY"
            xCno = CurrDr.Item("CNo").ToString
            d1 = Mid(xVdt, 1, 2)
            d2 = Mid(xVdt, 4, 2)
            d3 = Mid(xVdt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            xVdt = d1 & "-" & cMonth & "-" & d3
            If xIgstAmt > 0 Then
                ' The t... totals are fields that carry over from the previous invoice, so they
                ' are cleared before this invoice's tax lines are added up.
                tIGSTAmt0 = 0 : tIgstAmt_25 = 0 : tIgstAmt3 = 0 : tIGSTAmt5 = 0 : tIGSTAmt12 = 0 : tIGSTAmt18 = 0 : tIGSTAmt28 = 0 : tIGSTTax5 = 0 : tIGSTTax12 = 0 : tIGSTTax18 = 0 : tIGSTTax28 = 0
                tSGSTAmt0 = 0 : tSGSTAmt_25 = 0 : tSGSTAmt3 = 0 : tSGSTAmt5 = 0 : tSGSTAmt12 = 0 : tSGSTAmt18 = 0 : tSGSTAmt28 = 0 : tSGSTTax5 = 0 : tSGSTTax12 = 0 : tSGSTTax18 = 0 : tSGSTTax28 = 0
                tCGSTAmt0 = 0 : tCGSTAmt_25 = 0 : tCGSTAmt3 = 0 : tCGSTAmt5 = 0 : tCGSTAmt12 = 0 : tCGSTAmt18 = 0 : tCGSTAmt28 = 0 : tCGSTTax5 = 0 : tCGSTTax12 = 0 : tCGSTTax18 = 0 : tCGSTTax28 = 0
                ' The invoice's CNo is passed as a parameter. Each non-cancelled Tax_Calculator
                ' row for it adds to one rate bucket.
                CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? And Tr_Canc<>'Y' ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Cno", xCno)
                dr1 = CurrCmd.ExecuteReader
                Do While dr1.Read
                    ' The x... per-line values are cleared on every tax line, so a bucket filled
                    ' by the previous line is not added a second time.
                    xIGSTAmt0 = 0 : xIgstAmt_25 = 0 : xIgstAmt3 = 0 : xIGSTAmt5 = 0 : xIGSTAmt12 = 0 : xIGSTAmt18 = 0 : xIGSTAmt28 = 0 : xIGSTTax5 = 0 : xIGSTTax12 = 0 : xIGSTTax18 = 0 : xIGSTTax28 = 0
                    xSGSTAmt0 = 0 : xSGSTAmt_25 = 0 : xSGSTAmt3 = 0 : xSGSTAmt5 = 0 : xSGSTAmt12 = 0 : xSGSTAmt18 = 0 : xSGSTAmt28 = 0 : xSGSTTax5 = 0 : xSGSTTax12 = 0 : xSGSTTax18 = 0 : xSGSTTax28 = 0
                    xCGSTAmt0 = 0 : xCGSTAmt_25 = 0 : xCGSTAmt3 = 0 : xCGSTAmt5 = 0 : xCGSTAmt12 = 0 : xCGSTAmt18 = 0 : xCGSTAmt28 = 0 : xCGSTTax5 = 0 : xCGSTTax12 = 0 : xCGSTTax18 = 0 : xCGSTTax28 = 0
                    xTaxable = Math.Round(Val(dr1.Item("Tr_TaxableAmt").ToString()), 2)
                    xIgstAmt = Math.Round(Val(dr1.Item("Tr_TaxAmt").ToString()), 2)
                    xIgstPer = Val(dr1.Item("Tr_Igst").ToString)
                    xSgstPer = Math.Round(xIgstPer / 2, 2)
                    xCgstPer = Math.Round(xIgstPer / 2, 2)
                    If TaxType = "L" Then
                        If xIgstPer = 0 Then xSGSTAmt0 = xTaxable : xCGSTAmt0 = xTaxable
                        If xIgstPer = 0.25 Then xSGSTAmt_25 = xTaxable : xCGSTAmt_25 = xTaxable : xSGSTAmt_25 = Math.Round(xIgstAmt / 2, 2) : xCGSTAmt_25 = Math.Round(xIgstAmt / 2, 2)
                        If xIgstPer = 3 Then xSGSTAmt3 = xTaxable : xCGSTAmt3 = xTaxable : xSGSTAmt3 = Math.Round(xIgstAmt / 2, 2) : xCGSTAmt3 = Math.Round(xIgstAmt / 2, 2)
                        If xIgstPer = 5 Then xSGSTAmt5 = xTaxable : xCGSTAmt5 = xTaxable : xSGSTTax5 = Math.Round(xIgstAmt / 2, 2) : xCGSTAmt5 = Math.Round(xIgstAmt / 2, 2)
                        If xIgstPer = 12 Then xSGSTAmt12 = xTaxable : xCGSTAmt12 = xTaxable : xSGSTTax12 = Math.Round(xIgstAmt / 2, 2) : xCGSTTax12 = Math.Round(xIgstAmt / 2, 2)
                        If xIgstPer = 18 Then xSGSTAmt18 = xTaxable : xCGSTAmt18 = xTaxable : xSGSTTax18 = Math.Round(xIgstAmt / 2, 2) : xCGSTTax18 = Math.Round(xIgstAmt / 2, 2)
                        If xIgstPer = 28 Then xSGSTAmt28 = xTaxable : xCGSTAmt28 = xTaxable : xSGSTTax28 = Math.Round(xIgstAmt / 2, 2) : xCGSTTax28 = Math.Round(xIgstAmt / 2, 2)
                    Else
                        ' Each line goes into the bucket whose rate equals Tr_Igst exactly. A line
                        ' with a rate outside 0, 0.25, 3, 5, 12, 18 and 28 adds to no bucket and
                        ' does not reach the sheet. For example, a line with a taxable amount of
                        ' 1000 at rate 18 sets xIGSTAmt18 to 1000 and xIGSTTax18 to that line's
                        ' tax.
                        If xIgstPer = 0 Then xIGSTAmt0 = xTaxable
                        If xIgstPer = 0.25 Then xIgstAmt_25 = xTaxable : xIgstTax_25 = xIgstAmt
                        If xIgstPer = 3 Then xIgstAmt3 = xTaxable : xIgstTax3 = xIgstAmt
                        If xIgstPer = 5 Then xIGSTAmt5 = xTaxable : xIGSTTax5 = xIgstAmt
                        If xIgstPer = 12 Then xIGSTAmt12 = xTaxable : xIGSTTax12 = xIgstAmt
                        If xIgstPer = 18 Then xIGSTAmt18 = xTaxable : xIGSTTax18 = xIgstAmt
                        If xIgstPer = 28 Then xIGSTAmt28 = xTaxable : xIGSTTax28 = xIgstAmt
                    End If

                    ' The running totals are rounded to two decimals after each addition. For
                    ' example, lines of 100.005 and 200 at the same rate give 300.01 rather than a
                    ' longer fraction.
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
                Loop
                ' The line reader is closed before CurrDr.Read runs again, because both readers
                ' share CurrConn.
                dr1.Close()
                ' Each rate block writes one row only when its taxable total is nonzero, so an
                ' invoice with lines at 5 and 18 gives two rows. The invoice number, date and full
                ' invoice value are repeated on each row, column 8 holds the rate as text, and
                ' column 9 holds the taxable total for that rate.
                If tIGSTAmt0 + tSGSTAmt0 <> 0 Then
                    ' The taxable value is the SGST bucket plus the IGST bucket for the same rate.
                    ' Str gives a leading space for non-negative numbers, so cells get text such
                    ' as " 1000" rather than a number.
                    xTaxableValue = Str(tSGSTAmt0 + tIGSTAmt0)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If

                If tIgstAmt_25 + tSGSTAmt_25 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = ".25"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If

                If tIgstAmt3 + tSGSTAmt3 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = "3"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If

                If tIGSTAmt5 + tSGSTAmt5 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = "5"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If
                If tIGSTAmt12 + tSGSTAmt12 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = "12"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If

                If tIGSTAmt18 + tSGSTAmt18 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = "18"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If

                If tIGSTAmt28 + tSGSTAmt28 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = "28"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If
            Else
                ' An untaxed invoice gives one zero-rate row whose taxable value is the net amount
                ' Cn_Net. An invoice whose net amount is also zero writes nothing, but it still
                ' counts toward the progress bar.
                If xInvAmt <> 0 Then
                    xTaxableValue = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 1).Value = xInvType
                    xlWorkSheet.Cells(i, 2).Value = xVNo
                    xlWorkSheet.Cells(i, 3).Value = xVdt
                    xlWorkSheet.Cells(i, 4).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 5).Value = ""
                    xlWorkSheet.Cells(i, 6).Value = ""
                    xlWorkSheet.Cells(i, 7).Value = ""
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                    i = i + 1
                End If
            End If

            Cnt = Cnt + 1
            Try
                ProgressBar1.Value = Cnt
            Catch ex As Exception
            End Try

        Loop
        ' Calculation is restored before the save, so the workbook is stored with automatic
        ' calculation switched back on.
        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        xlWorkBook.Save()
        Finally
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            xlApp.Quit()
            releaseObject(xlApp)
            If xlWorkBook IsNot Nothing Then releaseObject(xlWorkBook)
            If xlWorkSheet IsNot Nothing Then releaseObject(xlWorkSheet)
        End Try
    End Sub
End Class
