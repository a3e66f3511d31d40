' Builds the HSN-wise summary of the GSTR-1 return in two forms: CalHSN fills the "hsn" sheet of
' the Excel workbook named by strFileName, and CalHSN_2 writes a comma-separated file under
' ApplPath\ExportedFile. Both follow the same path. A distinct list of HSN code and IGST rate
' pairs from Print_File drives one Tax_Calculator query per pair, and its rows are summed into
' taxable value and tax. When Cn_LC is "L" the tax is split into central and state halves;
' otherwise it is kept whole as integrated tax. Each pair then takes its description and unit from
' HSNCodeList before its line is written. Both methods share the form's connection CurrConn, its
' command and reader fields, and FromDateString and ToDateString, which must be set before either
' runs.
Imports System.IO
Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one sheet row per HSN code and IGST rate pair. The pair's tax and value columns are
    ''' the sums of its sale invoice rows and its qualifying credit note rows in the date range.
    ''' </summary>
    Private Sub CalHSN()
        Dim xHsnCode As String
        Dim strHsnDesc As String
        Dim xUQC As String
        Dim xTaxableAmt As Double
        Dim xTaxAmt As Double
        Dim xHsnIgstPer As Double
        Dim xB2BVal As Double
        Dim xB2BNorm, xB2BNormTax As Double
        Dim xB2CLarge As Double
        Dim xxB2BVal As Double
        Dim xxB2BNorm, xxB2BNormTax As Double
        Dim xxB2CLarge As Double
        Dim xPartCGST, xPartSGST As Double
        Dim xxPartCGST, xxPartSGST As Double
        Dim xNilRated As Double
        Dim xNonGST As Double
        Dim xTotQty As Double
        Dim xTotCrNote As Double
        Dim xTotAmt As Double
        Dim xCount As Integer = 0

        KillExcelProcess()
        ' i is the sheet row counter and is not declared here. Data starts at row 5, so rows 1 to
        ' 4 of the workbook stay as they are.
        i = 5
        xlApp = New Microsoft.Office.Interop.Excel.Application()
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("hsn")
        ' Calculation is switched to manual so that each cell written below does not trigger a
        ' recalculation of the workbook. It is switched back before the save.
        xlApp.Calculation = Microsoft.Office.Interop.Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False


        txtSubForm.Text = "HSN Code Wise"
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The count of uncancelled Cons_Party rows for the company only sets the progress bar's
        ' maximum. A null count gives 0.
        CurrCmd = New OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE Company_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader()
        CurrDr.Read()
        totRecs = CInt(IIf(IsDBNull(CurrDr("ID")) = False, CurrDr("ID"), 0))
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ProgressBar1.Value = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        '=======================================================================================
        strSQL = "SELECT Distinct Itm_HsnCode,Tr_IGST FROM Print_File WHERE (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y'  And VType='SALE INVOICE' ORDER BY Itm_HsnCode,Tr_Igst"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn) 'Query
        CurrDr = CurrCmd.ExecuteReader()
        Do While CurrDr.Read()
            xHsnCode = CurrDr("Itm_HsnCode").ToString
            xHsnIgstPer = Val(CurrDr("Tr_IGST").ToString)
            xTotQty = 0
            xNilRated = 0
            xxB2BNorm = 0
            xxB2BVal = 0
            xxB2CLarge = 0
            xNonGST = 0
            xxB2BNormTax = 0
            xxPartSGST = 0
            xxPartCGST = 0
            strSQL = "SELECT * FROM Tax_Calculator WHERE (Vtype='SALE INVOICE' Or Vtype='CREDIT NOTE') " & _
                        " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_HsnCode=? And Tr_IGST=" & xHsnIgstPer & " "
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn) 'Qurery
            CurrCmd.Parameters.AddWithValue("?", xHsnCode)
            dr1 = CurrCmd.ExecuteReader()
            ' The per-row figures are reset for each record, so each row adds only its own share
            ' to the pair totals below. A row whose type matches neither branch adds zero tax.
            Do While dr1.Read()

                xB2CLarge = 0
                xB2BVal = 0
                xB2BNorm = 0
                xIgstPer = 0
                xCgstPer = 0
                xSgstPer = 0
                xB2BNormTax = 0
                xPartCGST = 0
                xPartSGST = 0
                xTaxableAmt = Math.Round(Val(dr1("Tr_TaxableAmt").ToString), 2)
                xTaxAmt = Math.Round(Val(dr1("Tr_TaxAmt").ToString), 2)
                BType = dr1("Bill_Type").ToString
                ' Qty, Free, Rate, TaxType, BType, cVType and totQty are not declared in this
                ' method, so they are class-level state shared with other code. Qty is pure weight
                ' issued plus received.
                Qty = Val(dr1("Tr_PureWIss").ToString) + Val(dr1("Tr_PureWREc").ToString)
                Free = Val(dr1("Tr_IssFree").ToString) + Val(dr1("Tr_RecFree").ToString)
                ' Return bills replace that quantity with Tr_Uiss. Free is not affected.
                If BType = "RET" Then Qty = Val(dr1("Tr_Uiss").ToString)
                TaxType = dr1("Cn_LC").ToString
                Rate = Val(dr1("Tr_TrdCp").ToString)
                cVType = dr1("VType")
                Dim xCnClConv = dr1("Cn_ClConv").ToString
                Dim xBillSeries = dr1("Bill_Series").ToString
                xIgstPer = Val(dr1("Tr_Igst").ToString)
                xSgstPer = Math.Round(xIgstPer / 2, 2)
                xCgstPer = Math.Round(xIgstPer / 2, 2)
                totQty = Math.Round(Qty + Free, 2)
                xTotAmt = Rate * Qty
                xTotQty = xTotQty + IIf(cVType = "CREDIT NOTE" And xCnClConv = "Y" And xBillSeries = "SR", -(Qty + Free), Qty + Free)
                ' Rate*Qty leaves out free quantity. Its running total xNilRated is used only to
                ' decide whether the pair gets a row. For example, Rate 50 and Qty 2 add 100.
                xTotAmt = Rate * Qty
                If cVType = "SALE INVOICE" Then
                    If TaxType = "L" Then
                        xB2BVal = xTaxableAmt
                        xPartSGST = Math.Round(xTaxAmt / 2, 2)
                        ' Each half is rounded separately, so CGST plus SGST is always an even
                        ' number of cents. It differs from a tax with an odd number of cents by
                        ' one cent.
                        xPartCGST = Math.Round(xTaxAmt / 2, 2)
                    Else
                        xB2BNorm = xTaxableAmt
                        xB2BNormTax = xTaxAmt
                    End If
                End If
                ' Only credit notes with Cn_ClConv "Y" and series SR are counted, and they are
                ' counted as negatives, their quantity too. Other credit notes keep the zeroed
                ' figures. Their quantity and Rate*Qty still reach xTotQty and xNilRated.
                If cVType = "CREDIT NOTE" And xCnClConv = "Y" And xBillSeries = "SR" Then
                    If TaxType = "L" Then
                        ' The tax is negated before the halves are taken, so both halves come out
                        ' negative and reduce the pair's central and state totals.
                        xTaxAmt = -xTaxAmt
                        xB2BVal = -xTaxableAmt
                        xPartSGST = Math.Round(xTaxAmt / 2, 2)
                        xPartCGST = Math.Round(xTaxAmt / 2, 2)
                        xTotCrNote = xTotCrNote + xTaxableAmt
                    Else
                        xB2BNorm = -xTaxableAmt
                        xB2BNormTax = -xTaxAmt

                    End If
                End If

                ' Sums are rounded to two places after each addition, which keeps drift from the
                ' double arithmetic out of the written figures.
                xNilRated = Math.Round(xNilRated + xTotAmt, 2)
                xxB2BNorm = Math.Round(xxB2BNorm + xB2BNorm, 2)
                xxB2BVal = Math.Round(xxB2BVal + xB2BVal, 2)
                xxB2BNormTax = Math.Round(xxB2BNormTax + xB2BNormTax, 2)
                xxPartCGST = Math.Round(xxPartCGST + xPartCGST, 2)
                xxPartSGST = Math.Round(xxPartSGST + xPartSGST, 2)
                ' xNonGST is reset to zero on every row, so the last column of each line is always
                ' zero.
                xNonGST = 0

            Loop
            dr1.Close()
            Try
                strSQL = "SELECT * FROM HSNCodeList WHERE HsnCode=?"
                CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn) 'Qurery
                CurrCmd.Parameters.AddWithValue("?", xHsnCode)
                dr1 = CurrCmd.ExecuteReader()
                ' Only the first matching HSNCodeList row is used. When there is no row, or when
                ' the lookup throws, the description "MED-Medicines" and the unit "NOS-Numbers"
                ' are used.
                If dr1.HasRows Then
                    dr1.Read()
                    strHsnDesc = dr1("HSNDescription").ToString
                    xUQC = dr1("UQC").ToString
                Else
                    strHsnDesc = "MED-Medicines"
                    xUQC = "NOS-Numbers"
                End If
                dr1.Close()
            Catch ex As Exception
                strHsnDesc = "MED-Medicines"
                xUQC = "NOS-Numbers"
            End Try
            ' A blank UQC in the list also falls back to "NOS-Numbers".
            If xUQC = "" Then xUQC = "NOS-Numbers"
            ' Commas, semicolons and full stops become "/", so "Gold, plain." is written as "Gold/
            ' plain/".
            strHsnDesc = Replace(strHsnDesc, ",", "/")
            strHsnDesc = Replace(strHsnDesc, ";", "/")
            strHsnDesc = Replace(strHsnDesc, ".", "/")
            ' A pair is written only when the summed Rate*Qty is not zero. Rows whose Tr_TrdCp is
            ' all zero are therefore skipped even if they carry taxable value, and amounts of
            ' opposite sign can also cancel to zero.
            If xNilRated <> 0 Then
                xlWorkSheet.Cells(i, 1).Value = xHsnCode
                xlWorkSheet.Cells(i, 2).Value = strHsnDesc
                xlWorkSheet.Cells(i, 3).Value = xUQC
                ' Str formats the numbers without regard to culture and puts a leading space
                ' before non-negative values.
                xlWorkSheet.Cells(i, 4).Value = Str(xTotQty)
                ' Total value is taxable value plus all three taxes. For example, a local taxable
                ' value of 1000 with tax 30 gives CGST 15 and SGST 15, so this column shows 1030
                ' and column 7 shows 1000.
                xlWorkSheet.Cells(i, 5).Value = Str(xxB2BNorm + xxB2BVal + xxB2BNormTax + xxPartCGST + xxPartSGST + xNonGST)
                xlWorkSheet.Cells(i, 6).Value = xHsnIgstPer
                xlWorkSheet.Cells(i, 7).Value = Str(xxB2BNorm + xxB2BVal)
                xlWorkSheet.Cells(i, 8).Value = Str(xxB2BNormTax)
                xlWorkSheet.Cells(i, 9).Value = Str(xxPartCGST)
                xlWorkSheet.Cells(i, 10).Value = Str(xxPartSGST)
                xlWorkSheet.Cells(i, 11).Value = Str(xNonGST)
                i = i + 1
            End If
        Loop
        ' Calculation is restored before Save, so the saved workbook recalculates automatically
        ' when it is next opened.
        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Microsoft.Office.Interop.Excel.XlCalculation.xlCalculationAutomatic
        xlWorkBook.Save()
        xlWorkBook.Close()
        xlApp.Quit()

        ' The COM references are handed to releaseObject only after Quit, once the workbook is
        ' closed.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

    End Sub

    ''' <summary>
    ''' Writes the same HSN summary as a CSV file, but as separate gold and silver lines per HSN
    ''' code and rate pair. It uses the column order of the header line written first.
    ''' </summary>
    Private Sub CalHSN_2()

        Dim xHsnCode As String
        Dim strHsnDesc As String
        Dim xUQC As String
        Dim xTaxableAmt As Double
        Dim xTaxAmt As Double
        Dim xHsnIgstPer As Double
        Dim xB2BVal As Double
        Dim xB2BNorm, xB2BNormTax As Double
        Dim xB2CLarge As Double
        Dim xxB2BVal As Double
        Dim xxB2BNorm, xxB2BNormTax As Double
        Dim xxB2CLarge As Double
        Dim xPartCGST, xPartSGST As Double
        Dim xxPartCGST, xxPartSGST As Double
        Dim xNilRated As Double
        Dim xNonGST As Double
        Dim xTotQty As Double
        Dim VchrNo As String
        Dim xTotCrNote As Double = 0
        Dim xMetal As String
        Dim xTotAmt As Double

        ' The file name is built from the company name and the two date strings, and the file goes
        ' in the ExportedFile folder under ApplPath.
        TextFileName = CompName & "_" & FDate & "_" & TDate & "_GSTR1_HSN.csv"

        ' Any earlier export for the same company and dates is removed first, so the file holds
        ' only this run's lines.
        If File.Exists(ApplPath & "\ExportedFile\" & TextFileName) Then
            File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If

        Dim OW As StreamWriter = New StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)
        Dim TextLine As String
        Dim xGoldTaxAmt, xSilverTaxAmt As Double
        Dim xGoldCGST, xSilverCGST, xGoldSGST, xSilverSGST, xGoldIGST, xSilverIGST As Double
        Dim xGoldQty, xSilverQty As Double
        TextLine = "HSN,Description,UQC,Total Quantity,Total Value,Taxable Value,Rate,Integrated Tax Amount,Central Tax Amount,State/UT Tax Amount,Cess Amount"
        OW.WriteLine(TextLine)
        txtSubForm.Text = "HSN Code Wise"
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE Company_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader()
        CurrDr.Read()
        totRecs = CInt(IIf(IsDBNull(CurrDr("ID")) = False, CurrDr("ID"), 0))
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        '=======================================================================================
        strSQL = "SELECT Distinct Itm_HsnCode,Tr_IGST FROM Print_File WHERE (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And VType='SALE INVOICE' And Tr_Canc<>'Y' ORDER BY Itm_HsnCode,Tr_Igst"
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn) 'Query
        CurrDr = CurrCmd.ExecuteReader()
        Do While CurrDr.Read()
            xHsnCode = CurrDr("Itm_HsnCode").ToString
            xHsnIgstPer = Val(CurrDr("Tr_IGST").ToString)
            xTotQty = 0
            xNilRated = 0
            xxB2BNorm = 0
            xxB2BVal = 0
            xxB2CLarge = 0
            xNonGST = 0
            xxB2BNormTax = 0
            xxPartSGST = 0
            xxPartCGST = 0
            ' The metal totals are reset for each pair, so each line reflects only that HSN code
            ' and rate.
            xSilverTaxAmt = 0
            xSilverCGST = 0
            xSilverSGST = 0
            xGoldTaxAmt = 0
            xGoldCGST = 0
            xGoldSGST = 0
            xSilverIGST = 0
            xGoldIGST = 0
            xSilverQty = 0
            xGoldQty = 0
            strSQL = "SELECT * FROM Tax_Calculator WHERE (Vtype='SALE INVOICE' Or Vtype='CREDIT NOTE') " & _
                        " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' And Tr_HsnCode=? And Tr_IGST=" & xHsnIgstPer & " "
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn) 'Qurery
            CurrCmd.Parameters.AddWithValue("?", xHsnCode)
            dr1 = CurrCmd.ExecuteReader()
            Do While dr1.Read()

                xB2CLarge = 0
                xB2BVal = 0
                xB2BNorm = 0
                xIgstPer = 0
                xCgstPer = 0
                xSgstPer = 0
                xB2BNormTax = 0
                xPartCGST = 0
                xPartSGST = 0
                xTaxableAmt = Math.Round(Val(dr1("Tr_TaxableAmt").ToString), 2)
                xTaxAmt = Math.Round(Val(dr1("Tr_TaxAmt").ToString), 2)
                BType = dr1("Bill_Type").ToString
                VchrNo = dr1("VchrNo").ToString
                ' Quantity here is pure weight issued plus received, as for the Excel sheet.
                Qty = Val(dr1("Tr_PureWIss").ToString) + Val(dr1("Tr_PureWREc").ToString)
                TaxType = dr1("Cn_LC").ToString
                Rate = Val(dr1("Tr_TrdCp").ToString)
                cVType = dr1("VType")
                Dim xCnClConv = dr1("Cn_ClConv").ToString
                Dim xBillSeries = dr1("Bill_Series").ToString
                xIgstPer = Val(dr1("Tr_Igst").ToString)
                xSgstPer = Math.Round(xIgstPer / 2, 2)
                xCgstPer = Math.Round(xIgstPer / 2, 2)
                xMetal = dr1("Metal_Name").ToString()
                totQty = Math.Round(Qty + Free, 2)
                xTotAmt = Rate * Qty
                ' Free is not reset in this method, so it keeps whatever value the class-level
                ' field last held. The gold and silver quantities below use Qty only.
                xTotQty = xTotQty + Qty + Free
                xTotAmt = Rate * Qty
                If cVType = "SALE INVOICE" Then
                    If TaxType = "L" Then
                        xB2BVal = xTaxableAmt
                        xPartSGST = Math.Round(xTaxAmt / 2, 2)
                        xPartCGST = Math.Round(xTaxAmt / 2, 2)
                    Else
                        xB2BNorm = xTaxableAmt
                        xB2BNormTax = xTaxAmt
                    End If
                    ' Only sale invoice rows reach the gold and silver totals, and those totals
                    ' are the only figures written. Credit note rows change only the pair totals,
                    ' which this method does not write. A row adds either integrated tax or the
                    ' two halves, because the branch above left the other at zero.
                    If xMetal = "GOLD" Then
                        xGoldTaxAmt = xGoldTaxAmt + xTaxableAmt
                        xGoldIGST = xGoldIGST + xB2BNormTax
                        xGoldCGST = xGoldCGST + xPartCGST
                        xGoldSGST = xGoldSGST + xPartSGST
                        xGoldQty = xGoldQty + Qty
                    End If
                    ' Metal names other than "GOLD" and "SILVER" add nothing to the written lines.
                    If xMetal = "SILVER" Then
                        xSilverTaxAmt = xSilverTaxAmt + xTaxableAmt
                        xSilverIGST = xSilverIGST + xB2BNormTax
                        xSilverCGST = xSilverCGST + xPartCGST
                        xSilverSGST = xSilverSGST + xPartSGST
                        xSilverQty = xSilverQty + Qty
                    End If
                End If
                If cVType = "CREDIT NOTE" And xCnClConv = "Y" And xBillSeries = "SR" Then
                    If TaxType = "L" Then
                        xTaxAmt = -xTaxAmt
                        xB2BVal = -xTaxableAmt
                        xPartSGST = Math.Round(xTaxAmt / 2, 2)
                        xPartCGST = Math.Round(xTaxAmt / 2, 2)
                        xTotCrNote = xTotCrNote + xTaxableAmt
                    Else
                        xB2BNorm = -xTaxableAmt
                        xB2BNormTax = -xTaxAmt

                    End If
                End If

                xNilRated = Math.Round(xNilRated + xTotAmt, 2)
                xxB2BNorm = Math.Round(xxB2BNorm + xB2BNorm, 2)
                xxB2BVal = Math.Round(xxB2BVal + xB2BVal, 2)
                xxB2BNormTax = Math.Round(xxB2BNormTax + xB2BNormTax, 2)
                xxPartCGST = Math.Round(xxPartCGST + xPartCGST, 2)
                xxPartSGST = Math.Round(xxPartSGST + xPartSGST, 2)
                xNonGST = 0

            Loop
            dr1.Close()
            Try
                strSQL = "SELECT * FROM HSNCodeList WHERE HsnCode=?"
                CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn) 'Qurery
                CurrCmd.Parameters.AddWithValue("?", xHsnCode)
                dr1 = CurrCmd.ExecuteReader()
                If dr1.HasRows Then
                    dr1.Read()
                    strHsnDesc = dr1("HSNDescription").ToString
                    xUQC = dr1("UQC").ToString
                Else
                    strHsnDesc = "MED-Medicines"
                    xUQC = "NOS-Numbers"
                End If
                dr1.Close()
            Catch ex As Exception
                strHsnDesc = "JEWELLARY"
                xUQC = "NOS-Numbers"
            End Try
            If xUQC = "" Then xUQC = "NOS-Numbers"
            ' Commas must not survive in the description, or the CSV line would gain extra
            ' columns.
            strHsnDesc = Replace(strHsnDesc, ",", "/")
            strHsnDesc = Replace(strHsnDesc, ";", "/")
            strHsnDesc = Replace(strHsnDesc, ".", "/")
            strHsnDesc = strHsnDesc
            TextLine = ""
            ' A metal gets a line only when its taxable total is not zero. A pair with both metals
            ' yields two lines with the same HSN code and rate. The rate uses ToString, which
            ' follows the current culture, while the amounts use Str.
            If xGoldTaxAmt <> 0 Then
                TextLine = xHsnCode & "," & strHsnDesc & "," & xUQC & "," & Str(xGoldQty) & "," & Str(xGoldTaxAmt + xGoldIGST + xGoldCGST + xGoldSGST) & "," & Str(xGoldTaxAmt) & "," & xHsnIgstPer.ToString & "," & Str(xGoldIGST) & "," & Str(xGoldCGST) & "," & Str(xGoldSGST) & "," & Str(xNonGST)
                OW.WriteLine(TextLine)
            End If
            If xSilverTaxAmt <> 0 Then
                TextLine = xHsnCode & "," & strHsnDesc & "," & xUQC & "," & Str(xSilverQty) & "," & Str(xSilverTaxAmt + xSilverIGST + xSilverCGST + xSilverSGST) & "," & Str(xSilverTaxAmt) & "," & xHsnIgstPer.ToString & "," & Str(xSilverIGST) & "," & Str(xSilverCGST) & "," & Str(xSilverSGST) & "," & Str(xNonGST)
                OW.WriteLine(TextLine)
            End If
        Loop
        ' The file is closed only after every pair is written. It is complete only when the loop
        ' ends without an exception.
        OW.Close()
        OW.Dispose()
    End Sub
End Class
