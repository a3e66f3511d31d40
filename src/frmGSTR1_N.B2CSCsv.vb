' Builds the B2C Small CSV for the GSTR1 form by writing a header and then, for each qualifying
' state, one row per tax rate with that state's combined taxable value. The method depends on
' form-level state set elsewhere: the connection CurrConn, the date filter strings, CompName,
' FDate, TDate and ApplPath. It also overwrites shared command, reader and total fields. Totals
' come from two sets of seven sum queries against Tax_Calculator. One set covers Cn_LC='L'
' invoices of any value and the other covers Cn_LC='C' invoices with Cn_Net up to 250000; the two
' are added per rate before a row is written.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports
Imports System.IO

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the file into ApplPath\ExportedFile, which must already exist because StreamWriter
    ''' does not create folders. The name is built from CompName, FDate and TDate, so a rerun for
    ''' the same company and period replaces the earlier export.
    ''' </summary>
    Private Sub CalB2CS_2()
        Dim S As String
        Dim SlNo As Integer = 0
        'Export Text File

        TextFileName = CompName + "_" + FDate + "_" + TDate + "_GSTR1_B2CS.csv"

        ' An export of the same name from an earlier run is removed before the writer opens the
        ' path.
        If File.Exists(ApplPath & "\ExportedFile\" & TextFileName) Then
            File.Delete(ApplPath & "\ExportedFile\" & TextFileName)
        End If

        Dim sw As New System.IO.StreamWriter(ApplPath & "\ExportedFile\" & TextFileName)

        ' Every data row below follows this column order. The Type column is OE, the place of
        ' supply is written as code-name, and the applicable-percentage column is left empty. Then
        ' come the rate and the taxable value, with cess fixed at 0 and the e-commerce GSTIN left
        ' empty.
        S = "Type,Place Of Supply,Applicable % of Tax Rate,Rate,Taxable Value,Cess Amount,E-Commerce GSTIN"
        sw.WriteLine(S)

        txtSubForm.Text = "B2C Small"
        ' This count only sizes the progress bar. It takes uncancelled sale invoices in the date
        ' range with no party GSTIN and a net of at most 250000, whatever their Cn_LC value.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Cons_Party WHERE VType='SALE INVOICE' " & _
                                    " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                                    "And Cn_Net<=250000 And Cn_Canc<>'Y' And Pr_GSTNo='' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        ' COUNT returns a single row, and the IIf turns a null into 0 so Maximum always receives a
        ' number.
        totRecs = IIf(Not IsDBNull(CurrDr.Item("ID")), CurrDr.Item("ID"), 0)
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = totRecs
        ' The count reader is closed before CurrCmd and CurrDr are reused for the state list.
        If Not CurrDr.IsClosed Then CurrDr.Close()
        ProgressBar1.Value = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' A state is listed if it has an uncancelled sale invoice with no party GSTIN that is
        ' either Cn_LC='L' of any net value or Cn_LC='C' with a net up to 250000. Ordering by
        ' State_Name fixes the row order in the file.
        strSQL = "SELECT Distinct State_Name,State_Code FROM Cons_Party WHERE VType='SALE INVOICE' " &
                                    " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " &
                                    "And Cn_Canc<>'Y' And Pr_GSTNo='' And ((Cn_Net<=250000 And Cn_LC='C') OR (Cn_LC='L')) " & _
                                    "ORDER BY State_Name "

        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        ' Each pass handles one state and writes between zero and seven rows, one for each rate
        ' whose combined total is nonzero.
        While CurrDr.Read
            StateName = CurrDr.Item("State_Name").ToString

            ' Resetting at the start of each state keeps the previous state's figures out. Each
            ' query below then either overwrites its total or sets it to 0 in its catch.
            tIGSTAmt0 = 0 : tIgstAmt_25 = 0 : tIgstAmt3 = 0 : tIGSTAmt5 = 0 : tIGSTAmt12 = 0 : tIGSTAmt18 = 0 : tIGSTAmt28 = 0
            tIGSTTax5 = 0 : tIGSTTax12 = 0 : tIGSTTax18 = 0 : tIGSTTax28 = 0
            tSGSTAmt0 = 0 : tSGSTAmt_25 = 0 : tSGSTAmt3 = 0 : tSGSTAmt5 = 0 : tSGSTAmt12 = 0 : tSGSTAmt18 = 0 : tSGSTAmt28 = 0
            tSGSTTax5 = 0 : tSGSTTax12 = 0 : tSGSTTax18 = 0 : tSGSTTax28 = 0
            tCGSTAmt0 = 0 : tCGSTAmt_25 = 0 : tCGSTAmt3 = 0 : tCGSTAmt5 = 0 : tCGSTAmt12 = 0 : tCGSTAmt18 = 0 : tCGSTAmt28 = 0
            tCGSTTax5 = 0 : tCGSTTax12 = 0 : tCGSTTax18 = 0 : tCGSTTax28 = 0


            'SGST PART
            Try
                ' Local (Cn_LC='L') part: this sums the rate 0 taxable value for this state with
                ' no cap on Cn_Net. The rate is matched on Tr_IGST even for these local invoices.
                ' OleDb binds the ? placeholder by position, so the parameter name is only a
                ' label.
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                      "FROM Tax_Calculator WHERE Tr_IGST=0 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                      "And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                ' If the query or the conversion of its result throws, the catch records 0 for
                ' this rate. The sum below therefore always has a number for every bucket.
                tSGSTAmt0 = CurrCmd.ExecuteScalar
                ' The value is rounded to two decimals before it is added to the interstate part,
                ' so 1000.456 becomes 1000.46.
                tSGSTAmt0 = Math.Round(tSGSTAmt0, 2)
            Catch ex As Exception
                tSGSTAmt0 = 0
                Exit Try
            End Try

            Try
                ' This is the same local query for rate .25. The blocks that follow repeat it for
                ' 3, 5, 12, 18 and 28, each filling its own total.
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                      "FROM Tax_Calculator WHERE Tr_IGST=.25 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                      "And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt_25 = CurrCmd.ExecuteScalar
                tSGSTAmt_25 = Math.Round(tSGSTAmt_25, 2)
            Catch ex As Exception
                tSGSTAmt_25 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                      "FROM Tax_Calculator WHERE Tr_IGST=3 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                      "And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt3 = CurrCmd.ExecuteScalar
                tSGSTAmt3 = Math.Round(tSGSTAmt3, 2)
            Catch ex As Exception
                tSGSTAmt3 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=5 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt5 = CurrCmd.ExecuteScalar
                tSGSTAmt5 = Math.Round(tSGSTAmt5, 2)
            Catch ex As Exception
                tSGSTAmt5 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=12 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt12 = CurrCmd.ExecuteScalar
                tSGSTAmt12 = Math.Round(tSGSTAmt12, 2)
            Catch ex As Exception
                tSGSTAmt12 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=18 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt18 = CurrCmd.ExecuteScalar
                tSGSTAmt18 = Math.Round(tSGSTAmt18, 2)
            Catch ex As Exception
                tSGSTAmt18 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=28 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Pr_GSTNo='' And Cn_LC='L' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tSGSTAmt28 = CurrCmd.ExecuteScalar
                tSGSTAmt28 = Math.Round(tSGSTAmt28, 2)
            Catch ex As Exception
                tSGSTAmt28 = 0
                Exit Try
            End Try

            'IGST PART
            Try
                ' Interstate (Cn_LC='C') part: these are the same per-rate sums, but limited to
                ' invoices with Cn_Net of at most 250000, matching the state list filter.
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                      "FROM Tax_Calculator WHERE Tr_IGST=0 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                      "And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt0 = CurrCmd.ExecuteScalar
                tIGSTAmt0 = Math.Round(tIGSTAmt0, 2)
            Catch ex As Exception
                tIGSTAmt0 = 0
                Exit Try
            End Try

            Try
                ' Rate .25 interstate; the following blocks cover 3, 5, 12, 18 and 28 in the same
                ' way.
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                      "FROM Tax_Calculator WHERE Tr_IGST=.25 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                      "And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIgstAmt_25 = CurrCmd.ExecuteScalar
                tIgstAmt_25 = Math.Round(tIgstAmt_25, 2)
            Catch ex As Exception
                tIgstAmt_25 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                      "FROM Tax_Calculator WHERE Tr_IGST=3 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                      "And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIgstAmt3 = CurrCmd.ExecuteScalar
                tIgstAmt3 = Math.Round(tIgstAmt3, 2)
            Catch ex As Exception
                tIgstAmt3 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=5 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt5 = CurrCmd.ExecuteScalar
                tIGSTAmt5 = Math.Round(tIGSTAmt5, 2)
            Catch ex As Exception
                tIGSTAmt5 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=12 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt12 = CurrCmd.ExecuteScalar
                tIGSTAmt12 = Math.Round(tIGSTAmt12, 2)
            Catch ex As Exception
                tIGSTAmt12 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=18 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt18 = CurrCmd.ExecuteScalar
                tIGSTAmt18 = Math.Round(tIGSTAmt18, 2)
            Catch ex As Exception
                tIGSTAmt18 = 0
                Exit Try
            End Try

            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Tr_TaxableAmt) " & _
                    "FROM Tax_Calculator WHERE Tr_IGST=28 And VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                    "And Cn_Net<=250000 And Pr_GSTNo='' And Cn_LC='C' And Tr_Canc<>'Y' And State_Name = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@StateName", StateName)
                tIGSTAmt28 = CurrCmd.ExecuteScalar
                tIGSTAmt28 = Math.Round(tIGSTAmt28, 2)
            Catch ex As Exception
                tIGSTAmt28 = 0
                Exit Try
            End Try

            ' The state code is looked up to build the place of supply as code-name. If State_Mas
            ' has no row for the name, the bare name is written instead.
            CurrCmd = New OleDbCommand("SELECT * FROM State_Mas WHERE State_Name= ? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@StateName", StateName)
            dr1 = CurrCmd.ExecuteReader
            If dr1.HasRows = True Then
                dr1.Read()
                ' StateName is overwritten here, so this step must stay after all fourteen sum
                ' queries, which filter on the plain name. The next pass takes a fresh name from
                ' CurrDr.
                StateName = dr1.Item("State_Code").ToString & "-" & StateName
            End If
            ' Closing dr1 lets the next state's lookup open a new reader on the same connection.
            dr1.Close()

            ' A rate gets a row only when its local and interstate totals together are nonzero.
            ' For example, local 1000.46 plus interstate 250.10 at rate 5 gives Str(1250.56). Str
            ' puts a leading space before a positive number and uses a period as the decimal
            ' separator, so the row reads OE,code-name,,5, 1250.56,0,.
            If tIGSTAmt0 + tSGSTAmt0 <> 0 Then
                xTaxableValue = Str(tSGSTAmt0 + tIGSTAmt0)
                S = "OE," & StateName & ",,0," & xTaxableValue & ",0,"
                sw.WriteLine(S)
            End If

            If tIgstAmt_25 + tSGSTAmt_25 <> 0 Then
                xTaxableValue = Str(tSGSTAmt_25 + tIgstAmt_25)
                ' The rate column is written as .25, the same form as the Tr_IGST value the
                ' queries matched.
                S = "OE," & StateName & ",,.25," & xTaxableValue & ",0,"
                sw.WriteLine(S)
            End If

            If tIgstAmt3 + tSGSTAmt3 <> 0 Then
                xTaxableValue = Str(tSGSTAmt3 + tIgstAmt3)
                S = "OE," & StateName & ",,3," & xTaxableValue & ",0,"
                sw.WriteLine(S)
            End If
            If tIGSTAmt5 + tSGSTAmt5 <> 0 Then
                xTaxableValue = Str(tSGSTAmt5 + tIGSTAmt5)
                S = "OE," & StateName & ",,5," & xTaxableValue & ",0,"
                sw.WriteLine(S)
            End If

            If tIGSTAmt12 + tSGSTAmt12 <> 0 Then
                xTaxableValue = Str(tSGSTAmt12 + tIGSTAmt12)
                S = "OE," & StateName & ",,12," & xTaxableValue & ",0,"
                sw.WriteLine(S)
            End If
            If tIGSTAmt18 + tSGSTAmt18 <> 0 Then
                xTaxableValue = Str(tSGSTAmt18 + tIGSTAmt18)
                S = "OE," & StateName & ",,18," & xTaxableValue & ",0,"
                sw.WriteLine(S)
            End If
            ' Rate 28 is the last bucket. Taxable value at any rate other than the seven queried
            ' values never reaches the file.
            If tIGSTAmt28 + tSGSTAmt28 <> 0 Then
                xTaxableValue = Str(tSGSTAmt28 + tIGSTAmt28)
                S = "OE," & StateName & ",,28," & xTaxableValue & ",0,"
                sw.WriteLine(S)
            End If

        End While
        ' The state list reader is closed after the last state is written. Closing the writer
        ' afterwards flushes the buffered rows to disk.
        CurrDr.Close()

        sw.Close()
        sw.Dispose()

    End Sub
End Class
