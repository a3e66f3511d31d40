' Fills the "b2b" sheet of the workbook at strFileName with one row per tax rate per sale invoice
' in the date range, counting only invoices that have a party GST number and are not marked
' cancelled. CalB2B reads invoice headers from Cons_Party and, for each invoice, reads its tax
' lines from Tax_Calculator. It sorts each line's taxable value and tax into rate buckets, first
' per line (x… variables), then per invoice (t… variables). It then writes one sheet row for every
' nonzero bucket. The Excel objects, CurrConn/CurrCmd/CurrDr, the row cursor i and
' FromDateString/ToDateString are non-local variables that must be usable before the call.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    Private Sub CalB2B()
        ' Counts invoices processed so far and drives the progress bar. It is separate from i,
        ' which counts sheet rows, because one invoice can produce several rows.
        Dim aa1 As Integer = 0
        Call KillExcelProcess()
        ' Output starts at sheet row 5, so rows 1 to 4 of the template are left as they are.
        i = 5
        Dim sGSTNo As String = ""
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("b2b")
        ' Calculation is switched to manual, for the application and for this sheet, during the
        ' bulk cell writes. Otherwise each assignment could trigger a recalculation. Both settings
        ' are restored just before the save.
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False
        txtSubForm.Text = "B2B"
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' FromDateString and ToDateString are spliced straight into the SQL text. They must
        ' already be complete date literals in the syntax the OleDb provider expects. The WHERE
        ' clause must stay identical to the one in strSQL, or the progress bar maximum will not
        ' match the rows read.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='SALE INVOICE' " & _
           " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GstNo<>'' And Cn_Canc<>'Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        CurrDr.Read()
        ' On an empty result set COUNT(*) returns 0, so the bar gets a range of 0..0 and the main
        ' loop never runs.
        totRecs = IIf(Not IsDBNull(CurrDr.Item("ID")), CurrDr.Item("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If Not CurrDr.IsClosed Then CurrDr.Close()
        ProgressBar1.Value = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Rows come back ordered by date and then voucher number, so the sheet rows appear in that
        ' order.
        strSQL = "SELECT * FROM Cons_Party WHERE VType='SALE INVOICE' " & _
           " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GstNo<>'' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        ' Each pass handles one invoice header. It resets that invoice's rate totals, sums its tax
        ' lines, and emits up to nine rows.
        Do While CurrDr.Read
            pGstNo = CurrDr.Item("Pr_GstNo").ToString
            xPrName = CurrDr.Item("Pr_Name").ToString
            ' The GST number is upper-cased before it is written to column 1.
            pGstNo = UCase(pGstNo)
            xVNo = CurrDr.Item("VchrNo").ToString
            xContNo = CurrDr.Item("Cno").ToString
            If xVNo = "4708" Then
                MsgBox("Wait..")
            End If
            ' The invoice number written out is Bill_Series followed by the last six characters of
            ' the trimmed VchrNo. For example, series "A" with VchrNo "00012345" gives "A012345".
            ' A VchrNo of six characters or fewer is kept whole.
            xVNo = CurrDr.Item("Bill_Series") + Microsoft.VisualBasic.Right(Trim(xVNo) & "", 6)
            ' The date is first formatted as dd/MM/yyyy so that day, month and year sit at fixed
            ' positions 1, 4 and 7. These pieces are then rebuilt as day-Mon-year, using the first
            ' three characters of whatever ReturnMonthName returns for the month digits.
            xVdt = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            d1 = Mid(xVdt, 1, 2)
            d2 = Mid(xVdt, 4, 2)
            d3 = Mid(xVdt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            xVdt = d1 + "-" & cMonth & "-" & d3
            ' Val yields 0 when Cn_Net is empty or non-numeric, so such an invoice is written with
            ' an invoice value of 0 rather than failing.
            xInvAmt = Val(CurrDr.Item("Cn_Net").ToString)
            xState = CurrDr.Item("State_Code").ToString & "-" & CurrDr.Item("State_Name").ToString
            xRevChg = "N"
            xInvType = "Regular B2B"
            xCno = CurrDr.Item("Cno").ToString
            ' Cn_LC selects the split below. The value "L" puts each line's amounts into both SGST
            ' and CGST buckets with the tax halved. Any other value puts them into IGST buckets
            ' whole.
            TaxType = CurrDr.Item("Cn_LC").ToString
            ' These per-invoice totals must be zeroed here. Otherwise amounts from the previous
            ' invoice would be added into this invoice's rows.
            tIGSTAmt0 = 0
            tIGSTAmt01 = 0
            tIgstAmt_25 = 0
            tIgstAmt3 = 0
            tIGSTAmt5 = 0
            tIGSTAmt12 = 0
            tIGSTAmt18 = 0
            tIGSTAmt28 = 0
            tIGSTTax5 = 0
            tIGSTTax12 = 0
            tIGSTTax18 = 0
            tIGSTTax28 = 0
            tSGSTAmt0 = 0
            tSGSTAmt_25 = 0
            tSGSTAmt3 = 0
            tSGSTAmt5 = 0
            tSGSTAmt12 = 0
            tSGSTAmt18 = 0
            tSGSTAmt28 = 0
            tSGSTTax5 = 0
            tSGSTTax12 = 0
            tSGSTTax18 = 0
            tSGSTTax28 = 0
            tCGSTAmt0 = 0
            tCGSTAmt_25 = 0
            tCGSTAmt3 = 0
            tCGSTAmt5 = 0
            tCGSTAmt12 = 0
            tCGSTAmt18 = 0
            tCGSTAmt28 = 0
            tCGSTTax5 = 0
            tCGSTTax12 = 0
            tCGSTTax18 = 0
            tCGSTTax28 = 0
            ' The OleDb provider binds "?" placeholders by position, so the "@Cno" name on the
            ' parameter is not used for matching. Only lines with a nonzero Tr_IGST rate are read,
            ' so a 0 rate rarely reaches the buckets below.
            CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? And Tr_IGST<>0 And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader
            Do While dr1.Read
                ' The per-line buckets are cleared before each line so that only the bucket
                ' matching this line's rate carries an amount into the running totals.
                xIGSTAmt0 = 0
                xIGSTAmt01 = 0
                xIgstAmt_25 = 0
                xIgstAmt3 = 0
                xIGSTAmt5 = 0
                xIGSTAmt12 = 0
                xIGSTAmt18 = 0
                xIGSTAmt28 = 0
                xIGSTTax5 = 0
                xIGSTTax12 = 0
                xIGSTTax18 = 0
                xIGSTTax28 = 0
                xSGSTAmt0 = 0
                xSGSTAmt_25 = 0
                xSGSTAmt3 = 0
                xSGSTAmt5 = 0
                xSGSTAmt12 = 0
                xSGSTAmt18 = 0
                xSGSTAmt28 = 0
                xSGSTTax5 = 0
                xSGSTTax12 = 0
                xSGSTTax18 = 0
                xSGSTTax28 = 0
                xCGSTAmt0 = 0
                xCGSTAmt_25 = 0
                xCGSTAmt3 = 0
                xCGSTAmt5 = 0
                xCGSTAmt12 = 0
                xCGSTAmt18 = 0
                xCGSTAmt28 = 0
                xCGSTTax5 = 0
                xCGSTTax12 = 0
                xCGSTTax18 = 0
                xCGSTTax28 = 0
                ' Taxable value and tax are read through Val and rounded to two decimals before
                ' being placed in a bucket.
                xTaxable = Val(dr1!Tr_TaxableAmt.ToString)
                xTaxable = Math.Round(xTaxable, 2)
                xTax = Val(dr1!Tr_TaxAmt.ToString)
                xTax = Math.Round(xTax, 2)
                xIgstPer = Val(dr1!Tr_Igst.ToString)
                xSgstPer = Math.Round((xIgstPer / 2), 2)
                xCgstPer = Math.Round((xIgstPer / 2), 2)
                ' Rates are matched by exact Double equality against a fixed set. In this branch
                ' the set is 0, 0.25, 3, 5, 12, 18 and 28. A line at any other rate contributes
                ' nothing to any row. For example, taxable 200 with tax 36 at rate 18 sets SGST
                ' and CGST taxable to 200 each, and SGST and CGST tax to 18 each.
                If TaxType = "L" Then
                    If xIgstPer = 0 Then
                        xSGSTAmt0 = xTaxable
                        xCGSTAmt0 = xTaxable
                    End If
                    If xIgstPer = 0.25 Then
                        xSGSTAmt_25 = xTaxable
                        xCGSTAmt_25 = xTaxable
                        xSGSTTax_25 = Math.Round((xTax / 2), 2)
                        xCGSTTax_25 = Math.Round((xTax / 2), 2)
                    End If
                    If xIgstPer = 3 Then
                        xSGSTAmt3 = xTaxable
                        xCGSTAmt3 = xTaxable
                        xSGSTTax3 = Math.Round((xTax / 2), 2)
                        xCGSTTax3 = Math.Round((xTax / 2), 2)
                    End If
                    If xIgstPer = 5 Then
                        xSGSTAmt5 = xTaxable
                        xCGSTAmt5 = xTaxable
                        xSGSTTax5 = Math.Round((xTax / 2), 2)
                        xCGSTTax5 = Math.Round((xTax / 2), 2)
                    End If
                    If xIgstPer = 12 Then
                        xSGSTAmt12 = xTaxable
                        xCGSTAmt12 = xTaxable
                        xSGSTTax12 = Math.Round((xTax / 2), 2)
                        xCGSTTax12 = Math.Round((xTax / 2), 2)
                    End If
                    If xIgstPer = 18 Then
                        xSGSTAmt18 = xTaxable
                        xCGSTAmt18 = xTaxable
                        xSGSTTax18 = Math.Round((xTax / 2), 2)
                        xCGSTTax18 = Math.Round((xTax / 2), 2)
                    End If
                    If xIgstPer = 28 Then
                        xSGSTAmt28 = xTaxable
                        xCGSTAmt28 = xTaxable
                        xSGSTTax28 = Math.Round((xTax / 2), 2)
                        xCGSTTax28 = Math.Round((xTax / 2), 2)
                    End If
                Else
                    ' In this branch each line's full taxable value and tax go into one IGST
                    ' bucket. Rate 0.1 is matched only here, so it has no SGST/CGST counterpart.
                    If xIgstPer = 0 Then xIGSTAmt0 = xTaxable
                    If xIgstPer = 0.1 Then
                        xIGSTAmt01 = xTaxable
                        xIGSTTax01 = xTax
                    End If
                    If xIgstPer = 0.25 Then
                        xIgstAmt_25 = xTaxable
                        xIgstTax_25 = xTax
                    End If
                    If xIgstPer = 3 Then
                        xIgstAmt3 = xTaxable
                        xIgstTax3 = xTax
                    End If
                    If xIgstPer = 5 Then
                        xIGSTAmt5 = xTaxable
                        xIGSTTax5 = xTax
                    End If
                    If xIgstPer = 12 Then
                        xIGSTAmt12 = xTaxable
                        xIGSTTax12 = xTax
                    End If
                    If xIgstPer = 18 Then
                        xIGSTAmt18 = xTaxable
                        xIGSTTax18 = xTax
                    End If
                    If xIgstPer = 28 Then
                        xIGSTAmt28 = xTaxable
                        xIGSTTax28 = xTax
                    End If
                End If
                ' The line amounts are added into the invoice totals, rounding to two decimals
                ' after each addition. A bucket whose rate did not match stays at 0.
                tIGSTAmt0 = Math.Round(tIGSTAmt0 + xIGSTAmt0, 2)
                tIGSTAmt01 = Math.Round(tIGSTAmt01 + xIGSTAmt01, 2)
                tIgstAmt_25 = Math.Round(tIgstAmt_25 + xIgstAmt_25, 2)
                tIgstTax_25 = Math.Round(tIgstTax_25 + xIgstTax_25, 2)
                tIgstAmt3 = Math.Round(tIgstAmt3 + xIgstAmt3, 2)
                tIgstTax3 = Math.Round(tIgstTax3 + xIgstTax3, 2)
                tIGSTAmt5 = Math.Round(tIGSTAmt5 + xIGSTAmt5, 2)
                tIGSTTax5 = Math.Round(tIGSTTax5 + xIGSTTax5, 2)
                tIGSTAmt12 = Math.Round(tIGSTAmt12 + xIGSTAmt12, 2)
                tIGSTTax12 = Math.Round(tIGSTTax12 + xIGSTTax12, 2)
                tIGSTAmt18 = Math.Round(tIGSTAmt18 + xIGSTAmt18, 2)
                tIGSTTax18 = Math.Round(tIGSTTax18 + xIGSTTax18, 2)
                tIGSTAmt28 = Math.Round(tIGSTAmt28 + xIGSTAmt28, 2)
                tIGSTTax28 = Math.Round(tIGSTTax28 + xIGSTTax28, 2)
                tSGSTAmt0 = Math.Round(tSGSTAmt0 + xSGSTAmt0, 2)
                tSGSTAmt_25 = Math.Round(tSGSTAmt_25 + xSGSTAmt_25, 2)
                tSGSTTax_25 = Math.Round(tSGSTTax_25 + xSGSTTax_25, 2)
                tSGSTAmt3 = Math.Round(tSGSTAmt3 + xSGSTAmt3, 2)
                tSGSTTax3 = Math.Round(tSGSTTax3 + xSGSTTax3, 2)
                tSGSTAmt5 = Math.Round(tSGSTAmt5 + xSGSTAmt5, 2)
                tSGSTTax5 = Math.Round(tSGSTTax5 + xSGSTTax5, 2)
                tSGSTAmt12 = Math.Round(tSGSTAmt12 + xSGSTAmt12, 2)
                tSGSTTax12 = Math.Round(tSGSTTax12 + xSGSTTax12, 2)
                tSGSTAmt18 = Math.Round(tSGSTAmt18 + xSGSTAmt18, 2)
                tSGSTTax18 = Math.Round(tSGSTTax18 + xSGSTTax18, 2)
                tSGSTAmt28 = Math.Round(tSGSTAmt28 + xSGSTAmt28, 2)
                tSGSTTax28 = Math.Round(tSGSTTax28 + xSGSTTax28, 2)
                tCGSTAmt0 = Math.Round(tCGSTAmt0 + xCGSTAmt0, 2)
                tCGSTAmt_25 = Math.Round(tCGSTAmt_25 + xCGSTAmt_25, 2)
                tCGSTTax_25 = Math.Round(tCGSTTax_25 + xCGSTTax_25, 2)
                tCGSTAmt3 = Math.Round(tCGSTAmt3 + xCGSTAmt3, 2)
                tCGSTTax3 = Math.Round(tCGSTTax3 + xCGSTTax3, 2)
                tCGSTAmt5 = Math.Round(tCGSTAmt5 + xCGSTAmt5, 2)
                tCGSTTax5 = Math.Round(tCGSTTax5 + xCGSTTax5, 2)
                tCGSTAmt12 = Math.Round(tCGSTAmt12 + xCGSTAmt12, 2)
                tCGSTTax12 = Math.Round(tCGSTTax12 + xCGSTTax12, 2)
                tCGSTAmt18 = Math.Round(tCGSTAmt18 + xCGSTAmt18, 2)
                tCGSTTax18 = Math.Round(tCGSTTax18 + xCGSTTax18, 2)
                tCGSTAmt28 = Math.Round(tCGSTAmt28 + xCGSTAmt28, 2)
                tCGSTTax28 = Math.Round(tCGSTTax28 + xCGSTTax28, 2)
            Loop
            dr1.Close()
            ' One row is written per rate whose combined taxable value is nonzero. Its taxable
            ' value is the SGST bucket plus the IGST bucket. The CGST bucket repeats the SGST
            ' taxable amount, so adding it would count the value twice. For example, a local
            ' invoice with 1000 at 18% has tSGSTAmt18 = 1000, tCGSTAmt18 = 1000 and tIGSTAmt18 =
            ' 0, so it writes 1000.
            If (tIGSTAmt0 + tSGSTAmt0 <> 0) Then
                ' Str puts a leading space before non-negative numbers, so column 12 receives text
                ' such as " 1000" rather than a number.
                xTaxableValue = Str(tSGSTAmt0 + tIGSTAmt0)
                ' Columns 1 to 7 repeat the invoice header on every rate row of the same invoice.
                ' Columns 8 and 10 are not written. Column 11 holds the rate as text, column 12
                ' the taxable value, and column 13 a fixed "0".
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = xInvType
                xlWorkSheet.Cells(i, 11).Value = "0"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                ' The row cursor advances only when a row is written, so an invoice with no
                ' matched rate leaves no gap in the sheet.
                i = i + 1
            End If
            ' The 0.1 rate row differs from the others only in its column 9 text, which is "Deemed
            ' Exp" instead of xInvType. It takes its value from the IGST bucket alone, since no
            ' SGST bucket exists for that rate.
            If (tIGSTAmt01 <> 0) Then
                xTaxableValue = Str(tIGSTAmt01)
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = "Deemed Exp"
                xlWorkSheet.Cells(i, 11).Value = "0.1"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                i = i + 1
            End If
            If (tIgstAmt_25 + tSGSTAmt_25 <> 0) Then
                xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = xInvType
                ' The rate is written as the text ".25", unlike the other rate rows, which use
                ' whole numbers.
                xlWorkSheet.Cells(i, 11).Value = ".25"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                i = i + 1
            End If
            If (tIgstAmt3 + tSGSTAmt3 <> 0) Then
                xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = xInvType
                xlWorkSheet.Cells(i, 11).Value = "3"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                i = i + 1
            End If
            If (tIGSTAmt5 + tSGSTAmt5 <> 0) Then
                xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = xInvType
                xlWorkSheet.Cells(i, 11).Value = "5"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                i = i + 1
            End If
            If (tIGSTAmt12 + tSGSTAmt12 <> 0) Then
                xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = xInvType
                xlWorkSheet.Cells(i, 11).Value = "12"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                i = i + 1
            End If
            If (tIGSTAmt18 + tSGSTAmt18 <> 0) Then
                xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = xInvType
                xlWorkSheet.Cells(i, 11).Value = "18"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                i = i + 1
            End If
            If (tIGSTAmt28 + tSGSTAmt28 <> 0) Then
                xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = xPrName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = xInvAmt
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = xRevChg
                xlWorkSheet.Cells(i, 9).Value = xInvType
                xlWorkSheet.Cells(i, 11).Value = "28"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "0"
                i = i + 1
            End If
            ' ProgressBar.Value throws when the value passes Maximum, which happens if more rows
            ' are read than the earlier count returned. The empty Catch lets the export continue
            ' in that case.
            aa1 = aa1 + 1
            Try
                ProgressBar1.Value = aa1
            Catch ex As Exception
            End Try
        Loop
        CurrDr.Close()
        ' Calculation is turned back on before the save, so that formulas in the workbook are
        ' recomputed with the new cells.
        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        ' The workbook is saved in place at strFileName and closed before Excel is quit. The three
        ' COM objects are then passed to releaseObject, after Quit has run.
        xlWorkBook.Save()
        xlWorkBook.Close()
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Sub
End Class
