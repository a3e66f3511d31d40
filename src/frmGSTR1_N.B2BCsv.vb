' Writes the B2B section of a GSTR1 export as a CSV file. For each non-cancelled sale invoice in
' the date range whose party has a GST number, it reads that invoice's tax lines, totals the
' taxable value per tax rate, and writes one CSV row for each rate whose total is non-zero. The
' code relies on form-level state: the connection, command and reader fields, the date-range
' strings, the file name parts, and many per-rate running totals. A count query first sizes the
' progress bar. The main loop then walks the invoices, and a nested reader walks each invoice's
' tax lines.
Imports System.IO

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: delete any old file, write the header, count the invoices, then
    ''' export each invoice. Every invoice produces zero or more CSV rows, one for each rate bucket
    ''' that has a value.
    ''' </summary>
    Private Sub Calb2b_2()

        Dim xArea As String
        Dim iTaxableAmt, iTaxAmt As Double

        Dim LCnt As Integer = 0

        ' The file goes in the ExportedFile folder under ApplPath. Any file of the same name is
        ' deleted first, so a rerun for the same company and dates replaces it.
        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_B2B.csv"
        If System.IO.File.Exists(ApplPath & "\ExportedFile\" & TextFileName) Then
            System.IO.File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If
        Dim sw As New System.IO.StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)
        ' The header has 13 columns. Every data row below must keep this order, with Applicable %
        ' of Tax Rate and E-Commerce GSTIN left blank and Cess Amount fixed at 0.
        xArea = "GSTIN/UIN of Recipient,Receiver Name,Invoice Number,Invoice date,Invoice Value,Place Of Supply,Reverse Charge,Applicable % of Tax Rate,Invoice Type,E-Commerce GSTIN,Rate,Taxable Value,Cess Amount"
        sw.WriteLine(xArea)
        txtSubForm.Text = "B2B"

        'Export Sales 
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Uses the same WHERE clause as the main query, so the progress bar maximum equals the
        ' number of invoices looped over. Keep the two in step. The filter keeps only parties with
        ' a non-empty Pr_GstNo and drops invoices whose Cn_Canc is 'Y'.
        CurrCmd = New System.Data.OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party" & " WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GstNo<>'' And Cn_Canc<>'Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        ' A null count becomes 0, which leaves the progress bar with an empty range.
        totRecs = IIf(IsDBNull(CurrDr.Item("ID")) = False, CurrDr.Item("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If Not CurrDr.IsClosed Then CurrDr.Close()
        ProgressBar1.Value = 0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Rows come in date order, then by voucher number, so the CSV lists invoices
        ' chronologically.
        strSQL = "SELECT * FROM Cons_Party" & " WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GstNo<>'' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "

        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read

            xPrName = CurrDr.Item("Pr_Name").ToString
            ' A name holding a comma or a quote is quoted, with inner quotes doubled, so it stays
            ' in one CSV field.
            If xPrName.IndexOfAny(New Char() {","c, """"c}) >= 0 Then xPrName = """" & xPrName.Replace("""", """""") & """"
            pGstNo = CurrDr.Item("Pr_GstNo").ToString
            ' The GSTIN is upper-cased so every row carries it in one consistent case.
            pGstNo = UCase(pGstNo)

            xVNo = CurrDr.Item("VchrNo").ToString
            ' The invoice number is the Invoice_Type prefix plus the last six characters of the
            ' trimmed VchrNo. For example, prefix "S" with VchrNo "INV0001234" gives "S001234". A
            ' VchrNo of six characters or fewer is kept whole.
            xVNo = CurrDr.Item("Invoice_Type").ToString & Microsoft.VisualBasic.Strings.Right(Trim(xVNo) & "", 6)
            ' The Mid calls below slice this text at positions 1, 4 and 7. That assumes a
            ' two-digit day and month and a one-character separator between them.
            xVdt = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")


            d1 = Mid(xVdt, 1, 2)
            d2 = Mid(xVdt, 4, 2)
            d3 = Mid(xVdt, 7, 4)
            ' The month part is the first three characters of whatever ReturnMonthName returns for
            ' the two-digit month. The date becomes day-month-year joined with hyphens.
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            xVdt = d1 & "-" & cMonth & "-" & d3

            ' Val yields 0 for an empty or non-numeric Cn_Net, so such an invoice is written with
            ' value 0.
            xInvAmt = Val(CurrDr.Item("Cn_Net").ToString)
            ' Place of supply is written as the state code and state name joined by a hyphen.
            xState = CurrDr.Item("State_Code").ToString & "-" & CurrDr.Item("State_Name").ToString
            xRevChg = "N"
            ' Every row uses reverse charge "N" and type "Regular B2B", except the 0.1% rows,
            ' which write "Deemed Exp".
            xInvType = "Regular B2B"

            xCno = CurrDr.Item("Cno").ToString
            ' A Cn_LC of "L" sends amounts to the SGST and CGST buckets. Any other value sends
            ' them to the IGST buckets.
            TaxType = CurrDr.Item("Cn_LC").ToString

            ' Per-invoice totals are reset here so one invoice's rate totals never carry into the
            ' next invoice's rows.
            tIGSTAmt0 = 0.0#
            tIGSTAmt01 = 0.0#
            tIgstAmt_25 = 0.0#
            tIgstAmt3 = 0.0#
            tIGSTAmt5 = 0.0#
            tIGSTAmt12 = 0.0#
            tIGSTAmt18 = 0.0#
            tIGSTAmt28 = 0.0#

            tIGSTTax5 = 0.0#
            tIGSTTax12 = 0.0#
            tIGSTTax18 = 0.0#
            tIGSTTax28 = 0.0#

            tSGSTAmt0 = 0.0#
            tSGSTAmt_25 = 0.0#
            tSGSTAmt3 = 0.0#
            tSGSTAmt5 = 0.0#
            tSGSTAmt12 = 0.0#
            tSGSTAmt18 = 0.0#
            tSGSTAmt28 = 0.0#
            tSGSTTax5 = 0.0#
            tSGSTTax12 = 0.0#
            tSGSTTax18 = 0.0#
            tSGSTTax28 = 0.0#

            tCGSTAmt0 = 0.0#
            tCGSTAmt_25 = 0.0#
            tCGSTAmt3 = 0.0#
            tCGSTAmt5 = 0.0#
            tCGSTAmt12 = 0.0#
            tCGSTAmt18 = 0.0#
            tCGSTAmt28 = 0.0#
            tCGSTTax5 = 0.0#
            tCGSTTax12 = 0.0#
            tCGSTTax18 = 0.0#
            tCGSTTax28 = 0.0#

            ' Reads this invoice's tax lines with a non-zero Tr_IGST that are not cancelled. OleDb
            ' binds the ? by position, so the parameter name is not used for matching. This reader
            ' is opened while the outer invoice reader is still open.
            CurrCmd = New System.Data.OleDb.OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator" & " WHERE Cno=? And Tr_IGST<>0 And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader

            Do While dr1.Read

                ' Per-line values are zeroed so that only the bucket matching this line's rate
                ' receives its amounts before they are added to the totals.
                xIGSTAmt0 = 0.0#
                xIGSTAmt01 = 0.0#
                xIgstAmt_25 = 0.0#
                xIgstAmt3 = 0.0#
                xIGSTAmt5 = 0.0#
                xIGSTAmt12 = 0.0#
                xIGSTAmt18 = 0.0#
                xIGSTAmt28 = 0.0#
                xIGSTTax5 = 0.0#
                xIGSTTax12 = 0.0#
                xIGSTTax18 = 0.0#
                xIGSTTax28 = 0.0#

                xSGSTAmt0 = 0.0#
                xSGSTAmt_25 = 0.0#
                xSGSTAmt3 = 0.0#
                xSGSTAmt5 = 0.0#
                xSGSTAmt12 = 0.0#
                xSGSTAmt18 = 0.0#
                xSGSTAmt28 = 0.0#
                xSGSTTax5 = 0.0#
                xSGSTTax12 = 0.0#
                xSGSTTax18 = 0.0#
                xSGSTTax28 = 0.0#

                xCGSTAmt0 = 0.0#
                xCGSTAmt_25 = 0.0#
                xCGSTAmt3 = 0.0#
                xCGSTAmt5 = 0.0#
                xCGSTAmt12 = 0.0#
                xCGSTAmt18 = 0.0#
                xCGSTAmt28 = 0.0#
                xCGSTTax5 = 0.0#
                xCGSTTax12 = 0.0#
                xCGSTTax18 = 0.0#
                xCGSTTax28 = 0.0#


                ' Amounts are rounded to two places before bucketing. Val turns a missing or
                ' non-numeric value into 0.
                iTaxableAmt = Math.Round(Val(dr1.Item("Tr_TaxableAmt").ToString), 2)
                iTaxAmt = Math.Round(Val(dr1.Item("Tr_TaxAmt").ToString), 2)
                ' Tr_Igst holds the full rate, and the SGST and CGST rates are each half of it.
                ' For example, 18 gives 9 and 9.
                xIgstPer = Val(dr1.Item("Tr_Igst").ToString)
                xSgstPer = Math.Round(xIgstPer / 2, 2)
                xCgstPer = Math.Round(xIgstPer / 2, 2)

                ' For a local invoice, the full taxable value goes into both the SGST and CGST
                ' buckets, and the tax is halved. For example, a line of 1000 with tax 180 at 18%
                ' sets xSGSTAmt18 and xCGSTAmt18 to 1000 each, and each tax to 90. Rates are
                ' matched by exact equality, so a rate other than the listed values lands in no
                ' bucket and is not exported.
                If TaxType = "L" Then

                    If xIgstPer = 0.0# Then
                        xSGSTAmt0 = iTaxableAmt
                        xCGSTAmt0 = iTaxableAmt
                    End If
                    If xIgstPer = 0.25 Then
                        xSGSTAmt_25 = iTaxableAmt
                        xCGSTAmt_25 = iTaxableAmt
                        xSGSTTax_25 = Math.Round(iTaxAmt / 2, 2)
                        xCGSTTax_25 = Math.Round(iTaxAmt / 2, 2)
                    End If
                    If xIgstPer = 3 Then
                        xSGSTAmt3 = iTaxableAmt
                        xCGSTAmt3 = iTaxableAmt
                        xSGSTTax3 = Math.Round(iTaxAmt / 2, 2)
                        xCGSTTax3 = Math.Round(iTaxAmt / 2, 2)
                    End If

                    If xIgstPer = 5 Then
                        xSGSTAmt5 = iTaxableAmt
                        xCGSTAmt5 = iTaxableAmt
                        xSGSTTax5 = Math.Round(iTaxAmt / 2, 2)
                        xCGSTTax5 = Math.Round(iTaxAmt / 2, 2)
                    End If
                    If xIgstPer = 12 Then
                        xSGSTAmt12 = iTaxableAmt
                        xCGSTAmt12 = iTaxableAmt
                        xSGSTTax12 = Math.Round(iTaxAmt / 2, 2)
                        xCGSTTax12 = Math.Round(iTaxAmt / 2, 2)
                    End If
                    If xIgstPer = 18 Then
                        xSGSTAmt18 = iTaxableAmt
                        xCGSTAmt18 = iTaxableAmt
                        xSGSTTax18 = Math.Round(iTaxAmt / 2, 2)
                        xCGSTTax18 = Math.Round(iTaxAmt / 2, 2)
                    End If

                    If xIgstPer = 28 Then
                        xSGSTAmt28 = iTaxableAmt
                        xCGSTAmt28 = iTaxableAmt
                        xSGSTTax28 = Math.Round(iTaxAmt / 2, 2)
                        xCGSTTax28 = Math.Round(iTaxAmt / 2, 2)
                    End If
                Else
                    If xIgstPer = 0.0# Then xIGSTAmt0 = iTaxableAmt
                    If xIgstPer = 0.1 Then
                        xIGSTAmt01 = iTaxableAmt
                        xIGSTTax01 = iTaxAmt
                    End If
                    If xIgstPer = 0.25 Then
                        xIgstAmt_25 = iTaxableAmt
                        xIgstTax_25 = iTaxAmt
                    End If
                    If xIgstPer = 3 Then
                        xIgstAmt3 = iTaxableAmt
                        xIgstTax3 = iTaxAmt
                    End If
                    If xIgstPer = 5 Then
                        xIGSTAmt5 = iTaxableAmt
                        xIGSTTax5 = iTaxAmt
                    End If
                    If xIgstPer = 12 Then
                        xIGSTAmt12 = iTaxableAmt
                        xIGSTTax12 = iTaxAmt
                    End If
                    If xIgstPer = 18 Then
                        xIGSTAmt18 = iTaxableAmt
                        xIGSTTax18 = iTaxAmt
                    End If
                    If xIgstPer = 28 Then
                        xIGSTAmt28 = iTaxableAmt
                        xIGSTTax28 = iTaxAmt
                    End If
                End If

                ' Each line is added to the invoice totals and rounded after every addition, so
                ' the totals stay at two decimals. For example, two 18% lines of 1000 and 250.5
                ' give tIGSTAmt18 = 1250.5.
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
            ' Closed before the next invoice, because CurrCmd and dr1 are reassigned on each pass.
            dr1.Close()

            ' Each rate row's taxable value is the IGST total plus the SGST total. CGST is left
            ' out because it repeats the SGST amount, so adding it would double a local invoice.
            ' Cn_LC is fixed for each invoice, so only one of the two totals is non-zero. For
            ' example, a local 18% line of 1000 exports 1000.
            If tIGSTAmt0 + tSGSTAmt0 <> 0 Then
                xTaxableValue = Str((tSGSTAmt0 + tIGSTAmt0))
                ' The two adjacent commas leave Applicable % blank, and the next empty field is
                ' E-Commerce GSTIN, followed by rate, taxable value and cess 0. Str gives positive
                ' numbers a leading space.
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & xInvType & "," & "," & "0," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)

            End If

            ' The 0.1% rate exists only in the IGST buckets and is written with invoice type
            ' "Deemed Exp" instead of xInvType.
            If tIGSTAmt01 <> 0 Then
                xTaxableValue = Str(tIGSTAmt01)
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & "Deemed Exp" & "," & "," & _
                    "0.1" & "," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)
            End If

            ' The 0.25% rate is written as ".25", with no leading zero.
            If tIgstAmt_25 + tSGSTAmt_25 <> 0 Then
                xTaxableValue = Str((tSGSTAmt_25 + tIgstAmt_25))
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & xInvType & "," & "," & ".25," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)
            End If

            If tIgstAmt3 + tSGSTAmt3 <> 0 Then
                xTaxableValue = Str((tSGSTAmt3 + tIgstAmt3))
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & xInvType & "," & "," & "3," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)
            End If

            If tIGSTAmt5 + tSGSTAmt5 <> 0 Then
                xTaxableValue = Str((tSGSTAmt5 + tIGSTAmt5))
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & xInvType & "," & "," & "5," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)
            End If

            If tIGSTAmt12 + tSGSTAmt12 <> 0 Then
                xTaxableValue = Str((tSGSTAmt12 + tIGSTAmt12))
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & xInvType & "," & "," & "12," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)
            End If

            If tIGSTAmt18 + tSGSTAmt18 <> 0 Then
                xTaxableValue = Str((tSGSTAmt18 + tIGSTAmt18))
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & xInvType & "," & "," & "18," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)
            End If

            If tIGSTAmt28 + tSGSTAmt28 <> 0 Then
                xTaxableValue = Str((tSGSTAmt28 + tIGSTAmt28))
                xArea = pGstNo & "," & xPrName & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & "," & _
                    xRevChg & ",," & xInvType & "," & "," & "28," & xTaxableValue & "," & "0"
                sw.WriteLine(xArea)
            End If

            ' Counts one finished invoice for the progress bar. The empty Catch ignores a value
            ' that falls outside the bar's range, for instance when more invoices are read than
            ' the count query returned.
            LCnt = LCnt + 1
            Try
                ProgressBar1.Value = LCnt
            Catch ex As Exception

            End Try

        Loop
        CurrDr.Close()

        ' Closing the writer flushes the buffered rows to the file. The file stays incomplete
        ' until this line runs.
        sw.Close()
        sw.Dispose()

    End Sub
End Class
