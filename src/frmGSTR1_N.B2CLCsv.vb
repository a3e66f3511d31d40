' Writes the B2C Large section of a GSTR-1 return as a CSV file. CalB2CL_2 picks the non-cancelled
' sale invoices in the selected date range whose Cn_Net is over 250000, whose Cn_LC is 'C' and
' whose party GST number is blank. For each invoice it totals that invoice's Tax_Calculator rows
' by IGST rate and writes one CSV line for each rate whose taxable total is nonzero. It depends on
' form-level state set elsewhere: the shared CurrConn connection, the date strings, the company
' and path values, and the running-total fields it resets for each invoice.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Sql
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO
Imports System.Management

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    Private Sub CalB2CL_2()
        Dim sLine As String
        Dim iCnt As Integer = 0
        Dim sw As StreamWriter

        ' Any earlier export with the same name is deleted first, so the file holds only this
        ' run's header and lines.
        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_B2CL.csv"
        If File.Exists(ApplPath & "\ExportedFile\" & TextFileName) = True Then
            File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If

        sw = New StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)
        ' Nine columns. Every data line below fills them in this order and leaves Applicable % of
        ' Tax Rate and E-Commerce GSTIN empty.
        sLine = "Invoice Number,Invoice date,Invoice Value,Place Of Supply,Applicable % of Tax Rate,Rate,Taxable Value,Cess Amount,E-Commerce GSTIN"
        sw.WriteLine(sLine)

        txtSubForm.Text = "B2C Large"

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The count uses the same filter as the main query so the progress bar's maximum matches
        ' the rows read later. A null count becomes 0.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And  Cn_Net>250000 And Cn_LC='C' And Pr_GstNo='' And Cn_Canc<>'Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        totRecs = IIf(IsDBNull(CurrDr.Item("ID")) = False, CurrDr.Item("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ProgressBar1.Value = 0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Ordering by date and then voucher number keeps the output in chronological order and
        ' keeps all rate lines of one invoice together.
        strSQL = "SELECT * FROM Cons_Party WHERE VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net>250000 And Cn_LC='C' And Pr_GstNo='' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            pGstNo = CurrDr.Item("Pr_GstNo").ToString
            pGstNo = UCase(pGstNo)

            xVNo = CurrDr.Item("VchrNo").ToString
            ' The exported invoice number is Invoice_Type followed by the last six characters of
            ' the trimmed VchrNo. For example, type "S" with VchrNo "0000123456" gives "S123456".
            xVNo = CurrDr.Item("Invoice_Type").ToString & Strings.Right(Trim(xVNo), 6)
            xVdt = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            ' Only rows whose GST number is shorter than 15 characters are written. Rows that fail
            ' this check still advance the progress count.
            If Len(pGstNo) < 15 Then

                ' Splits the dd/MM/yyyy text into day, month and year and rebuilds it as
                ' day-Mon-year. It uses the first three characters of ReturnMonthName for the
                ' month number, so "07/11/yyyy" becomes "07-" plus those three characters plus
                ' "-yyyy".
                d1 = Mid(xVdt, 1, 2)
                d2 = Mid(xVdt, 4, 2)
                d3 = Mid(xVdt, 7, 4)
                cMonth = ReturnMonthName(CInt(d2))
                cMonth = Mid(cMonth, 1, 3)
                xVdt = d1 & "-" & cMonth & "-" & d3
                ' Val gives 0 for non-numeric text. The whole invoice net is repeated on every
                ' rate line of this invoice.
                xInvAmt = Val(CurrDr.Item("Cn_Net").ToString)
                xState = CurrDr.Item("State_Code").ToString & "-" & CurrDr.Item("State_Name").ToString
                xRevChg = "N"
                xInvType = "Regular B2B"
                xCno = CurrDr.Item("Cno").ToString
                TaxType = CurrDr.Item("Cn_LC").ToString

                ' These rate totals are zeroed for each invoice so one invoice's amounts never
                ' carry into the next.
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

                ' Fetches the non-cancelled tax rows of the current invoice by Cno through a
                ' parameter. It runs while CurrDr is still open on the same connection.
                CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? And Tr_Canc<>'Y' Order By Tr_Igst ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Cno", xCno)
                dr1 = CurrCmd.ExecuteReader
                Do While dr1.Read
                    ' The per-row amounts are zeroed so each tax row adds only to the bucket of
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
                    Dim xTaxAmt, xTaxableAmt As Double

                    ' The amount and the rate are rounded to two decimals before comparison, so a
                    ' stored rate of 18.001 falls into the 18 bucket. A rate other than 0, 0.25,
                    ' 3, 5, 12, 18 or 28 matches no bucket and is left out of the file.
                    xTaxableAmt = Val(dr1.Item("Tr_TaxableAmt").ToString)
                    xTaxableAmt = Math.Round(xTaxableAmt, 2)

                    xTaxAmt = Val(dr1.Item("Tr_TaxAmt").ToString)
                    xTaxAmt = Math.Round(xTaxAmt, 2)

                    xIgstPer = Val(dr1.Item("Tr_Igst").ToString)
                    xIgstPer = Math.Round(xIgstPer, 2)

                    If xIgstPer = 0 Then
                        xIGSTAmt0 = xTaxableAmt
                    End If

                    If xIgstPer = 0.25 Then
                        xIgstAmt_25 = xTaxableAmt
                        xIgstTax_25 = xTaxAmt
                    End If

                    If xIgstPer = 3 Then
                        xIgstAmt3 = xTaxableAmt
                        xIgstTax3 = xTaxAmt
                    End If

                    If xIgstPer = 5 Then
                        xIGSTAmt5 = xTaxableAmt
                        xIGSTTax5 = xTaxAmt
                    End If

                    If xIgstPer = 12 Then
                        xIGSTAmt12 = xTaxableAmt
                        xIGSTTax12 = xTaxAmt
                    End If

                    If xIgstPer = 18 Then
                        xIGSTAmt18 = xTaxableAmt
                        xIGSTTax18 = xTaxAmt
                    End If

                    If xIgstPer = 28 Then
                        xIGSTAmt28 = xTaxableAmt
                        xIGSTTax28 = xTaxAmt
                    End If

                    ' Each running total is re-rounded after every addition. For example, two 18%
                    ' rows of 1000.004 and 500.5 become 1000 and 500.5, so tIGSTAmt18 ends at
                    ' 1500.5.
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

                ' One line is written for each rate whose taxable total is nonzero, so an invoice
                ' can produce up to seven lines. Str puts a leading space before positive numbers.
                ' Tax amounts are totalled but not written, and cess is always 0.
                If tIGSTAmt0 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt0)
                    sLine = xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & ",,0," & xTaxableValue & ",0,"
                    sw.WriteLine(sLine)
                End If

                If tIgstAmt_25 <> 0 Then
                    xTaxableValue = Str(tIgstAmt_25)
                    sLine = xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & ",,.25," & xTaxableValue & ",0,"
                    sw.WriteLine(sLine)
                End If

                If tIgstAmt3 <> 0 Then
                    xTaxableValue = Str(tIgstAmt3)
                    sLine = xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & ",,3," & xTaxableValue & ",0,"
                    sw.WriteLine(sLine)
                End If

                If tIGSTAmt5 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt5)
                    sLine = xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & ",,5," & xTaxableValue & ",0,"
                    sw.WriteLine(sLine)
                End If

                If tIGSTAmt12 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt12)
                    sLine = xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & ",,12," & xTaxableValue & ",0,"
                    sw.WriteLine(sLine)
                End If

                If tIGSTAmt18 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt18)
                    sLine = xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & ",,18," & xTaxableValue & ",0,"
                    sw.WriteLine(sLine)
                End If

                If tIGSTAmt28 <> 0 Then
                    xTaxableValue = Str(tIGSTAmt28)
                    sLine = xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & xState & ",,28," & xTaxableValue & ",0,"
                    sw.WriteLine(sLine)
                End If

            End If
            ' iCnt counts every invoice read. The Try ignores the error ProgressBar raises if iCnt
            ' passes the maximum, which happens when more rows arrive than were counted.
            iCnt = iCnt + 1
            Try
                ProgressBar1.Value = iCnt
            Catch ex As Exception

            End Try
        Loop
        ' The reader is closed before the writer so the connection is free. Closing the writer
        ' flushes the buffered lines to disk.
        CurrDr.Close()

        sw.Close()
        sw.Dispose()
    End Sub

End Class
