' Fills the "b2cs" sheet of the workbook at strFileName with taxable totals by state and by rate.
' The totals cover sale invoices with an empty Pr_GSTNo, dated between FromDateString and
' ToDateString, and not cancelled. CalB2CS counts the qualifying invoices to size ProgressBar1,
' then reads the distinct states from Cons_Party. For each state it sums Tr_TaxableAmt in
' Tax_Calculator by Tr_IGST rate, once for Cn_LC='L' and once for Cn_LC='C' with Cn_Net up to
' 250000, and writes the two sums for a rate as one row. The connection, commands, readers, Excel
' objects, row counter and totals are all form-level fields shared with the rest of frmGSTR1_N.
Imports Microsoft.Office.Interop
Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    Private Sub CalB2CS()
        ' Called before the new Excel.Application below is created, so it runs ahead of every
        ' Excel object this method opens.
        KillExcelProcess()
        ' i is the next sheet row to write. Rows 1 to 4 are never written here, and i only grows,
        ' by one for each non-zero rate of each state.
        i = 5
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("b2cs")

        ' Calculation is switched off while cells are filled so Excel does not recalculate after
        ' every write. Both settings are switched back on just before the save at the end.
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlWorkSheet.EnableCalculation = False

        txtSubForm.Text = "B2C Small"

        ' The date strings are concatenated straight into the SQL, so they must already be in a
        ' form the database accepts inside BETWEEN. This count tests only Cn_Net<=250000 and has
        ' no Cn_LC condition, while the state list below also takes every 'L' invoice whatever its
        ' Cn_Net.
        CurrCmd = New OleDb.OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Cn_Canc<>'Y' And Pr_GSTNo='' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        ' COUNT(*) always returns exactly one row, so a single Read is enough. A null result
        ' becomes 0, which gives the bar a maximum of zero.
        totRecs = CInt(IIf(IsDBNull(CurrDr("ID")) = False, CurrDr("ID"), 0))
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        ' The count reader is closed here, before the state reader is opened on the same
        ' connection.
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ProgressBar1.Value = 0


        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        '--- B2C small ----
        strSQL = "SELECT Distinct State_Name,State_Code FROM Cons_Party WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo='' And ((Cn_Net<=250000 And Cn_LC='C') OR (Cn_LC='L')) ORDER BY State_Name "
        ' Each row returned drives one pass of the loop. Because of Distinct, a state appears once
        ' however many invoices it has, and states arrive in State_Name order.
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            StateName = CurrDr("State_Name").ToString
            xState = CurrDr("State_Code").ToString & "-" & CurrDr("State_Name").ToString

            ' Every total is zeroed at the start of each state. Without this, a query that fails
            ' or returns nothing could leave the previous state's value in place.
            tIGSTAmt0 = 0 : tIgstAmt_25 = 0 : tIgstAmt3 = 0 : tIGSTAmt5 = 0 : tIGSTAmt12 = 0 : tIGSTAmt18 = 0 : tIGSTAmt28 = 0
            tIGSTTax5 = 0 : tIGSTTax12 = 0 : tIGSTTax18 = 0 : tIGSTTax28 = 0
            tSGSTAmt0 = 0 : tSGSTAmt_25 = 0 : tSGSTAmt3 = 0 : tSGSTAmt5 = 0 : tSGSTAmt12 = 0 : tSGSTAmt18 = 0 : tSGSTAmt28 = 0
            tSGSTTax5 = 0 : tSGSTTax12 = 0 : tSGSTTax18 = 0 : tSGSTTax28 = 0
            tCGSTAmt0 = 0 : tCGSTAmt_25 = 0 : tCGSTAmt3 = 0 : tCGSTAmt5 = 0 : tCGSTAmt12 = 0 : tCGSTAmt18 = 0 : tCGSTAmt28 = 0
            tCGSTTax5 = 0 : tCGSTTax12 = 0 : tCGSTTax18 = 0 : tCGSTTax28 = 0


            ' SUM over no matching rows returns a database null, and CType of DBNull to Double
            ' throws. The Catch turns that into 0, so a rate with no invoices for this state gives
            ' 0 instead of stopping the export. Every sum below uses the same pattern.
            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=0 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                ' OleDb binds parameters to the ? marks by position, not by name. "@StateName" is
                ' only a label, so values must be added in the order the marks appear in the SQL.
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt0 = CType(CurrCmd.ExecuteScalar, Double)
                tIGSTAmt0 = Math.Round(tIGSTAmt0, 2)
            Catch ex As Exception
                tIGSTAmt0 = 0
            End Try

            Try
                ' The 'L' sums for rates .25 to 28 are stored in the tSGST fields, and the 'C'
                ' sums further down go into the tIGST fields. Each output row adds the two fields
                ' for one rate.
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=.25 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt_25 = CType(CurrCmd.ExecuteScalar, Double)
                tSGSTAmt_25 = Math.Round(tSGSTAmt_25, 2)
            Catch ex As Exception
                tSGSTAmt_25 = 0
            End Try

            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=3 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt3 = CType(CurrCmd.ExecuteScalar, Double)
                tSGSTAmt3 = Math.Round(tSGSTAmt3, 2)
            Catch ex As Exception
                tSGSTAmt3 = 0
            End Try

            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=5 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt5 = CType(CurrCmd.ExecuteScalar, Double)
                tSGSTAmt5 = Math.Round(tSGSTAmt5, 2)
            Catch ex As Exception
                tSGSTAmt5 = 0
            End Try

            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=12 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt12 = CType(CurrCmd.ExecuteScalar, Double)
                tSGSTAmt12 = Math.Round(tSGSTAmt12, 2)
            Catch ex As Exception
                tSGSTAmt12 = 0
            End Try

            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=18 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt18 = CType(CurrCmd.ExecuteScalar, Double)
                tSGSTAmt18 = Math.Round(tSGSTAmt18, 2)
            Catch ex As Exception
                tSGSTAmt18 = 0
            End Try

            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=28 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt28 = CType(CurrCmd.ExecuteScalar, Double)
                tSGSTAmt28 = Math.Round(tSGSTAmt28, 2)
            Catch ex As Exception
                tSGSTAmt28 = 0
            End Try

            '----For B2C_Small 
            Try
                ' These Cn_LC='C' sums keep only invoices with Cn_Net up to 250000, the same limit
                ' the state list uses for 'C'.
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=0 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                ' This binds the same bare state name used by the 'L' sums, so both sets of totals
                ' refer to the same state.
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt0 = CType(CurrCmd.ExecuteScalar, Double)
                tIGSTAmt0 = Math.Round(tIGSTAmt0, 2)
            Catch ex As Exception
                tIGSTAmt0 = 0
            End Try
            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=.25 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIgstAmt_25 = CType(CurrCmd.ExecuteScalar, Double)
                tIgstAmt_25 = Math.Round(tIgstAmt_25, 2)
            Catch ex As Exception
                tIgstAmt_25 = 0
            End Try
            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=3 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIgstAmt3 = CType(CurrCmd.ExecuteScalar, Double)
                tIgstAmt3 = Math.Round(tIgstAmt3, 2)
            Catch ex As Exception
                tIgstAmt3 = 0
            End Try
            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=5 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt5 = CType(CurrCmd.ExecuteScalar, Double)
                tIGSTAmt5 = Math.Round(tIGSTAmt5, 2)
            Catch ex As Exception
                tIGSTAmt5 = 0
            End Try
            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=12 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt12 = CType(CurrCmd.ExecuteScalar, Double)
                tIGSTAmt12 = Math.Round(tIGSTAmt12, 2)
            Catch ex As Exception
                tIGSTAmt12 = 0
            End Try
            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=18 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt18 = CType(CurrCmd.ExecuteScalar, Double)
                tIGSTAmt18 = Math.Round(tIGSTAmt18, 2)
            Catch ex As Exception
                tIGSTAmt18 = 0
            End Try
            Try
                CurrCmd = New OleDb.OleDbCommand("SELECT Sum(Tr_TaxableAmt) FROM Tax_Calculator WHERE Tr_IGST=28 And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt28 = CType(CurrCmd.ExecuteScalar, Double)
                tIGSTAmt28 = Math.Round(tIGSTAmt28, 2)
            Catch ex As Exception
                tIGSTAmt28 = 0
            End Try

            ' The code lookup runs only after all the sums because they filter on the bare state
            ' name. Prefixing StateName earlier would make every State_Name = ? filter match
            ' nothing.
            CurrCmd = New OleDb.OleDbCommand("SELECT * FROM State_Mas WHERE State_Name= ? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@StateName", StateName)
            dr1 = CurrCmd.ExecuteReader
            If dr1.HasRows Then
                dr1.Read()
                ' When State_Mas has a row, a code of "27" turns the name into "27-" followed by
                ' the name. When there is no row, StateName stays the bare name, and that is what
                ' column 2 receives.
                StateName = dr1("State_Code").ToString & "-" & StateName
            End If
            ' dr1 is closed within the pass so the next state can open its own reader on the same
            ' connection.
            dr1.Close()

            ' A row is written only when the combined sum is not exactly zero, so a negative total
            ' is written as well. For example, an 'L' total of 1200 and a 'C' total of 300.5 give
            ' 1500.5. Str puts a leading space before positive numbers, so column 5 receives "
            ' 1500.5".
            If (tIgstAmt_25 + tSGSTAmt_25 = 0) = False Then
                xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)
                ' Every row gets "OE" in column 1, the state in column 2, the rate as text in
                ' column 4, the sum in column 5, "0" in column 6 and an empty column 7. Column 3
                ' keeps whatever the workbook already holds.
                xlWorkSheet.Cells(i, 1).Value = "OE"
                xlWorkSheet.Cells(i, 2).Value = StateName
                xlWorkSheet.Cells(i, 4).Value = ".25"
                xlWorkSheet.Cells(i, 5).Value = xTaxableValue
                xlWorkSheet.Cells(i, 6).Value = "0"
                xlWorkSheet.Cells(i, 7).Value = ""
                ' For example, a state whose only non-zero rates are 5 and 18, starting at i=5,
                ' fills rows 5 and 6, and the next state starts at row 7.
                i = i + 1
            End If
            ' The rate blocks run in ascending order .25, 3, 5, 12, 18, 28, so within a state the
            ' rows follow that order.
            If (tIgstAmt3 + tSGSTAmt3 = 0) = False Then
                xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)
                xlWorkSheet.Cells(i, 1).Value = "OE"
                xlWorkSheet.Cells(i, 2).Value = StateName
                xlWorkSheet.Cells(i, 4).Value = "3"
                xlWorkSheet.Cells(i, 5).Value = xTaxableValue
                xlWorkSheet.Cells(i, 6).Value = "0"
                xlWorkSheet.Cells(i, 7).Value = ""
                i = i + 1
            End If
            If (tIGSTAmt5 + tSGSTAmt5 = 0) = False Then
                xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)
                xlWorkSheet.Cells(i, 1).Value = "OE"
                xlWorkSheet.Cells(i, 2).Value = StateName
                xlWorkSheet.Cells(i, 4).Value = "5"
                xlWorkSheet.Cells(i, 5).Value = xTaxableValue
                xlWorkSheet.Cells(i, 6).Value = "0"
                xlWorkSheet.Cells(i, 7).Value = ""
                i = i + 1
            End If
            If (tIGSTAmt12 + tSGSTAmt12 = 0) = False Then
                xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)
                xlWorkSheet.Cells(i, 1).Value = "OE"
                xlWorkSheet.Cells(i, 2).Value = StateName
                xlWorkSheet.Cells(i, 4).Value = "12"
                xlWorkSheet.Cells(i, 5).Value = xTaxableValue
                xlWorkSheet.Cells(i, 6).Value = "0"
                xlWorkSheet.Cells(i, 7).Value = ""
                i = i + 1
            End If
            If (tIGSTAmt18 + tSGSTAmt18 = 0) = False Then
                xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)
                xlWorkSheet.Cells(i, 1).Value = "OE"
                xlWorkSheet.Cells(i, 2).Value = StateName
                xlWorkSheet.Cells(i, 4).Value = "18"
                xlWorkSheet.Cells(i, 5).Value = xTaxableValue
                xlWorkSheet.Cells(i, 6).Value = "0"
                xlWorkSheet.Cells(i, 7).Value = ""
                i = i + 1
            End If
            If (tIGSTAmt28 + tSGSTAmt28 = 0) = False Then
                xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)
                xlWorkSheet.Cells(i, 1).Value = "OE"
                xlWorkSheet.Cells(i, 2).Value = StateName
                xlWorkSheet.Cells(i, 4).Value = "28"
                xlWorkSheet.Cells(i, 5).Value = xTaxableValue
                xlWorkSheet.Cells(i, 6).Value = "0"
                xlWorkSheet.Cells(i, 7).Value = ""
                i = i + 1
            End If
        End While
        ' The state reader stays open through the whole loop while the sum commands and dr1 run on
        ' the same connection. It is closed only after the last state.
        CurrDr.Close()
        ' Restoring automatic calculation before Save lets the workbook recalculate with the new
        ' values before it is written.
        xlWorkSheet.EnableCalculation = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        ' Save overwrites the file at strFileName, the same file that was opened at the start.
        xlWorkBook.Save()
        xlWorkBook.Close()
        ' Quit ends the Excel instance, and releaseObject is then called for the application, the
        ' workbook and the sheet, in that order.
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)

    End Sub
End Class
