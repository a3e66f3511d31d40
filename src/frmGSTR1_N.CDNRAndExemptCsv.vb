' Writes two GSTR1 CSV files into the ExportedFile folder under ApplPath, named from CompName,
' FDate and TDate, deleting any earlier file of the same name first. CalCrDrWithGSTno_2 reads the
' period's credit notes from Cons_Party, totals each note's Tax_Calculator lines by tax rate, and
' writes one row per rate whose taxable total is nonzero. CalSaleExemptd_2 sums zero-rate sale
' lines four ways, by registered or unregistered party and by Cn_LC, and writes one summary row
' for each. Both methods share form-level state with the rest of the class: CurrConn, CurrCmd,
' CurrDr, TextFileName, totRecs, xTaxableValue, txtSubForm and ProgressBar1. FromDateString and
' ToDateString are pasted straight into the SQL, so they must already be valid date literals for
' the database.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the credit/debit note CSV with one row per note and tax rate. The rate totals live in
    ''' form-level tIGST/tSGST/tCGST fields that are reset for each note, so this method must not
    ''' run at the same time as other code that uses those fields.
    ''' </summary>
    Private Sub CalCrDrWithGSTno_2()
        Dim strTemp As String
        Dim c As Integer = 0
        Dim xVType As String
        Dim xNature As String
        Dim xAgstInv As String
        Dim xAgstInvDt As String = ""

        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_CDNR.csv"
        If File.Exists(ApplPath & "\ExportedFile\" & TextFileName) = True Then
            File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If

        Dim xDoctor As String
        Dim xPName As String
        Dim objWriter As New System.IO.StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)
        ' The header has 13 columns, and every data row below writes the same 13 fields in this
        ' order, leaving the reason and cess columns empty.
        strTemp = "GSTIN/UIN of Recipient,Invoice/Advance Receipt Number,Invoice/Advance Receipt date,Note/Refunt Voucher Number,Note/Refunt Voucher date,Document Type,Reason for issuing document,Place of Supply,Note/Refunt Voucher Value,Rate,Taxable Value,Cess Amount,Pre GST"
        objWriter.WriteLine(strTemp)
        txtSubForm.Text = "Cr/Dr Note With GST No"
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' This count leaves out the Bill_Series='SR' and Cn_clConv='Y' filters of the main query,
        ' so totRecs can be larger than the number of rows the loop reads, and the bar can stop
        ' short of its maximum.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE (VType='CREDIT NOTE') " & _
        " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo<>'' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        ' IIf evaluates both branches, but the count of a SELECT COUNT(*) is never null, so the
        ' zero branch only matters if the value comes back as DBNull.
        totRecs = IIf(Not IsDBNull(CurrDr("ID")), CurrDr("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0
        ' Only uncancelled credit notes with a GST number, series SR and Cn_clConv='Y' are
        ' exported. They are ordered by date and then number, so rows appear in the file in that
        ' order.
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE'  " & _
                " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' " & _
                " And Pr_GSTNo<>'' And Bill_Series='SR' And Cn_clConv='Y' ORDER BY VchrDt,VchrNo"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader

        Do While CurrDr.Read = True
            pGstNo = CurrDr!Pr_GstNo.ToString
            xPName = CurrDr!Pr_Name.ToString
            pGstNo = UCase(pGstNo)
            xVNo = CurrDr!VchrNo.ToString
            ' Keeps the last six characters of the trimmed voucher number, so CN0001234 becomes
            ' 001234, and a shorter number is kept whole.
            xVNo = Microsoft.VisualBasic.Right(Trim(xVNo), 6)
            xVdt = Format(CurrDr!Vchrdt, "dd/MM/yyyy")

            xCno = CurrDr!Cno.ToString
            TaxType = CurrDr!Cn_LC.ToString
            ' Splits the dd/MM/yyyy text by position: characters 1–2 are the day, 4–5 the month
            ' and 7–10 the year. The date is then rebuilt as day-Mon-year, using the first three
            ' characters of ReturnMonthName for the month.
            d1 = Mid(xVdt, 1, 2) : d2 = Mid(xVdt, 4, 2) : d3 = Mid(xVdt, 7, 4)
            cMonth = ReturnMonthName(d2)
            cMonth = Mid(cMonth, 1, 3)

            xVdt = (d1 & "-" & cMonth & "-" & d3)
            xInvAmt = Val(CurrDr!Cn_Net.ToString)
            ' Place of supply is written as state code, a hyphen, then state name. A name holding a
            ' comma or a quote is quoted, with inner quotes doubled, so it stays in its own column.
            xState = CurrDr!State_Code.ToString & "-" & CurrDr!State_Name.ToString
            If xState.IndexOfAny(New Char() {","c, """"c}) >= 0 Then xState = """" & xState.Replace("""", """""") & """"
            xVType = CurrDr!VType.ToString
            ' The query selects only CREDIT NOTE rows, so xNature comes out as C for every row
            ' written here.
            If xVType = "DEBIT NOTE" Then xNature = "D" Else xNature = "C"
            xDoctor = CurrDr!Cn_Doctor.ToString
            ' The fixed prefix "GST" is put before the original invoice number written in the
            ' invoice-number column.
            xAgstInv = "GST" & CurrDr!CN_AgnstInv.ToString
            ' If formatting the against-invoice date throws, xAgstInvDt keeps what it held before.
            ' That is the previous note's date, or the dd/MM/yyyy form if the failure came after
            ' Format succeeded.
            Try
                xAgstInvDt = Format(CurrDr!CN_AgnstInvDt, "dd/MM/yyyy")
                d1 = Mid(xAgstInvDt, 1, 2) : d2 = Mid(xAgstInvDt, 4, 2) : d3 = Mid(xAgstInvDt, 7, 4)
                cMonth = ReturnMonthName(d2)
                cMonth = Mid(cMonth, 1, 3)
                xAgstInvDt = (d1 & "-" & cMonth & "-" & d3)
            Catch ex As Exception

            End Try

            ' Only 15-character GST numbers produce rows. Other notes still advance the progress
            ' count but write nothing.
            If Len(pGstNo) = 15 Then
                CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator " & _
                    " WHERE Cno='" & xCno & "' And Tr_Canc<>'Y' ", CurrConn)
                dr1 = CurrCmd.ExecuteReader
                ' Running totals are cleared per note so that each note's rows carry only that
                ' note's lines.
                tIGSTAmt0 = 0 : tIgstAmt_25 = 0 : tIgstAmt3 = 0 : tIGSTAmt5 = 0 : tIGSTAmt12 = 0 : tIGSTAmt18 = 0 : tIGSTAmt28 = 0
                tIGSTTax5 = 0 : tIGSTTax12 = 0 : tIGSTTax18 = 0 : tIGSTTax28 = 0
                tSGSTAmt0 = 0 : tSGSTAmt_25 = 0 : tSGSTAmt3 = 0 : tSGSTAmt5 = 0 : tSGSTAmt12 = 0 : tSGSTAmt18 = 0 : tSGSTAmt28 = 0
                tSGSTTax5 = 0 : tSGSTTax12 = 0 : tSGSTTax18 = 0 : tSGSTTax28 = 0
                tCGSTAmt0 = 0 : tCGSTAmt_25 = 0 : tCGSTAmt3 = 0 : tCGSTAmt5 = 0 : tCGSTAmt12 = 0 : tCGSTAmt18 = 0 : tCGSTAmt28 = 0
                tCGSTTax5 = 0 : tCGSTTax12 = 0 : tCGSTTax18 = 0 : tCGSTTax28 = 0

                CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator " & _
                        " WHERE Cno='" & xCno & "' And Tr_Canc<>'Y' ", CurrConn)
                dr1 = CurrCmd.ExecuteReader

                Do While dr1.Read = True

                    ' Per-line slots are cleared so that, when they are added to the totals below,
                    ' only the slot matching this line's rate carries a value.
                    xIGSTAmt0 = 0 : xIgstAmt_25 = 0 : xIgstAmt3 = 0 : xIGSTAmt5 = 0 : xIGSTAmt12 = 0 : xIGSTAmt18 = 0 : xIGSTAmt28 = 0
                    xIGSTTax5 = 0 : xIGSTTax12 = 0 : xIGSTTax18 = 0 : xIGSTTax28 = 0
                    xSGSTAmt0 = 0 : xSGSTAmt_25 = 0 : xSGSTAmt3 = 0 : xSGSTAmt5 = 0 : xSGSTAmt12 = 0 : xSGSTAmt18 = 0 : xSGSTAmt28 = 0
                    xSGSTTax5 = 0 : xSGSTTax12 = 0 : xSGSTTax18 = 0 : xSGSTTax28 = 0
                    xCGSTAmt0 = 0 : xCGSTAmt_25 = 0 : xCGSTAmt3 = 0 : xCGSTAmt5 = 0 : xCGSTAmt12 = 0 : xCGSTAmt18 = 0 : xCGSTAmt28 = 0
                    xCGSTTax5 = 0 : xCGSTTax12 = 0 : xCGSTTax18 = 0 : xCGSTTax28 = 0

                    ' Val turns non-numeric or empty text into 0, so such a line adds nothing.
                    xTaxable = Math.Round(Val(dr1("Tr_TaxableAmt").ToString), 2)
                    xTax = Math.Round(Val(dr1("Tr_TaxAmt").ToString), 2)
                    xIgstPer = Val(dr1("Tr_Igst").ToString)
                    ' Half the rate goes to each of SGST and CGST, for example 18 gives 9 and 9.
                    xSgstPer = Math.Round(xIgstPer / 2, 2)
                    xCgstPer = Math.Round(xIgstPer / 2, 2)

                    ' For Cn_LC 'C', the whole taxable amount and tax go into the IGST slot for
                    ' the line's rate. A rate other than 0, 0.25, 3, 5, 12, 18 or 28 matches no
                    ' branch, so that line appears in no row.
                    If TaxType = "C" Then

                        If xIgstPer = 0 Then xIGSTAmt0 = xTaxable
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

                    ' For Cn_LC 'L', the taxable amount goes into both the SGST and CGST slots,
                    ' and the tax is halved. For example, taxable 1000 at 18 with tax 180 gives
                    ' SGST 1000/90 and CGST 1000/90.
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
                    End If

                    ' Each running total is rounded to two decimals after every addition, so the
                    ' rounding error does not build up across many lines.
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
                dr1.Close()

                ' The row's taxable value is the SGST total plus the IGST total. CGST is left out
                ' because it duplicates SGST for local notes, and a note has only one Cn_LC, so
                ' each line is counted once. For example, local 5% lines of 400 and 600 give a
                ' taxable value of 1000. Str puts a leading space before non-negative numbers.
                If tIGSTAmt0 + tSGSTAmt0 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt0 + tIGSTAmt0)
                    strTemp = pGstNo & "," & xAgstInv & "," & xAgstInvDt & "," & xVNo & "," & xVdt & "," & xNature & ",," & xState & ","
                    ' The note's whole net amount is repeated in the value column on every rate
                    ' row of the same note. The rate is written as text, cess is left empty, and
                    ' Pre GST is N.
                    strTemp = strTemp & Str(xInvAmt) & ",0," & xTaxableValue & ",,N"
                    objWriter.WriteLine(strTemp)
                End If
                If tIgstAmt_25 + tSGSTAmt_25 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)
                    strTemp = pGstNo & "," & xAgstInv & "," & xAgstInvDt & "," & xVNo & "," & xVdt & "," & xNature & ",," & xState & ","
                    strTemp = strTemp & Str(xInvAmt) & ",.25," & xTaxableValue & ",,N"
                    objWriter.WriteLine(strTemp)
                End If
                If tIgstAmt3 + tSGSTAmt3 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)
                    strTemp = pGstNo & "," & xAgstInv & "," & xAgstInvDt & "," & xVNo & "," & xVdt & "," & xNature & ",," & xState & ","
                    strTemp = strTemp & Str(xInvAmt) & ",3," & xTaxableValue & ",,N"
                    objWriter.WriteLine(strTemp)
                End If
                If tIGSTAmt5 + tSGSTAmt5 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)
                    strTemp = pGstNo & "," & xAgstInv & "," & xAgstInvDt & "," & xVNo & "," & xVdt & "," & xNature & ",," & xState & ","
                    strTemp = strTemp & Str(xInvAmt) & ",5," & xTaxableValue & ",,N"
                    objWriter.WriteLine(strTemp)
                End If
                If tIGSTAmt12 + tSGSTAmt12 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)
                    strTemp = pGstNo & "," & xAgstInv & "," & xAgstInvDt & "," & xVNo & "," & xVdt & "," & xNature & ",," & xState & ","
                    strTemp = strTemp & Str(xInvAmt) & ",12," & xTaxableValue & ",,N"
                    objWriter.WriteLine(strTemp)
                End If
                If tIGSTAmt18 + tSGSTAmt18 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)
                    strTemp = pGstNo & "," & xAgstInv & "," & xAgstInvDt & "," & xVNo & "," & xVdt & "," & xNature & ",," & xState & ","
                    strTemp = strTemp & Str(xInvAmt) & ",18," & xTaxableValue & ",,N"
                    objWriter.WriteLine(strTemp)
                End If
                If tIGSTAmt28 + tSGSTAmt28 <> 0 Then
                    xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)
                    strTemp = pGstNo & "," & xAgstInv & "," & xAgstInvDt & "," & xVNo & "," & xVdt & "," & xNature & ",," & xState & ","
                    strTemp = strTemp & Str(xInvAmt) & ",28," & xTaxableValue & ",,N"
                    objWriter.WriteLine(strTemp)
                End If
            End If
            ' c counts every note read, including ones that wrote no row, so it tracks the loop
            ' and not the file.
            c += 1
            ' Setting Value above Maximum throws, which can happen when the count query found
            ' fewer rows, so the error is ignored and the bar simply stays where it is.
            Try
                ProgressBar1.Value = c
            Catch ex As Exception

            End Try
        Loop
        ' The file is complete only once the writer is closed and its buffer flushed. An exception
        ' earlier in the loop leaves both the reader and the writer open.
        CurrDr.Close()
        objWriter.Close()
        objWriter.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the nil-rated/exempt summary from four SUM queries over uncancelled sale-invoice
    ''' lines with Tr_IGST=0. It does not read row by row, so the progress bar is set up but never
    ''' advanced from zero.
    ''' </summary>
    Private Sub CalSaleExemptd_2()
        Dim strTemp As String
        Dim c As Integer = 0

        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_EXEMP.csv"
        If File.Exists(ApplPath & "\ExportedFile\" & TextFileName) = True Then
            File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If

        Dim xIntraReg, xInterReg As Double
        Dim xIntraUnReg, xInterUnReg As Double
        Dim objWriter As New System.IO.StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)
        ' The header has four columns, but each row fills only the description and the first
        ' amount column, so exempt and non-GST stay empty.
        strTemp = "Description,Nil Rated Supplies,Exempted (other than nil rated/non GST supply ),Non-GST supplies"
        objWriter.WriteLine(strTemp)
        txtSubForm.Text = "Exempted/Nil Rated Sale"
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' This count only sets the bar's maximum. The loop-free code below never changes Value.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Tax_Calculator WHERE (VType='SALE INVOICE') " & _
        " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_IGST=0 ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        totRecs = IIf(Not IsDBNull(CurrDr("ID")), CurrDr("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0

        ' When no line matches, SUM returns NULL and ExecuteScalar gives DBNull. Converting that
        ' to Double throws, so the Catch turns an empty group, or any query failure, into 0.
        Try
            'Invoice Sales From Registered Persons LOCAL
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator " & _
                " WHERE (VType='SALE INVOICE') " & _
                " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_IGST=0 " & _
                " And Pr_GstNo<>'' And Cn_LC='L' ", CurrConn)
            ' The Object returned by ExecuteScalar is converted implicitly to Double, and then it
            ' is rounded to two decimals.
            xIntraReg = CurrCmd.ExecuteScalar
            xIntraReg = Math.Round(xIntraReg, 2)
        Catch ex As Exception
            xIntraReg = 0
        End Try

        ' The unregistered groups use Pr_GstNo='' and the registered ones use Pr_GstNo<>''. A row
        ' where Pr_GstNo is NULL matches neither comparison and is counted in no group.
        Try
            'Invoice Sales UnRegistered Persons LOCAL
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator " & _
                " WHERE (VType='SALE INVOICE') " & _
                " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_IGST=0 " & _
                " And Pr_GstNo='' And Cn_LC='L' ", CurrConn)
            xIntraUnReg = CurrCmd.ExecuteScalar
            xIntraUnReg = Math.Round(xIntraUnReg, 2)
        Catch ex As Exception
            xIntraUnReg = 0
        End Try

        ' The Cn_LC='C' sums feed the inter-state rows and the Cn_LC='L' sums feed the intra-state
        ' rows.
        Try
            'Invoice Sale to Registered Persons OutSide State
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator " & _
                " WHERE (VType='SALE INVOICE') " & _
                " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_IGST=0 " & _
                " And Pr_GstNo<>'' And Cn_LC='C' ", CurrConn)
            xInterReg = CurrCmd.ExecuteScalar
            xInterReg = Math.Round(xInterReg, 2)

        Catch ex As Exception
            xInterReg = 0
        End Try

        Try
            'Invoice Sales UnRegistered Persons OutSide State
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator " & _
                " WHERE (VType='SALE INVOICE') " & _
                " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_IGST=0 " & _
                " And Pr_GstNo='' And Cn_LC='C' ", CurrConn)
            xInterUnReg = CurrCmd.ExecuteScalar
            xInterUnReg = Math.Round(xInterUnReg, 2)

        Catch ex As Exception
            xInterUnReg = 0
        End Try

        ' Rows are written in a fixed order: inter registered, intra registered, inter
        ' unregistered, intra unregistered. Str(2500.5) writes " 2500.5", with a leading space.
        xTaxableValue = Str(xInterReg)
        strTemp = "Inter-State supplies to registered persons," & xTaxableValue
        objWriter.WriteLine(strTemp)

        xTaxableValue = Str(xIntraReg)
        strTemp = "Intra-State supplies to registered persons," & xTaxableValue
        objWriter.WriteLine(strTemp)

        xTaxableValue = Str(xInterUnReg)
        strTemp = "Inter-State supplies to unregistered persons," & xTaxableValue
        objWriter.WriteLine(strTemp)

        xTaxableValue = Str(xIntraUnReg)
        strTemp = "Intra-State supplies to unregistered persons," & xTaxableValue
        objWriter.WriteLine(strTemp)

        ' Closing flushes the buffered rows. Until then the file on disk may be empty or partial.
        objWriter.Close()
        objWriter.Dispose()

    End Sub


End Class
