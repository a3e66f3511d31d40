' Exports large unregistered-buyer sale invoices from the database into the "b2cl" sheet of the
' workbook named by strFileName, one spreadsheet row per invoice per tax rate. CalB2CL counts the
' matching invoices to size the progress bar, then reads them in date and number order. For each
' invoice it totals the taxable amounts per IGST rate from Tax_Calculator. It writes a row for
' each rate whose total is non-zero, then saves the workbook and quits Excel. It relies on
' form-level state it assigns or reads, such as the row cursor i, the Excel objects, CurrConn and
' the date-range strings.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    Private Sub CalB2CL()
        ' Counts invoices read so far, for the progress bar; it counts every row from the reader,
        ' whether or not it gets written.
        Dim xx As Integer = 0
        Call KillExcelProcess()
        ' Sheet rows start at 5, so rows above it are never written; i then moves down one row per
        ' written rate line.
        i = 5
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("b2cl")
        ' Recalculation is switched off for the whole write loop so that each cell write does not
        ' trigger a sheet recalculation; both switches are restored before saving.
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The count uses the same WHERE clause as the main query below, so the progress bar's
        ' Maximum matches the number of rows the loop will read. FromDateString and ToDateString
        ' are placed into the SQL text as they are, so they must already be in a literal form the
        ' provider accepts.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party " &
                "WHERE VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net>250000 And Cn_LC='C' And Pr_GstNo='' And Cn_Canc<>'Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        CurrDr.Read()
        ' A NULL count becomes 0, which leaves a progress bar with an empty range.
        totRecs = IIf(Not IsDBNull(CurrDr.Item("ID")), CurrDr.Item("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        ' The reader must be closed before the next ExecuteReader on the same connection.
        If Not CurrDr.IsClosed Then CurrDr.Close()
        ProgressBar1.Value = 0
        txtSubForm.Text = "B2C Large"

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Cons_Party " &
                "WHERE VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " &
                "And Cn_Net>250000 And Cn_LC='C' And Pr_GstNo='' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        ' Rows come ordered by date and then number, so sheet rows follow invoice order.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        Do While CurrDr.Read()
            pGstNo = CurrDr.Item("Pr_GstNo").ToString()
            pGstNo = UCase(pGstNo)
            xContNo = CurrDr.Item("Cno").ToString()
            xVNo = CurrDr.Item("VchrNo").ToString()                         'Invoice No
            ' The stored invoice number is replaced by Invoice_Type followed by the last six
            ' characters of the trimmed VchrNo. For example, type "S" and VchrNo " 00012345" give
            ' "S012345". A VchrNo shorter than six characters is kept whole.
            xVNo = CurrDr.Item("Invoice_Type").ToString() & Microsoft.VisualBasic.Right(Trim(xVNo), 6)
            xVdt = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")            'Invoice Date
            ' Only buyers whose GST number is shorter than 15 characters are exported, which
            ' matches the Pr_GstNo filter already applied in the query.
            If Len(pGstNo) < 15 Then
                ' xVdt is "dd/MM/yyyy" here, so the fixed positions 1, 4 and 7 pick out day, month
                ' and year. The month is turned into a name by ReturnMonthName and cut to three
                ' letters, which gives the "dd-Mon-yyyy" form.
                d1 = Mid(xVdt, 1, 2)
                d2 = Mid(xVdt, 4, 2)
                d3 = Mid(xVdt, 7, 4)
                cMonth = ReturnMonthName(d2)
                cMonth = Mid(cMonth, 1, 3)
                xVdt = d1 & "-" & cMonth & "-" & d3
                xInvAmt = Val(CurrDr.Item("Cn_Net").ToString())          'Inv Amount
                xState = CurrDr.Item("State_Code").ToString() & "-" & CurrDr.Item("State_Name").ToString()
                xRevChg = "N"                                           'Rev Charge
                xInvType = "Regular B2B"

                xCno = CurrDr.Item("Cno").ToString()
                ' The query only returns Cn_LC='C' rows, so TaxType is always "C" and the IGST
                ' branch below is always taken.
                TaxType = CurrDr.Item("Cn_LC").ToString()

                ' Per-invoice totals by rate must be reset here; otherwise a rate amount from the
                ' previous invoice would carry into this one's rows.
                tIGSTAmt0 = 0
                tIgstAmt_25 = 0         'Igst Tax 0.25%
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

                ' The "?" placeholder is bound by position under OleDb, so the "@Cno" name is only
                ' a label. Cancelled tax lines are left out of the totals.
                CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator " &
                    "WHERE Cno=? And Tr_Canc<>'Y' ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Cno", xCno)
                dr1 = CurrCmd.ExecuteReader()
                Do While dr1.Read()

                    ' Per-line rate amounts are cleared for each tax line so that a line only adds
                    ' to the bucket of its own rate.
                    xIGSTAmt0 = 0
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

                    ' Val on the text form returns 0 for empty or non-numeric values. Each value
                    ' is rounded to two decimals, so a stored rate such as 0.249 rounds to 0.25
                    ' and is bucketed there.
                    xTaxable = Math.Round(Val(dr1.Item("Tr_TaxableAmt").ToString()), 2)
                    xTax = Math.Round(Val(dr1.Item("Tr_TaxAmt").ToString()), 2)
                    xIgstPer = Math.Round(Val(dr1.Item("Tr_Igst").ToString()), 2)

                    'IGST
                    If TaxType = "C" Then
                        ' Exactly one bucket matches a given rate. A rate outside 0, 0.25, 3, 5,
                        ' 12, 18 and 28 adds nothing to any bucket and produces no sheet row.
                        If xIgstPer = 0.0 Then xIGSTAmt0 = xTaxable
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

                    ' Each running total is rounded to two decimals after every addition. For
                    ' example, lines of 1000.10 and 2000.25 at 18% give tIGSTAmt18 = 3000.35.
                    tIGSTAmt0 = Math.Round(tIGSTAmt0 + xIGSTAmt0, 2)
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
                Loop
                dr1.Close()

                'IGST 0
                If tIGSTAmt0 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt0)
                    ' The cell row is taken from i before the increment below, so rows fill
                    ' downward with no gaps.
                    xlWorkSheet.Cells(i, 1).Value = xVNo
                    xlWorkSheet.Cells(i, 2).Value = xVdt
                    xlWorkSheet.Cells(i, 3).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 4).Value = xState
                    xlWorkSheet.Cells(i, 6).Value = "0"
                    xlWorkSheet.Cells(i, 7).Value = xTaxableValue
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = ""
                    i = i + 1
                End If

                'IGST .25
                If tIgstAmt_25 <> 0 Then
                    xTaxableValue = Str(tIgstAmt_25)
                    xlWorkSheet.Cells(i, 1).Value = xVNo
                    xlWorkSheet.Cells(i, 2).Value = xVdt
                    xlWorkSheet.Cells(i, 3).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 4).Value = xState
                    xlWorkSheet.Cells(i, 6).Value = ".25"
                    xlWorkSheet.Cells(i, 7).Value = xTaxableValue
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = ""
                    i = i + 1
                End If

                'IGST 3
                If tIgstAmt3 <> 0 Then
                    xTaxableValue = Str(tIgstAmt3)
                    xlWorkSheet.Cells(i, 1).Value = xVNo
                    xlWorkSheet.Cells(i, 2).Value = xVdt
                    xlWorkSheet.Cells(i, 3).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 4).Value = xState
                    xlWorkSheet.Cells(i, 6).Value = "3"
                    xlWorkSheet.Cells(i, 7).Value = xTaxableValue
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = ""
                    i = i + 1
                End If

                'IGST 5
                If tIGSTAmt5 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt5)
                    xlWorkSheet.Cells(i, 1).Value = xVNo
                    xlWorkSheet.Cells(i, 2).Value = xVdt
                    xlWorkSheet.Cells(i, 3).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 4).Value = xState
                    xlWorkSheet.Cells(i, 6).Value = "5"
                    xlWorkSheet.Cells(i, 7).Value = xTaxableValue
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = ""
                    i = i + 1
                End If

                'IGST 12
                If tIGSTAmt12 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt12)
                    xlWorkSheet.Cells(i, 1).Value = xVNo
                    xlWorkSheet.Cells(i, 2).Value = xVdt
                    xlWorkSheet.Cells(i, 3).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 4).Value = xState
                    xlWorkSheet.Cells(i, 6).Value = "12"
                    xlWorkSheet.Cells(i, 7).Value = xTaxableValue
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = ""
                    i = i + 1
                End If

                'IGST 18
                If tIGSTAmt18 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt18)
                    xlWorkSheet.Cells(i, 1).Value = xVNo
                    xlWorkSheet.Cells(i, 2).Value = xVdt
                    xlWorkSheet.Cells(i, 3).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 4).Value = xState
                    xlWorkSheet.Cells(i, 6).Value = "18"
                    xlWorkSheet.Cells(i, 7).Value = xTaxableValue
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = ""
                    i = i + 1
                End If

                'IGST 28
                If tIGSTAmt28 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt28)
                    xlWorkSheet.Cells(i, 1).Value = xVNo
                    xlWorkSheet.Cells(i, 2).Value = xVdt
                    xlWorkSheet.Cells(i, 3).Value = Str(xInvAmt)
                    xlWorkSheet.Cells(i, 4).Value = xState
                    xlWorkSheet.Cells(i, 6).Value = "28"
                    xlWorkSheet.Cells(i, 7).Value = xTaxableValue
                    xlWorkSheet.Cells(i, 8).Value = "0"
                    xlWorkSheet.Cells(i, 9).Value = ""
                    i = i + 1
                End If
            End If  '-- Len(BuyerGSTNo) < 15
            ' Advanced once per reader row, including rows skipped by the length check, so the bar
            ' tracks rows read.
            xx = xx + 1
            ' Setting Value above Maximum throws. The empty Catch lets the export continue if more
            ' rows are read than were counted.
            Try
                ProgressBar1.Value = xx
            Catch ex As Exception
            End Try
        Loop
        CurrDr.Close()

        ' Automatic calculation is restored before Save so the workbook is stored with its normal
        ' calculation settings.
        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        ' The workbook is saved back to strFileName, then closed, and Excel is quit.
        xlWorkBook.Save()
        xlWorkBook.Close()
        xlApp.Quit()
        ' The COM references are released after Quit so the Excel process is not kept alive by
        ' this form's references.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Sub 'GSTR1

End Class
