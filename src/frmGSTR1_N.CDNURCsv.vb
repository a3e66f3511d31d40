' Builds a CSV of credit notes that carry no party GST number by reading matching Cons_Party rows
' and, for each note, the tax lines in Tax_Calculator that share its Cno. Each line's taxable
' amount is sorted into a bucket by its tax percentage, and the buckets are summed per note. One
' CSV row is written for each rate whose summed taxable value is non-zero. A count query runs
' first so the progress bar has its range before the main reader is walked. The connection,
' commands, readers and all per-rate totals are form-level state that this routine resets and
' reuses.
Imports System.IO
Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form


    Private Sub CalCrDrWOGSTNo_2()
        Dim sLine As String
        Dim cntRow As Integer = 0
        Dim xVType, xNType, xCDNR As String
        Dim xDocNo, xOldDocDt As String
        xOldDocDt = ""
        ' The file name combines the company name with the from and to dates, so each export for
        ' the same company and period lands on the same path under ExportedFile.
        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_CDNUR.csv"

        If File.Exists(ApplPath & "\ExportedFile\" & TextFileName) = True Then
            File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If

        Dim xURType As String
        ' StreamWriter(path) writes UTF-8 text. The header line fixes the ten-column order that
        ' every data row below must follow.
        Dim Filewrite As New System.IO.StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)
        sLine = "UR Type,Note Number,Note date,Note Type,Place of Supply,Note Value,Applicable % of Tax Rate,Rate,Taxable Value,Cess Amount"
        Filewrite.WriteLine(sLine)

        txtSubForm.Text = "Cr/Dr Note Without GST No"


        ' The connection is opened only if it is closed, and it is left open at the end for other
        ' routines on the form.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' This filter must match the main query at the select statement, so that totRecs equals
        ' the number of rows read and the progress bar ends full.
        CurrCmd = New OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE (VType='CREDIT NOTE')  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo='' And Bill_Series='SR' And Cn_ClConv='Y' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        CurrDr.Read()
        ' A null count is treated as zero, which gives the progress bar an empty range.
        totRecs = IIf(IsDBNull(CurrDr("ID")) = False, CurrDr("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0

        ' Ordering by date and then voucher number makes the CSV rows follow that order. Several
        ' rows with the same note number stay together, one per rate.
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo='' And Bill_Series='SR' And Cn_ClConv='Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()

        While CurrDr.Read
            xCno = CurrDr.Item("Cno").ToString
            TaxType = CurrDr.Item("Cn_LC").ToString
            xVNo = CurrDr.Item("VchrNo").ToString
            ' The note number is Invoice_Type followed by the last six characters of the trimmed
            ' VchrNo. For example, "X" and " 0001234" give "X001234".
            xVNo = CurrDr.Item("Invoice_Type").ToString & Strings.Right(Trim(xVNo) & "", 6)

            ' The date is first formatted as dd/MM/yyyy so that fixed positions can slice it. Day,
            ' month and year are taken from positions 1, 4 and 7. The month is replaced by the
            ' first three characters of ReturnMonthName, and the parts are rejoined with hyphens.
            xVdt = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            d1 = Mid(xVdt, 1, 2)
            d2 = Mid(xVdt, 4, 2)
            d3 = Mid(xVdt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)
            xVdt = d1 & "-" & cMonth & "-" & d3
            xInvAmt = Val(CurrDr.Item("Cn_Net").ToString)

            ' The Place of Supply column is the state code and state name joined by a hyphen.
            xState = CurrDr.Item("State_Code").ToString & "-" & CurrDr("State_Name").ToString

            xVType = CurrDr.Item("VType").ToString
            ' Maps VType to the one-letter Note Type column: DEBIT NOTE becomes D, and any other
            ' value becomes C.
            If xVType = "DEBIT NOTE" Then
                xNType = "D"
            Else
                xNType = "C"
            End If

            xDocNo = CurrDr.Item("Cn_Doctor").ToString
            xCDNR = "GST" & CurrDr.Item("CN_AgnstInv").ToString
            ' Any exception while formatting or slicing the against-invoice date is swallowed.
            ' xOldDocDt then keeps its earlier value, which is empty before the first row.
            Try
                xOldDocDt = Format(CurrDr.Item("CN_AgnstInvDt"), "dd/MM/yyyy")
                d1 = Mid(xOldDocDt, 1, 2)
                d2 = Mid(xOldDocDt, 4, 2)
                d3 = Mid(xOldDocDt, 7, 4)
                cMonth = ReturnMonthName(d2)
                cMonth = Mid(cMonth, 1, 3)
                xOldDocDt = d1 & "-" & cMonth & "-" & d3
            Catch ex As Exception
            End Try

            ' Every row in this export carries B2CS in the UR Type column.
            xURType = "B2CS"

            CurrCmd = New OleDb.OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader()
            dr1.Close()
            ' The per-note totals are cleared here so that amounts from the previous note do not
            ' leak into this note's rows.
            tIGSTAmt0 = 0
            tIgstAmt_25 = 0 : tIgstAmt3 = 0 : tIGSTAmt5 = 0 : tIGSTAmt12 = 0 : tIGSTAmt18 = 0 : tIGSTAmt28 = 0
            tIGSTTax5 = 0 : tIGSTTax12 = 0 : tIGSTTax18 = 0 : tIGSTTax28 = 0
            tSGSTAmt0 = 0
            tSGSTAmt_25 = 0 : tSGSTAmt3 = 0 : tSGSTAmt5 = 0 : tSGSTAmt12 = 0 : tSGSTAmt18 = 0 : tSGSTAmt28 = 0
            tSGSTTax5 = 0 : tSGSTTax12 = 0 : tSGSTTax18 = 0 : tSGSTTax28 = 0

            tCGSTAmt0 = 0
            tCGSTAmt_25 = 0 : tCGSTAmt3 = 0 : tCGSTAmt5 = 0 : tCGSTAmt12 = 0 : tCGSTAmt18 = 0 : tCGSTAmt28 = 0
            tCGSTTax5 = 0 : tCGSTTax12 = 0 : tCGSTTax18 = 0 : tCGSTTax28 = 0


            CurrCmd = New OleDb.OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE Cno=? And Tr_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno)
            dr1 = CurrCmd.ExecuteReader()
            While dr1.Read()

                ' The per-line values are cleared for each tax line. Otherwise a bucket filled by
                ' an earlier line would be added again when a later line has a different rate.
                xIGSTAmt0 = 0
                xIgstAmt_25 = 0 : xIgstAmt3 = 0 : xIGSTAmt5 = 0 : xIGSTAmt12 = 0 : xIGSTAmt18 = 0 : xIGSTAmt28 = 0
                xIGSTTax5 = 0 : xIGSTTax12 = 0 : xIGSTTax18 = 0 : xIGSTTax28 = 0
                xSGSTAmt0 = 0
                xSGSTAmt_25 = 0 : xSGSTAmt3 = 0 : xSGSTAmt5 = 0 : xSGSTAmt12 = 0 : xSGSTAmt18 = 0 : xSGSTAmt28 = 0
                xSGSTTax5 = 0 : xSGSTTax12 = 0 : xSGSTTax18 = 0 : xSGSTTax28 = 0

                xCGSTAmt0 = 0
                xCGSTAmt_25 = 0 : xCGSTAmt3 = 0 : xCGSTAmt5 = 0 : xCGSTAmt12 = 0 : xCGSTAmt18 = 0 : xCGSTAmt28 = 0
                xCGSTTax5 = 0 : xCGSTTax12 = 0 : xCGSTTax18 = 0 : xCGSTTax28 = 0

                xTaxable = Math.Round(Val(dr1.Item("Tr_TaxableAmt").ToString), 2)
                xTax = Math.Round(Val(dr1.Item("Tr_TaxAmt").ToString), 2)

                ' Tr_Igst holds the full rate. A rate other than 0, .25, 3, 5, 12, 18 or 28
                ' matches no bucket below, so that line adds nothing to the CSV.
                xIgstPer = Val(dr1.Item("Tr_Igst").ToString)
                xSgstPer = Math.Round(xIgstPer / 2, 2)
                xCgstPer = Math.Round(xIgstPer / 2, 2)

                ' For TaxType C, the full taxable amount and tax go into the IGST bucket for the
                ' rate.
                If TaxType = "C" Then
                    If xIgstPer = 0 Then xIGSTAmt0 = xTaxable
                    If xIgstPer = .25 Then xIgstAmt_25 = xTaxable : xIgstTax_25 = xTax
                    If xIgstPer = 3 Then xIgstAmt3 = xTaxable : xIgstTax3 = xTax
                    If xIgstPer = 5 Then xIGSTAmt5 = xTaxable : xIGSTTax5 = xTax
                    If xIgstPer = 12 Then xIGSTAmt12 = xTaxable : xIGSTTax12 = xTax
                    If xIgstPer = 18 Then xIGSTAmt18 = xTaxable : xIGSTTax18 = xTax
                    If xIgstPer = 28 Then xIGSTAmt28 = xTaxable : xIGSTTax28 = xTax
                End If
                ' For TaxType L, the full taxable amount is put in both the SGST and CGST buckets,
                ' and the tax is halved between them. For example, taxable 1000 with tax 180 at 18
                ' gives 1000 in each bucket and 90 tax each.
                If TaxType = "L" Then
                    If xIgstPer = 0 Then xSGSTAmt0 = xTaxable : xCGSTAmt0 = xTaxable
                    If xIgstPer = .25 Then xSGSTAmt_25 = xTaxable : xCGSTAmt_25 = xTaxable : xSGSTTax_25 = Math.Round(xTax / 2, 2) : xCGSTTax_25 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 3 Then xSGSTAmt3 = xTaxable : xCGSTAmt3 = xTaxable : xSGSTTax3 = Math.Round(xTax / 2, 2) : xCGSTTax3 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 5 Then xSGSTAmt5 = xTaxable : xCGSTAmt5 = xTaxable : xSGSTTax5 = Math.Round(xTax / 2, 2) : xCGSTTax5 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 12 Then xSGSTAmt12 = xTaxable : xCGSTAmt12 = xTaxable : xSGSTTax12 = Math.Round(xTax / 2, 2) : xCGSTTax12 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 18 Then xSGSTAmt18 = xTaxable : xCGSTAmt18 = xTaxable : xSGSTTax18 = Math.Round(xTax / 2, 2) : xCGSTTax18 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 28 Then xSGSTAmt28 = xTaxable : xCGSTAmt28 = xTaxable : xSGSTTax28 = Math.Round(xTax / 2, 2) : xCGSTTax28 = Math.Round(xTax / 2, 2)
                End If

                If TaxType = "I" Then
                    If xIgstPer = 0 Then xSGSTAmt0 = xTaxable : xCGSTAmt0 = xTaxable
                    If xIgstPer = .25 Then xSGSTAmt_25 = xTaxable : xCGSTAmt_25 = xTaxable : xSGSTTax_25 = Math.Round(xTax / 2, 2) : xCGSTTax_25 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 3 Then xSGSTAmt3 = xTaxable : xCGSTAmt3 = xTaxable : xSGSTTax3 = Math.Round(xTax / 2, 2) : xCGSTTax3 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 5 Then xSGSTAmt5 = xTaxable : xCGSTAmt5 = xTaxable : xSGSTTax5 = Math.Round(xTax / 2, 2) : xCGSTTax5 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 12 Then xSGSTAmt12 = xTaxable : xCGSTAmt12 = xTaxable : xSGSTTax12 = Math.Round(xTax / 2, 2) : xCGSTTax12 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 18 Then xSGSTAmt18 = xTaxable : xCGSTAmt18 = xTaxable : xSGSTTax18 = Math.Round(xTax / 2, 2) : xCGSTTax18 = Math.Round(xTax / 2, 2)
                    If xIgstPer = 28 Then xSGSTAmt28 = xTaxable : xCGSTAmt28 = xTaxable : xSGSTTax28 = Math.Round(xTax / 2, 2) : xCGSTTax28 = Math.Round(xTax / 2, 2)
                End If

                ' Each running total is rounded to two decimals after every addition, so rounding
                ' happens step by step rather than once at the end.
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
            End While
            dr1.Close()

            ' Only the IGST and SGST taxable totals are added. CGST is left out because, for a
            ' split line, it holds the same taxable amount as SGST and would count it twice. For
            ' example, two 18% IGST lines of 500 and 300 give one row with Taxable Value 800.
            If tIGSTAmt0 + tSGSTAmt0 <> 0 Then
                ' Str writes a leading space in place of a plus sign and always uses a period for
                ' decimals, so 800 appears as " 800".
                xTaxableValue = Str(tSGSTAmt0 + tIGSTAmt0)
                ' The empty field after Note Value fills the Applicable % column. The literal
                ' after it is the Rate column, and the trailing comma leaves Cess Amount empty.
                sLine = xURType & "," & xVNo & "," & xVdt & "," & xNType & "," & xState & "," & Str(xInvAmt) & ",,0," & xTaxableValue & ","
                Filewrite.WriteLine(sLine)
            End If
            ' The rows for rates .25 through 28 repeat the zero-rate pattern. Only the literal
            ' placed in the Rate column changes.
            If tIgstAmt_25 + tSGSTAmt_25 <> 0 Then
                xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)
                sLine = xURType & "," & xVNo & "," & xVdt & "," & xNType & "," & xState & "," & Str(xInvAmt) & ",," & ".25" & "," & xTaxableValue & ","

                Filewrite.WriteLine(sLine)
            End If
            If tIgstAmt3 + tSGSTAmt3 <> 0 Then
                xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)
                sLine = xURType & "," & xVNo & "," & xVdt & "," & xNType & "," & xState & "," & Str(xInvAmt) & ",," & "3" & "," & xTaxableValue & ","
                Filewrite.WriteLine(sLine)
            End If
            If tIGSTAmt5 + tSGSTAmt5 <> 0 Then
                xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)
                sLine = xURType & "," & xVNo & "," & xVdt & "," & xNType & "," & xState & "," & Str(xInvAmt) & ",," & "5" & "," & xTaxableValue & ","
                Filewrite.WriteLine(sLine)
            End If
            If tIGSTAmt12 + tSGSTAmt12 <> 0 Then
                xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)
                sLine = xURType & "," & xVNo & "," & xVdt & "," & xNType & "," & xState & "," & Str(xInvAmt) & ",," & "12" & "," & xTaxableValue & ","
                Filewrite.WriteLine(sLine)
            End If
            If tIGSTAmt18 + tSGSTAmt18 <> 0 Then
                xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)
                sLine = xURType & "," & xVNo & "," & xVdt & "," & xNType & "," & xState & "," & Str(xInvAmt) & ",," & "18" & "," & xTaxableValue & ","
                Filewrite.WriteLine(sLine)
            End If
            If tIGSTAmt28 + tSGSTAmt28 <> 0 Then
                xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)
                sLine = xURType & "," & xVNo & "," & xVdt & "," & xNType & "," & xState & "," & Str(xInvAmt) & ",," & "28" & "," & xTaxableValue & ","
                Filewrite.WriteLine(sLine)
            End If

            ' cntRow counts notes, not CSV rows, which matches the count query used for the
            ' progress bar's maximum.
            cntRow = cntRow + 1
            ' An error from setting the progress value is ignored, for example when more rows are
            ' read than were counted, so the export keeps going.
            Try
                ProgressBar1.Value = cntRow
            Catch exc As Exception
            End Try
        End While
        ' The reader is closed before the writer is closed and disposed, which flushes the CSV to
        ' disk. The connection stays open.
        CurrDr.Close()
        Filewrite.Close()
        Filewrite.Dispose()
    End Sub
End Class
