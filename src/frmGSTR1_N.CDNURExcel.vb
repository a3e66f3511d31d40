' Exports credit notes issued to parties with no GST number into the "cdnur" sheet of an existing
' Excel workbook, one row per tax rate per note. The method counts the matching notes to size the
' progress bar, then reads each note from Cons_Party and sums its tax lines from Tax_Calculator
' into per-rate buckets. Each bucket with a non-zero taxable total becomes a sheet row. Workbook,
' sheet, row counter, connection, readers and running totals are form-level fields shared with the
' rest of the partial class, so calls must not overlap. Excel is always quit in the Finally block,
' whether or not the export succeeds.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmGSTR1_N
    Inherits Form

    Private Sub CalCrDrWOGSTno()
        Dim xlErrorDist As Integer = 0
        KillExcelProcess()
        ' Data rows start at row 5 and i moves down one row per written rate bucket, so rows above
        ' 5 keep whatever the template holds.
        i = 5
        xlApp = New Excel.Application
        xlWorkBook = Nothing
        Try
        ' If the file or the "cdnur" sheet is missing, the exception goes to the caller, but the
        ' Finally block still closes the workbook and quits Excel.
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("cdnur")
        ' Recalculation is switched off while cells are filled one by one, and switched back on at
        ' the end just before saving.
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False
        txtSubForm.Text = "Cr/Dr Note Without GST No"

        ' The shared connection is opened only when closed and is left open afterwards for other
        ' code on the form.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' The WHERE clause must match the one in the main query below, or the progress bar maximum
        ' will not match the number of rows read. It selects uncancelled SR-series credit notes in
        ' the date range whose party GST number is blank and whose Cn_Clconv is 'Y'.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='CREDIT NOTE' " & _
                                   " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo='' And Bill_Series='SR' And Cn_Clconv='Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        ' A NULL count is treated as zero, which leaves a progress bar with a maximum of 0 that
        ' the loop never advances.
        totRecs = IIf(Not IsDBNull(CurrDr!ID), CurrDr!ID, 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        ' The count reader is closed before the next command runs a reader on the same connection.
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0

        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE'" & _
                " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo='' And Bill_Series='SR' And Cn_Clconv='Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            ' The guard keeps Value within Maximum if more rows arrive than were counted.
            If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
            pGstNo = CurrDr!Pr_GstNo.ToString
            pGstNo = UCase(pGstNo)
            xVNo = CurrDr!VchrNo.ToString
            ' The exported note number is the Invoice_Type text followed by the last six
            ' characters of the trimmed VchrNo, so Invoice_Type "SR" with VchrNo "AB1234567" gives
            ' "SR234567".
            xVNo = CurrDr!Invoice_Type.ToString & Microsoft.VisualBasic.Right(Trim(xVNo), 6)
            xVdt = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
            xCno = CurrDr!CNo.ToString
            ' CN_LC decides the split below: "L" sends each tax line to the SGST and CGST buckets,
            ' and any other value sends it to the IGST buckets.
            TaxType = CurrDr!CN_LC.ToString
            ' The date is first formatted as dd/MM/yyyy so that fixed positions 1, 4 and 7 give
            ' day, month and year. It is rebuilt as day-Mon-year using the first three characters
            ' of the name ReturnMonthName returns for the month.
            d1 = Mid(xVdt, 1, 2)
            d2 = Mid(xVdt, 4, 2)
            d3 = Mid(xVdt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            xVdt = d1 & "-" & cMonth & "-" & d3

            ' Val yields 0 for empty or non-numeric text, so a missing Cn_Net is written as 0 in
            ' column 6.
            xInvAmt = Val(CurrDr!Cn_Net.ToString)
            xState = CurrDr!State_Code.ToString & "-" & CurrDr!State_Name.ToString
            Dim Note_Type As String
            ' Because the query selects only VType 'CREDIT NOTE', rows reach the Case Else branch
            ' and the note type is written as "C".
            Select Case CurrDr!VType.ToString
                Case "DEBIT NOTE"
                    Note_Type = "D"
                Case Else
                    Note_Type = "C"
            End Select

            Dim Doctor As String = CurrDr!Cn_Doctor.ToString
            Dim antInVno As String = "GST" & CurrDr!CN_AgnstInv.ToString
            Dim antInVDt As String = Format(CurrDr!CN_AgnstInvDt, "dd/MM/yyyy")
            ' d1, d2 and d3 are reused here, which is fine only because xVdt was already built
            ' from them above.
            d1 = Mid(antInVDt, 1, 2)
            d2 = Mid(antInVDt, 4, 2)
            d3 = Mid(antInVDt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            antInVDt = d1 & "-" & cMonth & "-" & d3
            Dim xURType As String = "B2CS"
            CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? " & _
                                      " And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader
            dr1.Close()
            ' The per-note totals are cleared before each note's tax lines are summed, so one
            ' note's rows never carry amounts from the previous note.
            tIGSTAmt0 = 0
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


            ' Tax lines are matched to the note by Cno through a parameter, and cancelled lines
            ' are skipped.
            CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? " & _
                                       " And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader
            ' The per-line amounts are cleared on every row so that a line adds only to the bucket
            ' of its own rate. Without this, a 12% line would also re-add the figures left by an
            ' earlier 5% line.
            Do While dr1.Read
                xIGSTAmt0 = 0
                xIgstAmt_25 = 0
                xIgstTax_25 = 0
                xIgstTax3 = 0
                xIGSTAmt3 = 0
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
                xSGSTTax_25 = 0
                xSGSTTax3 = 0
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
                xCGSTTax_25 = 0
                xCGSTTax3 = 0
                xCGSTAmt3 = 0
                xCGSTAmt5 = 0
                xCGSTAmt12 = 0
                xCGSTAmt18 = 0
                xCGSTAmt28 = 0
                xCGSTTax5 = 0
                xCGSTTax12 = 0
                xCGSTTax18 = 0
                xCGSTTax28 = 0

                ' Amounts are rounded to two decimals before being assigned to buckets.
                xTaxable = Math.Round(Val(dr1!Tr_TaxableAmt.ToString), 2)
                xTax = Math.Round(Val(dr1!Tr_TaxAmt.ToString), 2)

                xIgstPer = Val(dr1!Tr_Igst.ToString)
                ' The SGST and CGST rates are each half of the stored Tr_Igst rate, so a 12
                ' becomes 6 and 6.
                xSgstPer = Math.Round(xIgstPer / 2, 2)
                xCgstPer = Math.Round(xIgstPer / 2, 2)

                ' For a local note, the taxable value goes into both the SGST and the CGST bucket,
                ' and the tax is halved between them. A 12% line with taxable 1000 and tax 120
                ' gives SGST 1000/60 and CGST 1000/60.
                If TaxType = "L" Then
                    If xIgstPer = 0 Then
                        xSGSTAmt0 = xTaxable
                        xCGSTAmt0 = xTaxable
                    End If
                    If xIgstPer = 0.25 Then
                        xSGSTAmt_25 = xTaxable
                        xCGSTAmt_25 = xTaxable

                        xSGSTTax_25 = Math.Round(xTax / 2, 2)
                        xCGSTTax_25 = Math.Round(xTax / 2, 2)
                    End If
                    If xIgstPer = 3 Then
                        xSGSTAmt3 = xTaxable
                        xCGSTAmt3 = xTaxable

                        xSGSTTax3 = Math.Round(xTax / 2, 2)
                        xCGSTTax3 = Math.Round(xTax / 2, 2)
                    End If
                    If xIgstPer = 5 Then
                        xSGSTAmt5 = xTaxable
                        xCGSTAmt5 = xTaxable

                        xSGSTTax5 = Math.Round(xTax / 2, 2)
                        xCGSTTax5 = Math.Round(xTax / 2, 2)
                    End If
                    If xIgstPer = 12 Then
                        xSGSTAmt12 = xTaxable
                        xCGSTAmt12 = xTaxable

                        xSGSTTax12 = Math.Round(xTax / 2, 2)
                        xCGSTTax12 = Math.Round(xTax / 2, 2)
                    End If
                    If xIgstPer = 18 Then
                        xSGSTAmt18 = xTaxable
                        xCGSTAmt18 = xTaxable

                        xSGSTTax18 = Math.Round(xTax / 2, 2)
                        xCGSTTax18 = Math.Round(xTax / 2, 2)
                    End If
                    If xIgstPer = 28 Then
                        xSGSTAmt28 = xTaxable
                        xCGSTAmt28 = xTaxable

                        xSGSTTax28 = Math.Round(xTax / 2, 2)
                        xCGSTTax28 = Math.Round(xTax / 2, 2)
                    End If
                Else
                    ' For a non-local note, the whole taxable value and tax go to the IGST bucket.
                    ' A Tr_Igst value outside 0, 0.25, 3, 5, 12, 18 and 28 matches no bucket and
                    ' is left out of every row.
                    If xIgstPer = 0 Then
                        xIGSTAmt0 = xTaxable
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

                ' Each running total is rounded after every addition, which keeps sums of many
                ' two-decimal amounts at two decimals.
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

            ' Only SGST and IGST are added for the taxable column, because a local line already
            ' sits in both the SGST and CGST buckets. The 1000 example therefore writes 1000, not
            ' 2000. Any non-zero sum, including a negative one, produces a row.
            If tIGSTAmt0 + tSGSTAmt0 <> 0 Then
                ' Str puts a leading space before non-negative numbers, so the cell receives text
                ' such as " 1000" rather than a number.
                xTaxableValue = Str(tSGSTAmt0 + tIGSTAmt0)

                ' Columns 1 to 6 repeat the note's details on every rate row of that note, and
                ' column 7 is not written. Column 8 holds the rate as text and column 9 the
                ' taxable total for that rate.
                xlWorkSheet.Cells(i, 1).Value = xURType
                xlWorkSheet.Cells(i, 2).Value = xVNo
                xlWorkSheet.Cells(i, 3).Value = xVdt
                xlWorkSheet.Cells(i, 4).Value = Note_Type
                xlWorkSheet.Cells(i, 5).Value = xState
                xlWorkSheet.Cells(i, 6).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 8).Value = "0"
                xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                i = i + 1
            End If

            ' Each following block writes one row for its rate, in ascending rate order. A note
            ' with 5% and 18% lines produces two consecutive rows.
            If tIgstAmt_25 + tSGSTAmt_25 <> 0 Then
                xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)

                xlWorkSheet.Cells(i, 1).Value = xURType
                xlWorkSheet.Cells(i, 2).Value = xVNo
                xlWorkSheet.Cells(i, 3).Value = xVdt
                xlWorkSheet.Cells(i, 4).Value = Note_Type
                xlWorkSheet.Cells(i, 5).Value = xState
                xlWorkSheet.Cells(i, 6).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 8).Value = ".25"
                xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                i = i + 1
            End If

            If tIgstAmt3 + tSGSTAmt3 <> 0 Then
                xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)

                xlWorkSheet.Cells(i, 1).Value = xURType
                xlWorkSheet.Cells(i, 2).Value = xVNo
                xlWorkSheet.Cells(i, 3).Value = xVdt
                xlWorkSheet.Cells(i, 4).Value = Note_Type
                xlWorkSheet.Cells(i, 5).Value = xState
                xlWorkSheet.Cells(i, 6).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 8).Value = "3"
                xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                i = i + 1
            End If

            If tIGSTAmt5 + tSGSTAmt5 <> 0 Then
                xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)

                xlWorkSheet.Cells(i, 1).Value = xURType
                xlWorkSheet.Cells(i, 2).Value = xVNo
                xlWorkSheet.Cells(i, 3).Value = xVdt
                xlWorkSheet.Cells(i, 4).Value = Note_Type
                xlWorkSheet.Cells(i, 5).Value = xState
                xlWorkSheet.Cells(i, 6).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 8).Value = "5"
                xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                i = i + 1
            End If
            If tIGSTAmt12 + tSGSTAmt12 <> 0 Then
                xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)

                xlWorkSheet.Cells(i, 1).Value = xURType
                xlWorkSheet.Cells(i, 2).Value = xVNo
                xlWorkSheet.Cells(i, 3).Value = xVdt
                xlWorkSheet.Cells(i, 4).Value = Note_Type
                xlWorkSheet.Cells(i, 5).Value = xState
                xlWorkSheet.Cells(i, 6).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 8).Value = "12"
                xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                i = i + 1
            End If

            If tIGSTAmt18 + tSGSTAmt18 <> 0 Then
                xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)

                xlWorkSheet.Cells(i, 1).Value = xURType
                xlWorkSheet.Cells(i, 2).Value = xVNo
                xlWorkSheet.Cells(i, 3).Value = xVdt
                xlWorkSheet.Cells(i, 4).Value = Note_Type
                xlWorkSheet.Cells(i, 5).Value = xState
                xlWorkSheet.Cells(i, 6).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 8).Value = "18"
                xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                i = i + 1
            End If

            If tIGSTAmt28 + tSGSTAmt28 <> 0 Then
                xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)

                xlWorkSheet.Cells(i, 1).Value = xURType
                xlWorkSheet.Cells(i, 2).Value = xVNo
                xlWorkSheet.Cells(i, 3).Value = xVdt
                xlWorkSheet.Cells(i, 4).Value = Note_Type
                xlWorkSheet.Cells(i, 5).Value = xState
                xlWorkSheet.Cells(i, 6).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 8).Value = "28"
                xlWorkSheet.Cells(i, 9).Value = xTaxableValue
                i = i + 1
            End If
        Loop
        CurrDr.Close()
        ' Calculation is restored before saving, so the saved workbook opens with automatic
        ' recalculation.
        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        ' Saving happens only when every note was exported without an exception. On failure, the
        ' Close(False) below discards the partly written rows.
        xlWorkBook.Save()
        Finally
        ' The workbook may still be Nothing if Open failed, so it is closed only when it exists,
        ' and without saving again.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlApp.Quit()

        ' The Excel application, workbook and sheet are each handed to releaseObject after Quit,
        ' once no further Excel calls are made.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try
    End Sub
End Class
