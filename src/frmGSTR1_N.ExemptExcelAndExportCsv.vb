' Builds two GSTR1 outputs from the OleDb tables Tax_Calculator and Cons_Party. The first is a
' four-row summary of zero-IGST sale taxable value, written into the "exemp" sheet of an Excel
' workbook. The second is a CSV of export sale invoices. Both routines share form-level state: the
' connection CurrConn, the CurrCmd/CurrDr fields, the date-range SQL fragments, the row counter i
' and ProgressBar1, whose Maximum each routine sets from a COUNT query before it reads. The Excel
' routine opens strFileName through COM interop, writes with calculation off, saves, quits and
' passes each COM object to releaseObject. The CSV routine totals each export invoice's
' Tax_Calculator lines by GST rate and writes one row per non-zero rate, or a single rate-0 row
' for an untaxed invoice.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums the taxable amount of non-cancelled sale lines with zero IGST in the date range into
    ''' four buckets. The split is by registration (Pr_GstNo filled or empty) and by Cn_LC, where
    ''' 'L' is labelled intra-state and 'C' inter-state. The buckets are then written to sheet rows
    ''' 5 to 8, with the label in column A and the amount in column B.
    ''' </summary>
    Private Sub CalSaleExemptd()
        Dim n As Integer = 0
        ' Called before this routine starts its own Excel instance.
        KillExcelProcess()

        ' i is a form-level row counter; the summary starts at sheet row 5, and the rows above
        ' keep whatever the workbook already has.
        i = 5
        xlApp = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("exemp")

        ' Calculation is off while cells are written and back on before Save, so the workbook
        ' recalculates once and is saved in automatic mode.
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False

        txtSubForm.Text = "Exempted/Nil Rated Sale"

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' This COUNT only sizes the progress bar. FromDateString and ToDateString are concatenated
        ' into the SQL as they stand, so they must already be valid date literals for the
        ' provider.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Tax_Calculator WHERE (VType='SALE INVOICE') " & _
         " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" & _
         " And Tr_Canc<>'Y' And Tr_IGST=0 ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        CurrDr.Read()
        ' A NULL count becomes 0, which gives an empty progress range.
        totRecs = IIf(IsDBNull(CurrDr.Item("ID")) = False, CurrDr.Item("ID"), 0)

        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs

        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0
        Dim xIntraReg As Double
        Dim xInterReg As Double
        Dim xIntraUnReg As Double
        Dim xInterUnReg As Double

        Try
            ' Each of the four sums has its own Try. When no row matches, ExecuteScalar yields
            ' DBNull, and assigning that to a Double throws. The Catch then sets the bucket to 0,
            ' so one empty bucket does not abort the summary.
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE (VType='SALE INVOICE') " & _
             " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" & _
             " And Tr_Canc<>'Y' And Tr_IGST=0 And Pr_GstNo<>'' And Cn_LC='L' ", CurrConn)
            xIntraReg = CurrCmd.ExecuteScalar()

            ' Rounded to 2 decimals, e.g. 1234.567 becomes 1234.57.
            xIntraReg = System.Math.Round(xIntraReg, 2)

        Catch ex As Exception
            xIntraReg = 0
        End Try

        Try
            ' Unregistered means Pr_GstNo = ''. A NULL Pr_GstNo matches neither this filter nor
            ' the registered one, so such rows land in no bucket.
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE (VType='SALE INVOICE') " & _
             " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" & _
             " And Tr_Canc<>'Y' And Tr_IGST=0 And Pr_GstNo='' And Cn_LC='L' ", CurrConn)
            xIntraUnReg = CurrCmd.ExecuteScalar()
            xIntraUnReg = System.Math.Round(xIntraUnReg, 2)
        Catch ex As Exception
            xIntraUnReg = 0
        End Try


        Try
            ' Cn_LC='C' rows feed the inter-state lines of the sheet.
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE (VType='SALE INVOICE') " & _
             " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" & _
             " And Tr_Canc<>'Y' And Tr_IGST=0 And Pr_GstNo<>'' And Cn_LC='C' ", CurrConn)
            xInterReg = CurrCmd.ExecuteScalar()

            xInterReg = System.Math.Round(xInterReg, 2)

        Catch ex As Exception
            xInterReg = 0
        End Try

        Try
            CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE (VType='SALE INVOICE') " & _
             " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" & _
             " And Tr_Canc<>'Y' And Tr_IGST=0 And Pr_GstNo='' And Cn_LC='C' ", CurrConn)
            xInterUnReg = CurrCmd.ExecuteScalar()
            xInterUnReg = System.Math.Round(xInterUnReg, 2)
        Catch ex As Exception
            xInterUnReg = 0
        End Try


        ' Str uses a period as the decimal separator and adds a leading space for non-negative
        ' numbers, e.g. 1500.5 becomes " 1500.5". The cell is given that string, not a Double.
        xTaxableValue = Str(xInterReg)
        ' The row order is fixed: inter-state registered, intra-state registered, inter-state
        ' unregistered, intra-state unregistered, each row advancing i by one.
        xlWorkSheet.Cells(i, 1).Value = "Inter-State supplies to registered persons"
        xlWorkSheet.Cells(i, 2).Value = xTaxableValue
        i = i + 1

        xTaxableValue = Str(xIntraReg)
        xlWorkSheet.Cells(i, 1).Value = "Intra-State supplies to registered persons"
        xlWorkSheet.Cells(i, 2).Value = xTaxableValue
        i = i + 1

        xTaxableValue = Str(xInterUnReg)
        xlWorkSheet.Cells(i, 1).Value = "Inter-State supplies to unregistered persons"
        xlWorkSheet.Cells(i, 2).Value = xTaxableValue
        i = i + 1

        xTaxableValue = Str(xIntraUnReg)
        xlWorkSheet.Cells(i, 1).Value = "Intra-State supplies to unregistered persons"
        xlWorkSheet.Cells(i, 2).Value = xTaxableValue
        i = i + 1

        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic

        ' The workbook is saved back to strFileName and Excel is quit before the COM references
        ' are released.
        xlWorkBook.Save()
        xlWorkBook.Close()
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

    End Sub
    ''' <summary>
    ''' Releases the runtime-callable wrapper's hold on a COM object and then forces a garbage
    ''' collection. Once nothing in the process references Excel, it can exit. A failure inside the
    ''' release is swallowed, and the collection still runs from Finally.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Collecting and waiting for finalizers also frees unreferenced wrappers that were
            ' never passed here, such as the Range objects returned by the Cells(...) calls.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the export-invoice CSV from non-cancelled sale invoices with Cn_Lc='I' in the date
    ''' range. A taxed invoice gets one row per GST rate it carries; an untaxed invoice gets a
    ''' single row. Every row has the nine header columns, with port code and shipping bill fields
    ''' left empty.
    ''' </summary>
    Private Sub CalExport_2()
        Dim strLine As String
        Dim n As Integer = 0
        Dim xTax As Double = 0

        ' The file name is built from CompName, FDate and TDate, and any earlier file of that name
        ' is replaced. The ExportedFile folder under ApplPath must exist, or the StreamWriter
        ' constructor throws.
        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_Exp.csv"
        If System.IO.File.Exists(ApplPath & "\ExportedFile\" & TextFileName) = True Then
            System.IO.File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If
        Dim sw As StreamWriter = New StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)
        strLine = "Export Type,Invoice Number,Invoice date,Invoice Value,Port Code,Shipping Bill No,Shipping Bill Date,Rate,Taxable Value"
        sw.WriteLine(strLine)
        txtSubForm.Text = "Export Bills"
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' Counts the same invoices the main query reads, only to set the progress bar range.
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='SALE INVOICE' " & _
        " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" & _
        " And Cn_Lc='I' And Cn_Canc<>'Y' ", CurrConn)

        CurrDr = CurrCmd.ExecuteReader()
        CurrDr.Read()
        totRecs = IIf(IsDBNull(CurrDr.Item("ID")) = False, CurrDr.Item("ID"), 0)

        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs

        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Same filter as the count, ordered by date and then voucher number, so CSV rows come out
        ' in chronological order.
        strSQL = "SELECT * FROM Cons_Party WHERE VType='SALE INVOICE' " & _
        " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")" & _
        " And Cn_Lc='I' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "

        CurrCmd = New OleDbCommand(strSQL, CurrConn)

        CurrDr = CurrCmd.ExecuteReader()

        While CurrDr.Read
            pGstNo = CurrDr.Item("Pr_GstNo").ToString
            pGstNo = UCase(pGstNo)


            xVNo = CurrDr.Item("VchrNo").ToString
            ' The invoice number is Invoice_Type followed by the last six characters of the
            ' trimmed VchrNo. For example, type "EX" with VchrNo " 0001234" gives "EX001234"; a
            ' VchrNo shorter than six characters is kept whole.
            xVNo = CurrDr("Invoice_Type").ToString & Strings.Right(Trim(xVNo) & "", 6)

            ' The date goes out as day/month/four-digit year with slashes.
            xVdt = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
            xInvAmt = Val(CurrDr.Item("Cn_Net").ToString)
            xTax = Val(CurrDr.Item("Cn_Tax").ToString)
            xCno = CurrDr.Item("CNo").ToString
            TaxType = CurrDr.Item("Cn_LC").ToString
            ' Cn_Tax sets the export type: positive tax gives WPAY, and zero or negative gives
            ' WOPAY. The If below repeats the same test to choose between the per-rate breakdown
            ' and the single untaxed row.
            If xTax > 0 Then
                xInvType = "WPAY"
            Else
                xInvType = "WOPAY"
            End If

            ' Get IGST/CGST/SGST
            If xTax > 0 Then


                ' The per-invoice totals are form-level fields, so they are cleared here;
                ' otherwise they would carry the previous invoice's amounts.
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
                ' Fetches every non-cancelled line of this invoice by CNo. OleDb binds parameters
                ' by position, so the name "@Cno" is only a label for the single ?.
                CurrCmd = New OleDbCommand("SELECT Tr_TaxableAmt,Tr_TaxAmt,Tr_Igst FROM Tax_Calculator WHERE " & _
                "Cno=? And Tr_Canc<>'Y' ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Cno", xCno)

                '0.25,3,5,12,18,28
                dr1 = CurrCmd.ExecuteReader()
                While dr1.Read
                    ' The per-line buckets are cleared so each line's amount lands only in the
                    ' bucket for its own rate.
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
                    ' Val reads the leading number in the text, so an empty or non-numeric field
                    ' counts as 0.
                    xTaxable = System.Math.Round(Val(dr1.Item("Tr_TaxableAmt").ToString), 2)
                    xTax = System.Math.Round(Val(dr1.Item("Tr_TaxAmt").ToString), 2)
                    xIgstPer = Val(dr1.Item("Tr_Igst").ToString)
                    ' The SGST and CGST rates are each half the IGST rate, rounded to 2 decimals,
                    ' e.g. 18 gives 9 and 0.25 gives 0.13.
                    xSgstPer = System.Math.Round(xIgstPer / 2, 2)
                    xCgstPer = System.Math.Round(xIgstPer / 2, 2)

                    ' TaxType comes from Cn_LC, and the outer query only returns rows with
                    ' Cn_Lc='I'. For these invoices that value is not "L", so the IGST branch
                    ' below is the one taken.
                    If TaxType = "L" Then
                        ' Get Sgst and CGst
                        If xIgstPer = 0.0 Then
                            xSGSTAmt0 = xTaxable
                            xCGSTAmt0 = xTaxable
                        End If
                        If xIgstPer = 0.25 Then
                            xSGSTAmt_25 = xTaxable
                            xCGSTAmt_25 = xTaxable
                            xSGSTAmt_25 = System.Math.Round(xTax / 2, 2)
                            xCGSTAmt_25 = System.Math.Round(xTax / 2, 2)
                        End If
                        If xIgstPer = 3 Then
                            xSGSTAmt3 = xTaxable
                            xCGSTAmt3 = xTaxable
                            xSGSTAmt3 = System.Math.Round(xTax / 2, 2)
                            xCGSTAmt3 = System.Math.Round(xTax / 2, 2)
                        End If
                        If xIgstPer = 5 Then
                            xSGSTAmt5 = xTaxable
                            xCGSTAmt5 = xTaxable
                            xSGSTTax5 = System.Math.Round(xTax / 2, 2)
                            xCGSTAmt5 = System.Math.Round(xTax / 2, 2)
                        End If
                        If xIgstPer = 12 Then
                            xSGSTAmt12 = xTaxable
                            xCGSTAmt12 = xTaxable
                            xSGSTTax12 = System.Math.Round(xTax / 2, 2)
                            xCGSTTax12 = System.Math.Round(xTax / 2, 2)
                        End If
                        If xIgstPer = 18 Then
                            xSGSTAmt18 = xTaxable
                            xCGSTAmt18 = xTaxable
                            xSGSTTax18 = System.Math.Round(xTax / 2, 2)
                            xCGSTTax18 = System.Math.Round(xTax / 2, 2)
                        End If
                        If xIgstPer = 28 Then
                            xSGSTAmt28 = xTaxable
                            xCGSTAmt28 = xTaxable
                            xSGSTTax28 = System.Math.Round(xTax / 2, 2)
                            xCGSTTax28 = System.Math.Round(xTax / 2, 2)
                        End If
                    Else

                        ' The rate must equal 0, 0.25, 3, 5, 12, 18 or 28 exactly. A line with any
                        ' other Tr_Igst fills no bucket, so it adds nothing to the CSV.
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

                    ' Each running total is rounded to 2 decimals after every add. For example,
                    ' two 18% lines of 1000.25 and 499.75 give tIGSTAmt18 = 1500.
                    tIGSTAmt0 = System.Math.Round(tIGSTAmt0 + xIGSTAmt0, 2)
                    tIgstAmt_25 = System.Math.Round(tIgstAmt_25 + xIgstAmt_25, 2)
                    tIgstTax_25 = System.Math.Round(tIgstTax_25 + xIgstTax_25, 2)
                    tIgstAmt3 = System.Math.Round(tIgstAmt3 + xIgstAmt3, 2)
                    tIgstTax3 = System.Math.Round(tIgstTax3 + xIgstTax3, 2)
                    tIGSTAmt5 = System.Math.Round(tIGSTAmt5 + xIGSTAmt5, 2)
                    tIGSTTax5 = System.Math.Round(tIGSTTax5 + xIGSTTax5, 2)
                    tIGSTAmt12 = System.Math.Round(tIGSTAmt12 + xIGSTAmt12, 2)
                    tIGSTTax12 = System.Math.Round(tIGSTTax12 + xIGSTTax12, 2)
                    tIGSTAmt18 = System.Math.Round(tIGSTAmt18 + xIGSTAmt18, 2)
                    tIGSTTax18 = System.Math.Round(tIGSTTax18 + xIGSTTax18, 2)
                    tIGSTAmt28 = System.Math.Round(tIGSTAmt28 + xIGSTAmt28, 2)
                    tIGSTTax28 = System.Math.Round(tIGSTTax28 + xIGSTTax28, 2)

                    tSGSTAmt0 = System.Math.Round(tSGSTAmt0 + xSGSTAmt0, 2)
                    tSGSTAmt_25 = System.Math.Round(tSGSTAmt_25 + xSGSTAmt_25, 2)
                    tSGSTTax_25 = System.Math.Round(tSGSTTax_25 + xSGSTTax_25, 2)
                    tSGSTAmt3 = System.Math.Round(tSGSTAmt3 + xSGSTAmt3, 2)
                    tSGSTTax3 = System.Math.Round(tSGSTTax3 + xSGSTTax3, 2)
                    tSGSTAmt5 = System.Math.Round(tSGSTAmt5 + xSGSTAmt5, 2)
                    tSGSTTax5 = System.Math.Round(tSGSTTax5 + xSGSTTax5, 2)
                    tSGSTAmt12 = System.Math.Round(tSGSTAmt12 + xSGSTAmt12, 2)
                    tSGSTTax12 = System.Math.Round(tSGSTTax12 + xSGSTTax12, 2)
                    tSGSTAmt18 = System.Math.Round(tSGSTAmt18 + xSGSTAmt18, 2)
                    tSGSTTax18 = System.Math.Round(tSGSTTax18 + xSGSTTax18, 2)
                    tSGSTAmt28 = System.Math.Round(tSGSTAmt28 + xSGSTAmt28, 2)
                    tSGSTTax28 = System.Math.Round(tSGSTTax28 + xSGSTTax28, 2)

                    tCGSTAmt0 = System.Math.Round(tCGSTAmt0 + xCGSTAmt0, 2)
                    tCGSTAmt_25 = System.Math.Round(tCGSTAmt_25 + xCGSTAmt_25, 2)
                    tCGSTTax_25 = System.Math.Round(tCGSTTax_25 + xCGSTTax_25, 2)
                    tCGSTAmt3 = System.Math.Round(tCGSTAmt3 + xCGSTAmt3, 2)
                    tCGSTTax3 = System.Math.Round(tCGSTTax3 + xCGSTTax3, 2)
                    tCGSTAmt5 = System.Math.Round(tCGSTAmt5 + xCGSTAmt5, 2)
                    tCGSTTax5 = System.Math.Round(tCGSTTax5 + xCGSTTax5, 2)
                    tCGSTAmt12 = System.Math.Round(tCGSTAmt12 + xCGSTAmt12, 2)
                    tCGSTTax12 = System.Math.Round(tCGSTTax12 + xCGSTTax12, 2)
                    tCGSTAmt18 = System.Math.Round(tCGSTAmt18 + xCGSTAmt18, 2)
                    tCGSTTax18 = System.Math.Round(tCGSTTax18 + xCGSTTax18, 2)
                    tCGSTAmt28 = System.Math.Round(tCGSTAmt28 + xCGSTAmt28, 2)
                    tCGSTTax28 = System.Math.Round(tCGSTTax28 + xCGSTTax28, 2)
                End While

                dr1.Close()

                ' A row is written only for a rate whose IGST-plus-SGST taxable total is non-zero.
                ' The invoice number, date and full invoice value repeat on every row of the same
                ' invoice.
                If (tIGSTAmt0 + tSGSTAmt0) <> 0 Then

                    xTaxableValue = Str(tSGSTAmt0 + tIGSTAmt0)

                    ' The fields are type, number, date and value, then three empty fields (port
                    ' code, shipping bill number, shipping bill date), then the rate and the
                    ' taxable value.
                    strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",0," & xTaxableValue
                    sw.WriteLine(strLine)
                    ' Here i only counts written rows; the order of lines in the file comes from
                    ' the StreamWriter alone.
                    i += 1
                End If
                If (tIgstAmt_25 + tSGSTAmt_25) <> 0 Then

                    xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)

                    strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",.25," & xTaxableValue
                    sw.WriteLine(strLine)
                    i += 1
                End If
                If (tIgstAmt3 + tSGSTAmt3) <> 0 Then

                    xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)

                    strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",3," & xTaxableValue
                    sw.WriteLine(strLine)
                    i += 1
                End If
                If (tIGSTAmt5 + tSGSTAmt5) <> 0 Then

                    xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)

                    strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",5," & xTaxableValue
                    sw.WriteLine(strLine)
                    i += 1
                End If
                If (tIGSTAmt12 + tSGSTAmt12) <> 0 Then

                    xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)

                    strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",12," & xTaxableValue
                    sw.WriteLine(strLine)
                    i += 1
                End If
                If (tIGSTAmt18 + tSGSTAmt18) <> 0 Then

                    xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)

                    ' For example, an invoice EX001234 with Cn_Net 1770 and one 18% line of
                    ' taxable 1500 produces "WPAY,EX001234,<date>, 1770,,,,18, 1500".
                    strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",18," & xTaxableValue
                    sw.WriteLine(strLine)
                    i += 1
                End If
                If (tIGSTAmt28 + tSGSTAmt28) <> 0 Then
                    xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)

                    strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",28," & xTaxableValue
                    sw.WriteLine(strLine)
                    i += 1
                End If


            Else ' No GST

                ' An untaxed invoice skips the line lookup and reports its whole Cn_Net value as
                ' taxable at rate 0, in one row.
                xTaxableValue = Str(xInvAmt)

                strLine = xInvType & "," & xVNo & "," & xVdt & "," & Str(xInvAmt) & "," & "," & "," & ",0," & xTaxableValue
                sw.WriteLine(strLine)
                i += 1
            End If

            n = n + 1

            ' The count and the read are separate queries, so n can pass Maximum if rows appear in
            ' between. Setting Value past Maximum throws, and the empty Catch lets the export
            ' continue.
            Try
                ProgressBar1.Value = n
            Catch ex As Exception

            End Try

        End While
        ' Close flushes the buffered lines to the file.
        sw.Close()
        sw.Dispose()

    End Sub

End Class
