' Fills the "cdnr" sheet of an existing workbook at strFileName with one row per tax rate per
' credit note that has a party GST number, taken from the Cons_Party and Tax_Calculator tables.
' Control runs in one pass: open Excel and the workbook, count notes to size the progress bar,
' then for each selected note read its tax lines, sum them into per-rate buckets, and write a row
' for each non-zero bucket. Row position, Excel objects, the connection, readers and all totals
' are form-level fields shared with other members of frmGSTR1_N. The workbook is saved and Excel
' is quit and released at the end.
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads notes in the FromDateString..ToDateString range and writes their rate-wise taxable
    ''' values into the "cdnr" sheet starting at row 5, advancing ProgressBar1 once per note read.
    ''' </summary>
    Private Sub CalCrDrWithGSTno()
        Dim xCount As Integer = 0
        ' KillExcelProcess runs before a new Excel instance is created, so it must stay ahead of
        ' the New Excel.Application line.
        KillExcelProcess()
        ' i is the next worksheet row to write; it starts at 5, so rows 1 to 4 of the sheet are
        ' left as they are and each written row advances it by one.
        i = 5
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("cdnr")
        ' Manual calculation and a disabled sheet calculation stop Excel from recalculating after
        ' every cell write; both are turned back on before saving.
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False
        txtSubForm.Text = "Cr/Dr Note With GST No"

        ' The connection is opened only if closed, so a connection another member left open is
        ' reused as is.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' FromDateString and ToDateString are pasted straight into the SQL text, so they must
        ' already be date literals the OleDb provider accepts inside BETWEEN.
        CurrCmd = New System.Data.OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='CREDIT NOTE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo<>'' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        ' A DBNull count becomes 0, which gives the progress bar a Maximum of 0.
        totRecs = IIf(IsDBNull(CurrDr!ID) = False, CurrDr!ID, 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0

        ' The detail query also requires Bill_Series='SR' and Cn_ClConv='Y', filters the count
        ' query above does not have, and orders by date then voucher number so rows come out in
        ' that order.
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo<>'' And Bill_Series='SR' And Cn_ClConv='Y' ORDER BY VchrDt,VchrNo"
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            pGstNo = CurrDr!Pr_GstNo.ToString
            pGstNo = UCase(pGstNo)
            Dim ptyName As String = CurrDr!Pr_Name.ToString
            xVNo = CurrDr!VchrNo.ToString
            ' Only the last six characters of the trimmed voucher number are kept, e.g. "
            ' INV0001234" becomes "001234".
            xVNo = Strings.Right(Trim(xVNo), 6)
            xVdt = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
            xCno = CurrDr!CNo.ToString
            TaxType = CurrDr!CN_LC.ToString
            ' xVdt is in dd/MM/yyyy, so characters 1-2, 4-5 and 7-10 give day, month and year; the
            ' result is the day, a hyphen, the first three characters of the name ReturnMonthName
            ' gives for the month digits, a hyphen and the four-digit year.
            d1 = Mid(xVdt, 1, 2)
            d2 = Mid(xVdt, 4, 2)
            d3 = Mid(xVdt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            xVdt = d1 & "-" & cMonth & "-" & d3
            xInvAmt = Val(CurrDr!Cn_Net.ToString)
            ' The state column is the state code and state name joined by a hyphen.
            xState = CurrDr!State_Code.ToString & "-" & CurrDr!State_Name.ToString
            Dim xVTyp As String = CurrDr!VType.ToString
            Dim VType As String
            ' The detail query selects only VType='CREDIT NOTE', so the "DEBIT NOTE" test does not
            ' match these rows and VType is set to C for them.
            If xVTyp = "DEBIT NOTE" Then VType = "D" Else VType = "C"
            Dim ReasonForIssuCreditDebitNote As String = CurrDr!Cn_Doctor.ToString
            CurrCmd = New OleDb.OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader
            ' Per-note totals are cleared here so each note's buckets start from zero; the loop
            ' below adds each tax line of the note into them.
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

            If dr1.IsClosed = False Then dr1.Close()
            ' Tax lines are selected by the note's CNo; OleDb binds ? placeholders by position, so
            ' the order of AddWithValue calls matters and the "@Cno" name is not used for
            ' matching.
            CurrCmd = New OleDb.OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader
            While dr1.Read
                ' Per-line values are cleared on each read so a line only adds to the bucket of
                ' its own rate.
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


                ' Taxable amount and tax amount are rounded to two decimals, and Val turns an
                ' empty or non-numeric field into 0.
                xTaxable = Math.Round(Val(dr1!Tr_TaxableAmt.ToString), 2)
                xTax = Math.Round(Val(dr1!Tr_TaxAmt.ToString), 2)
                ' Tr_Igst is the rate used to pick the bucket; it is compared by exact equality
                ' with 0, 0.25, 3, 5, 12, 18 and 28, so a line with any other rate adds nothing to
                ' any bucket.
                xIgstPer = Val(dr1!Tr_Igst.ToString)
                xSgstPer = Math.Round(xIgstPer / 2, 2)
                xCgstPer = Math.Round(xIgstPer / 2, 2)
                ' TaxType "L" splits a line into SGST and CGST buckets; any other value puts it
                ' into IGST buckets. E.g. taxable 1000, tax 180 at rate 18: with "L" SGST and CGST
                ' amounts are 1000 each with tax 90 each, otherwise IGST amount is 1000 with tax
                ' 180.
                If TaxType = "L" Then


                    ' The zero-rate bucket records only the taxable amount, since there is no tax
                    ' to split.
                    If xIgstPer = 0 Then
                        xSGSTAmt0 = xTaxable
                        xCGSTAmt0 = xTaxable
                    End If

                    If xIgstPer = 0.25 Then
                        xSGSTAmt_25 = xTaxable
                        xCGSTAmt_25 = xTaxable
                        ' Half the tax goes to each of SGST and CGST, each rounded to two
                        ' decimals, e.g. 180.25 gives 90.13 on each side.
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

                    ' For non-"L" lines the full taxable amount and full tax go into the IGST
                    ' bucket of the matching rate.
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

                ' Each running total is rounded to two decimals after every addition, so the
                ' totals stay at cent precision however many lines a note has.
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
            End While
            ' The line reader is closed before the next note's query reuses CurrCmd and dr1 on the
            ' same connection.
            dr1.Close()

            ' A row is written only when the bucket's IGST plus SGST taxable total is non-zero.
            ' Each line fills either IGST or SGST but not both, so this sum is the bucket's
            ' taxable value once; CGST is not added because it repeats the SGST amount. E.g. one
            ' "L" line at rate 0 with taxable 500 gives 0 + 500 = 500.
            If tIGSTAmt0 + tSGSTAmt0 <> 0 Then
                ' Str converts with a "." decimal point and puts a leading space before
                ' non-negative numbers, so the cell receives text such as " 500".
                xTaxableValue = Str((tSGSTAmt0 + tIGSTAmt0))
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = ptyName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = VType
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = "N"
                xlWorkSheet.Cells(i, 8).Value = "Regular"
                ' Column 9 gets the note's full net amount on every row the note produces, so a
                ' note split over several rates repeats the same amount; column 10 is not written.
                xlWorkSheet.Cells(i, 9).Value = Str(xInvAmt)
                ' Column 11 holds the rate of this bucket as text, and column 12 holds the
                ' bucket's taxable value.
                xlWorkSheet.Cells(i, 11).Value = "0"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "N"
                ' i only advances when a row is written, so notes whose buckets are all zero leave
                ' no gap in the sheet.
                i = i + 1
            End If
            ' Every rate row of a note writes the note's own number and date in columns 3 and 4.
            If tIgstAmt_25 + tSGSTAmt_25 <> 0 Then
                xTaxableValue = Str((tSGSTAmt_25 + tIgstAmt_25))
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = ptyName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = VType
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = "N"
                xlWorkSheet.Cells(i, 8).Value = "Regular"
                xlWorkSheet.Cells(i, 9).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 11).Value = ".25"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "N"
                i = i + 1
            End If
            ' The remaining blocks repeat the same row layout for the 3, 5, 12, 18 and 28 buckets,
            ' in that order, so one note's rows appear in ascending rate order.
            If tIgstAmt3 + tSGSTAmt3 <> 0 Then
                xTaxableValue = Str((tSGSTAmt3 + tIgstAmt3))
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = ptyName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = VType
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = "N"
                xlWorkSheet.Cells(i, 8).Value = "Regular"
                xlWorkSheet.Cells(i, 9).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 11).Value = "3"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "N"
                i = i + 1
            End If

            If tIGSTAmt5 + tSGSTAmt5 <> 0 Then
                xTaxableValue = Str((tSGSTAmt5 + tIGSTAmt5))
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = ptyName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = VType
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = "N"
                xlWorkSheet.Cells(i, 8).Value = "Regular"
                xlWorkSheet.Cells(i, 9).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 11).Value = "5"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "N"
                i = i + 1
            End If
            If tIGSTAmt12 + tSGSTAmt12 <> 0 Then
                xTaxableValue = Str((tSGSTAmt12 + tIGSTAmt12))
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = ptyName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = VType
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = "N"
                xlWorkSheet.Cells(i, 8).Value = "Regular"
                xlWorkSheet.Cells(i, 9).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 11).Value = "12"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "N"
                i = i + 1
            End If
            If tIGSTAmt18 + tSGSTAmt18 <> 0 Then
                xTaxableValue = Str((tSGSTAmt18 + tIGSTAmt18))
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = ptyName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = VType
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = "N"
                xlWorkSheet.Cells(i, 8).Value = "Regular"
                xlWorkSheet.Cells(i, 9).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 11).Value = "18"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "N"
                i = i + 1
            End If
            If tIGSTAmt28 + tSGSTAmt28 <> 0 Then
                xTaxableValue = Str((tSGSTAmt28 + tIGSTAmt28))
                xlWorkSheet.Cells(i, 1).Value = pGstNo
                xlWorkSheet.Cells(i, 2).Value = ptyName
                xlWorkSheet.Cells(i, 3).Value = xVNo
                xlWorkSheet.Cells(i, 4).Value = xVdt
                xlWorkSheet.Cells(i, 5).Value = VType
                xlWorkSheet.Cells(i, 6).Value = xState
                xlWorkSheet.Cells(i, 7).Value = "N"
                xlWorkSheet.Cells(i, 8).Value = "Regular"
                xlWorkSheet.Cells(i, 9).Value = Str(xInvAmt)
                xlWorkSheet.Cells(i, 11).Value = "28"
                xlWorkSheet.Cells(i, 12).Value = xTaxableValue
                xlWorkSheet.Cells(i, 13).Value = "N"
                i = i + 1
            End If
            ' xCount counts notes read, whether or not they produced a row.
            xCount = xCount + 1
            Try
                ' Setting Value outside Minimum..Maximum raises an exception; the empty Catch lets
                ' the export continue when that happens.
                ProgressBar1.Value = xCount
            Catch ex As Exception

            End Try

        End While
        ' The note reader is closed before Excel is shut down, so the connection is free for other
        ' members afterwards.
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Calculation is restored before saving so the workbook is stored with automatic
        ' calculation, not the manual mode set at the start.
        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        ' Save writes back to strFileName; the workbook is then closed and Excel quit before the
        ' COM objects are released.
        xlWorkBook.Save()
        xlWorkBook.Close()
        xlApp.Quit()
        ' releaseObject is called for the application, then the workbook, then the sheet, after
        ' Quit, so no call on these objects may follow these lines.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)


    End Sub

End Class
