' FillDocs fills the "docs" sheet of the workbook at strFileName with a summary of the documents
' issued in the period. It writes one row per document category, starting at row 5: sale invoices,
' purchase invoices from parties with an empty GST number, debit notes with suffixes PR, PRWS and
' PRA, and credit notes with suffixes SRA, SR and SRWS. Each category runs one Cons_Party query
' limited to FromDateString through ToDateString, counts rows in a reader loop, writes the results
' and then resets its counters for the next block. It relies on form-level state: the row cursor
' i, the shared Excel objects, CurrConn, CurrCmd, CurrDr and strSQL.
Imports Microsoft.Office.Interop

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

#Region "Step 11 Documents issued during the tax period "
    ''' <summary>
    ''' Every row written has the same layout: column 1 holds the category label, 2 and 3 the first
    ''' and last voucher numbers, 4 the record count and 5 the cancelled count.
    ''' </summary>
    Private Sub FillDocs()
        Dim icntRec, icntCanc As Integer
        icntCanc = 0
        icntRec = 0
        Call KillExcelProcess()
        ' i is the form-level row cursor; the eight blocks write rows 5 through 12 and leave i at
        ' 13.
        i = 5
        Dim stFDoc1, stTDoc1, stFDoc2 As String  'This Document
        stFDoc1 = ""
        stTDoc1 = ""
        stFDoc2 = ""
        ' The Excel references are cleared first so the Finally block can tell which objects were
        ' actually created if Open or Sheets throws.
        xlApp = Nothing
        xlWorkBook = Nothing
        xlWorkSheet = Nothing
        Try
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(strFileName)
        xlWorkSheet = xlWorkBook.Sheets("docs")
        ' Recalculation is switched off while the cells are filled and switched back on just
        ' before Save, so the sheet does not recalculate after every cell write.
        xlWorkSheet.EnableCalculation = False
        txtSubForm.Text = "Documents"
        ' The connection is opened only when it is closed, and this method leaves it open
        ' afterwards.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        'Document Invoice For SALEs
        strSQL = "SELECT * FROM Cons_Party WHERE VType='SALE INVOICE' " & _
                 " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ORDER BY VchrNo "
        ' ORDER BY VchrNo makes the first row read the lowest voucher and the last row the
        ' highest, which the from/to logic below depends on.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        While CurrDr.Read
            ' The from number is taken only on the first row, and stTDoc1 is overwritten on every
            ' row so it ends on the last one. For example, vouchers 101, 102 and 105 with 102
            ' cancelled give from 101, to 105, count 3, cancelled 1.
            If icntRec = 0 Then stFDoc1 = CurrDr.Item("Vchrno").ToString
            ' Cancelled vouchers stay in the total count; icntCanc counts them separately.
            If CurrDr.Item("Cn_Canc").ToString = "Y" Then icntCanc = icntCanc + 1
            stTDoc1 = CurrDr.Item("Vchrno").ToString
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Invoices for outward supply"
        xlWorkSheet.Cells(i, 2).Value = stFDoc1
        xlWorkSheet.Cells(i, 3).Value = stTDoc1
        ' With no matching rows, both voucher cells are written as empty strings and the counts as
        ' 0.
        xlWorkSheet.Cells(i, 4).Value = icntRec
        xlWorkSheet.Cells(i, 5).Value = icntCanc
        i = i + 1
        icntRec = 0
        icntCanc = 0
        stFDoc1 = ""
        stTDoc1 = ""
        'Document Invoice For PURCHASEs
        strSQL = "SELECT * FROM Cons_Party WHERE VType='PURCHASE INVOICE' " & _
                  "And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                  "And Cn_Canc<>'Y' And Pr_GstNo='' ORDER BY VchrNo "
        ' This query already filters out cancelled rows and keeps only those with an empty
        ' Pr_GstNo, so the loop below only counts rows.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()

        While CurrDr.Read
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Invoices for inward supply from unregistered person"
        ' Only the label and the count are written for this row; columns 2, 3 and 5 are left as
        ' they are in the file.
        xlWorkSheet.Cells(i, 4).Value = icntRec
        i = i + 1
        icntRec = 0
        icntCanc = 0
        stFDoc1 = ""
        stTDoc1 = ""
        'Debit Note based on BILL
        strSQL = "SELECT * FROM Cons_Party WHERE VType='DEBIT NOTE' " & _
                  "And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                  "And Bill_Sufix='PR' ORDER BY VchrNo "
        ' Debit notes are split by Bill_Sufix, and each suffix gets its own row. The suffix is
        ' prefixed onto the voucher numbers so the ranges can be told apart.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        While CurrDr.Read
            If icntRec = 0 Then stFDoc1 = CurrDr.Item("Vchrno").ToString
            If CurrDr.Item("Cn_Canc").ToString = "Y" Then icntCanc = icntCanc + 1
            stTDoc1 = CurrDr.Item("Vchrno").ToString
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Debit Note"
        ' The prefix is added even when no rows match, so an empty category shows "PR " with a
        ' count of 0.
        xlWorkSheet.Cells(i, 2).Value = "PR " & stFDoc1
        xlWorkSheet.Cells(i, 3).Value = "PR " & stTDoc1
        xlWorkSheet.Cells(i, 4).Value = icntRec
        xlWorkSheet.Cells(i, 5).Value = icntCanc
        i = i + 1
        icntRec = 0
        icntCanc = 0
        stFDoc1 = ""
        stTDoc1 = ""
        'Debit Note PRWS
        strSQL = "SELECT * FROM Cons_Party WHERE VType='DEBIT NOTE' " & _
                  "And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                  "And Bill_Sufix='PRWS' ORDER BY VchrNo "
        ' Same pattern as the PR block, filtered on suffix PRWS.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        While CurrDr.Read
            If icntRec = 0 Then stFDoc1 = CurrDr.Item("Vchrno").ToString
            If CurrDr.Item("Cn_Canc").ToString = "Y" Then icntCanc = icntCanc + 1
            stTDoc1 = CurrDr.Item("Vchrno").ToString
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Debit Note"
        xlWorkSheet.Cells(i, 2).Value = "PRWS " & stFDoc1
        xlWorkSheet.Cells(i, 3).Value = "PRWS " & stTDoc1
        xlWorkSheet.Cells(i, 4).Value = icntRec
        xlWorkSheet.Cells(i, 5).Value = icntCanc
        i = i + 1
        icntRec = 0
        icntCanc = 0
        stFDoc1 = ""
        stTDoc1 = ""
        'Debit Note PRA
        strSQL = "SELECT * FROM Cons_Party WHERE VType='DEBIT NOTE' " & _
                  "And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                  "And Bill_Sufix='PRA' ORDER BY VchrNo "
        ' Same pattern, filtered on suffix PRA; this is the last debit note row.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        While CurrDr.Read
            If icntRec = 0 Then stFDoc1 = CurrDr.Item("Vchrno").ToString
            If CurrDr.Item("Cn_Canc").ToString = "Y" Then icntCanc = icntCanc + 1
            stTDoc1 = CurrDr.Item("Vchrno").ToString
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Debit Note"
        xlWorkSheet.Cells(i, 2).Value = "PRA " & stFDoc1
        xlWorkSheet.Cells(i, 3).Value = "PRA " & stTDoc1
        xlWorkSheet.Cells(i, 4).Value = icntRec
        xlWorkSheet.Cells(i, 5).Value = icntCanc
        i = i + 1
        icntRec = 0
        icntCanc = 0
        stFDoc1 = ""
        stTDoc1 = ""
        'Credit Note SRA
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE' " & _
                  "And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                  "And Bill_Sufix='SRA' ORDER BY VchrNo "
        ' Credit notes follow the same per-suffix pattern as the debit notes, starting with SRA.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        While CurrDr.Read
            If icntRec = 0 Then stFDoc1 = CurrDr.Item("Vchrno").ToString
            If CurrDr.Item("Cn_Canc").ToString = "Y" Then icntCanc = icntCanc + 1
            stTDoc1 = CurrDr.Item("Vchrno").ToString
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Credit Note"
        xlWorkSheet.Cells(i, 2).Value = "SRA " & stFDoc1
        xlWorkSheet.Cells(i, 3).Value = "SRA " & stTDoc1
        xlWorkSheet.Cells(i, 4).Value = icntRec
        xlWorkSheet.Cells(i, 5).Value = icntCanc
        i = i + 1
        icntRec = 0
        icntCanc = 0
        stFDoc1 = ""
        stTDoc1 = ""
        'Credit Note SR
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE' " & _
                  "And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                  "And Bill_Sufix='SR' ORDER BY VchrNo "
        ' Credit notes with suffix SR; the voucher cells read "SR " plus the number.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        While CurrDr.Read
            If icntRec = 0 Then stFDoc1 = CurrDr.Item("Vchrno").ToString
            If CurrDr.Item("Cn_Canc").ToString = "Y" Then icntCanc = icntCanc + 1
            stTDoc1 = CurrDr.Item("Vchrno").ToString
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Credit Note"
        xlWorkSheet.Cells(i, 2).Value = "SR " & stFDoc1
        xlWorkSheet.Cells(i, 3).Value = "SR " & stTDoc1
        xlWorkSheet.Cells(i, 4).Value = icntRec
        xlWorkSheet.Cells(i, 5).Value = icntCanc
        i = i + 1
        icntRec = 0
        icntCanc = 0
        stFDoc1 = ""
        stTDoc1 = ""
        'Credit Note SRWS
        strSQL = "SELECT * FROM Cons_Party WHERE VType='CREDIT NOTE' " & _
                  "And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") " & _
                  "And Bill_Sufix='SRWS' ORDER BY VchrNo "
        ' Credit notes with suffix SRWS; this is the eighth and last category row.
        CurrCmd = New System.Data.OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        While CurrDr.Read
            If icntRec = 0 Then stFDoc1 = CurrDr.Item("Vchrno").ToString
            If CurrDr.Item("Cn_Canc").ToString = "Y" Then icntCanc = icntCanc + 1
            stTDoc1 = CurrDr.Item("Vchrno").ToString
            icntRec = icntRec + 1
        End While
        CurrDr.Close()
        xlWorkSheet.Cells(i, 1).Value = "Credit Note"
        xlWorkSheet.Cells(i, 2).Value = "SRWS " & stFDoc1
        xlWorkSheet.Cells(i, 3).Value = "SRWS " & stTDoc1
        xlWorkSheet.Cells(i, 4).Value = icntRec
        xlWorkSheet.Cells(i, 5).Value = icntCanc
        i = i + 1
        'Save the File 
        xlWorkSheet.EnableCalculation = True
        ' Save writes back to the same file that was opened, and it is reached only if every query
        ' and cell write succeeded.
        xlWorkBook.Save()
        Finally
            ' The Finally block runs on success and on exceptions, so a reader left open by a
            ' failed query is closed here.
            If CurrDr IsNot Nothing AndAlso Not CurrDr.IsClosed Then CurrDr.Close()
            ' Close(False) discards unsaved changes, so after a failure the file keeps its
            ' previous content.
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            ' Excel is quit before the COM references are released, and each release is done only
            ' for objects that were created.
            If xlApp IsNot Nothing Then xlApp.Quit()
            If xlApp IsNot Nothing Then releaseObject(xlApp)
            If xlWorkBook IsNot Nothing Then releaseObject(xlWorkBook)
            If xlWorkSheet IsNot Nothing Then releaseObject(xlWorkSheet)
        End Try
    End Sub
#End Region

End Class
