' Saves, reloads and prints a voucher. Each voucher is one header row in Consolidate_Trn plus line
' rows in Item_Trn, entered through two grids: dgvSale for issued lines and dgvRecd for received
' lines. cmdSave_Click writes the header and all lines in one transaction, keyed by a control
' number built from FinYear, party code, reference number and cVType. MoveFields reads them back
' and sets Flag to 2, so the next save first removes the loaded voucher through DeleteRecord; Flag
' 3 blocks saving again. Sale lines store TR_QREC as 0 and received lines store TR_QISS as 0, and
' that is how MoveFields sorts them back into the right grid. cmdPrint_Click copies both grids
' into Tempfile and opens rptViewer.
Imports System.Data.OleDb
Partial Public Class trnSaleKachhiWS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Voucher date as MM/dd/yyyy text, set at the start of each save and concatenated into the
    ''' header and every line insert.
    ''' </summary>
    Dim vDate As String

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim I As Integer, J As Integer, xBatchId As Integer
        Dim xMetal As String, xItem As String = "", xMakingPer As String = ""
        Dim xQiss As Double, xQrec As Double, xPkgWt As Double, xPcs As Double, xTrdCp As Double, xWstg As Double
        Dim xMakingChg As Double, xClBal As Double, tPurity As Double
        ' Reset to True so CalculateFinalBalances can veto the save by setting it False before any
        ' database work starts.
        SaveBillOK = True
        ' CurrDate is today's date and goes into Cdt; vDate is the picked voucher date and goes
        ' into VchrDt.
        CurrDate = Format(DateTime.Now().Date, "MM/dd/yyyy")
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        ' After a save, any later MoveFields call looks the voucher up by type, year and number
        ' rather than by LedgerCno.
        BillLedger = False

        ' Example: FinYear X, party code P01, reference ab7 and cVType V give the key XP01AB7V.
        ' Upper-casing makes ab7 and AB7 map to the same voucher.
        xControlno = FinYear & txtCsCode.Text & UCase(txtRefNo.Text) & cVType

        CalculateFinalBalances()
        If SaveBillOK = False Then Exit Sub
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If

        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        ' The delete of a loaded voucher, the header and every item line go through this one
        ' transaction. Any exception before Commit rolls all of them back together.
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try
            ' Flag 2 means the voucher came from MoveFields. Its old rows are removed inside the
            ' transaction, so a failed insert later brings them back on rollback.
            If Flag = 2 Then
                DeleteRecord()
            End If
            CurrCmd.Parameters.Clear()
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? "
            CurrCmd.Parameters.AddWithValue("?", xControlno)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Whether a header with this Cno already exists decides between the UPDATE and the
            ' INSERT below.
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrCmd.Parameters.Clear()
                ' OleDb placeholders are positional. The five values follow the order of ? in the
                ' text: Cno, VchrNo, Cn_Purref, Pr_Code, then Cno again for the WHERE. The
                ' reference number fills both VchrNo and Cn_Purref.
                CurrCmd.CommandText = "Update Consolidate_Trn Set Company_Code='" & CompCode & "',Cno=?,Cdt='" & CurrDate & "',VType='" & cVType & "',VchrNo=?,Cn_Purref=?,VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code=?,FineMetalR=" & Val(txtMetalIssued.Text) & ",LabourChg=" & Val(txtLabourChg.Text) & ",FineMetalG=" & Val(txtMetalReceived.Text) & ",NetFineMetal=" & Val(txtFinalMetal.Text) & ",AdjNetFineSilverforBhav=" & Val(txtFinalMetal.Text) & ",NetLabour=" & Val(txtLabourChg.Text) & ",NetTotal=" & Val(txtFinalAmt.Text) & ",CN_NET=" & Val(txtFinalAmt.Text) & " WHERE Cno=?"
                CurrCmd.Parameters.AddWithValue("?", xControlno)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", xControlno)
            Else
                CurrCmd.Parameters.Clear()
                ' Placeholders in order are Cno, VchrNo, Pr_Code and Cn_Purref, matching the four
                ' AddWithValue calls.
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Company_Code,Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,FineMetalR,LabourChg,FineMetalG,NetFineMetal,AdjNetFineSilverforBhav,NetLabour,NetTotal,CN_NET,Cn_Purref) VALUES ('" & CompCode & "',?,'" & CurrDate & "','" & cVType & "',?,'" & vDate & "','" & FinYear & "',?," & Val(txtMetalIssued.Text) & "," & Val(txtLabourChg.Text) & "," & Val(txtMetalReceived.Text) & "," & Val(txtFinalMetal.Text) & "," & Val(txtFinalMetal.Text) & "," & Val(txtLabourChg.Text) & "," & Val(txtFinalAmt.Text) & "," & Val(txtFinalAmt.Text) & ",?) "
                CurrCmd.Parameters.AddWithValue("?", xControlno)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
            End If
            ' The existence reader must be closed before the same connection runs another command.
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text


            CurrCmd.ExecuteNonQuery()

            'To Save all Rows of Items Sold 
            For I = 0 To dgvSale.Rows.Count - 1
                xItem = ""
                If dgvSale.Item(0, I).Value <> "" Then
                    xItem = dgvSale.Item(11, I).Value  'Itm_Code
                    xQiss = Val(dgvSale.Item(1, I).Value)
                    xQrec = Val(dgvSale.Item(2, I).Value)
                    xPcs = Val(dgvSale.Item(3, I).Value)
                    xPkgWt = Val(dgvSale.Item(4, I).Value)
                    tPurity = Val(dgvSale.Item(5, I).Value)
                    xWstg = Val(dgvSale.Item(6, I).Value)
                    xClBal = Val(dgvSale.Item(7, I).Value)
                    xTrdCp = Val(dgvSale.Item(8, I).Value)
                    xMakingChg = Val(dgvSale.Item(9, I).Value)
                    xMakingPer = dgvSale.Item(10, I).Value 'MakingPer
                    ' Val turns a blank or non-numeric batch cell into 0.
                    xBatchId = CInt(Val(dgvSale.Item(12, I).Value))
                    CurrCmd.Parameters.Clear()
                    ' Values are positional against the column list. Tr_PCS gets grid column 2 and
                    ' PkgWt gets column 3, which is how MoveFields loads them back. TR_QREC is
                    ' fixed at '0' so the line returns only in the sale grid. SLNO is the row
                    ' index I.
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_Metal,TR_QISS,TR_QREC,Tr_PCS,PkgWt,Tr_Purity,Tr_Wstg,Making_Charges,MakingPer,SLNO,Itm_Name2,BatchId,Tr_Trdcp) VALUES ('" & CompCode & "',?,'" & CurrDate & "','" & cVType & "', ?,?,'" & vDate & "',?,'Silver'," & xQiss & ",'0'," & xQrec & "," & xPcs & "," & tPurity & "," & xWstg & "," & xMakingChg & ",?," & I & ",?," & xBatchId & "," & xTrdCp & ") "
                    ' Parameter order is Cno, Pr_Code, VchrNo, Itm_Code, MakingPer, Itm_Name2.
                    CurrCmd.Parameters.AddWithValue("?", xControlno)
                    CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                    ' If(…, "") sends an empty string instead of Nothing when the cell is unset.
                    CurrCmd.Parameters.AddWithValue("?", If(xItem, ""))
                    CurrCmd.Parameters.AddWithValue("?", If(xMakingPer, ""))
                    CurrCmd.Parameters.AddWithValue("?", dgvSale.Item(0, I).Value)
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If
            Next

            'To Save all Rows of Items Received 
            J = 0
            For J = 0 To dgvRecd.Rows.Count - 1
                If dgvRecd.Item(0, J).Value <> "" Then
                    xQiss = Val(dgvRecd.Item(1, J).Value)
                    xQrec = Val(dgvRecd.Item(2, J).Value)
                    xPcs = Val(dgvRecd.Item(3, J).Value)
                    xMakingChg = Val(dgvRecd.Item(4, J).Value)
                    tPurity = Val(dgvRecd.Item(5, J).Value)
                    xMetal = dgvRecd.Item(6, J).Value
                    ' Unlike Val, CDbl throws on a blank or non-numeric cell. The exception
                    ' reaches the Catch and rolls back the whole voucher.
                    xTrdCp = CDbl(dgvRecd.Item(8, J).Value)
                    CurrCmd.Parameters.Clear()
                    ' TR_QISS is fixed at '0'. Tr_Pcs gets grid column 1, TR_QREC column 2,
                    ' Tr_Purity column 3, Badla column 4 and Itm_Code column 6, mirroring how
                    ' MoveFields fills dgvRecd.
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Tr_Metal,Itm_Name2,Tr_Pcs,TR_QISS,TR_QREC,Tr_Purity,Badla,SLNO,Itm_Code,Tr_TrdCp) VALUES ('" & CompCode & "',?,'" & CurrDate & "','" & cVType & "', ?,?,'" & vDate & "','Silver',? ," & xQiss & ",'0'," & xQrec & "," & xPcs & "," & xMakingChg & "," & I & ",?," & xTrdCp & ") "
                    ' Parameter order is Cno, Pr_Code, VchrNo, Itm_Name2, Itm_Code.
                    CurrCmd.Parameters.AddWithValue("?", xControlno)
                    CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                    CurrCmd.Parameters.AddWithValue("?", dgvRecd.Item(0, J).Value)
                    CurrCmd.Parameters.AddWithValue("?", If(xMetal, ""))
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                    I += 1
                End If
            Next

            ' Flag 3 makes the check at the top refuse any further save of this voucher.
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The SALE has been saved.")
            CurrConn.Close()
        Catch ex As Exception
            ' Rolls back the delete, the header and every line written before the failure, then
            ' shows the exception text.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        Finally
            ' CurrCmd is shared, so its parameters are cleared whether the save succeeded or
            ' failed.
            CurrCmd.Parameters.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' These four handlers recompute the final balances on every edit of their text box.
    ''' </summary>
    Private Sub txtSilverRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CalculateFinalBalances()
    End Sub
    Private Sub txtOldBal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CalculateFinalBalances()
    End Sub
    Private Sub txtCashDep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CalculateFinalBalances()
    End Sub
    Private Sub txtDiffAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CalculateFinalBalances()
    End Sub
    ''' <summary>
    ''' Loads a voucher header, its sale and received lines and the party details into the form,
    ''' then recomputes totals and balances.
    ''' </summary>
    Private Sub MoveFields()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim I As Integer

        ' Normal lookup is by voucher type, financial year and typed reference. When BillLedger is
        ' set, the lookup uses the stored LedgerCno instead.
        If BillLedger = False Then
            strSQL = "Select * FROM Consolidate_Trn WHERE VType=? And FIN_YR=? And VchrNo=? "
        Else
            strSQL = "Select * FROM Consolidate_Trn WHERE Cno=? "
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        If BillLedger = False Then
            CurrCmd.Parameters.AddWithValue("?", cVType)
            CurrCmd.Parameters.AddWithValue("?", FinYear)
            CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
        Else
            CurrCmd.Parameters.AddWithValue("?", LedgerCno)
        End If
        CurrDr = CurrCmd.ExecuteReader()
        ' On a match, Flag becomes 2 and xControlno takes the stored Cno. With no match, both keep
        ' their previous values and the line queries below use that xControlno.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Flag = 2
            xControlno = CurrDr("Cno").ToString()
            ' Shown as dd/MM/yyyy, while saves write the date as MM/dd/yyyy text.
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            txtRefNo.Text = CurrDr("VchrNo").ToString()
            txtCsCode.Text = CurrDr("Pr_Code").ToString()
            txtMetalIssued.Text = CurrDr("FineMetalR").ToString()
            txtLabourChg.Text = CurrDr("LabourChg").ToString()
            txtMetalReceived.Text = CurrDr("FineMetalG").ToString()
            txtFinalMetal.Text = CurrDr("NetFineMetal").ToString()
            txtRemark.Text = CurrDr("Cn_Narr").ToString()

        End If
        CurrDr.Close()


        'Fill Items GridSales 
        I = 0
        dgvSale.Rows.Clear()
        DeleteGrid.Rows.Clear()
        ' Only lines with TR_QISS above zero load here. A sale line saved with an issue of 0
        ' appears in neither grid.
        strSQL = "Select * FROM Item_Trn WHERE Cno=? And Tr_Qiss>0 Order By Slno "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xControlno)
        CurrDr = CurrCmd.ExecuteReader()

        While CurrDr.Read
            dgvSale.Rows.Add()
            dgvSale.Item(0, I).Value = CurrDr("Itm_name2")
            dgvSale.Item(1, I).Value = CurrDr("TR_QISS")
            dgvSale.Item(2, I).Value = CurrDr("Tr_PCS")
            dgvSale.Item(3, I).Value = CurrDr("PkgWt")
            dgvSale.Item(5, I).Value = CurrDr("Tr_Purity")
            dgvSale.Item(6, I).Value = CurrDr("Tr_Wstg")
            dgvSale.Item(8, I).Value = CurrDr("Tr_trdcp")
            dgvSale.Item(9, I).Value = CurrDr("Making_Charges")
            dgvSale.Item(10, I).Value = CurrDr("MakingPer")
            dgvSale.Item(11, I).Value = CurrDr("Itm_Code")
            dgvSale.Item(12, I).Value = CurrDr("BatchId")

            ' DeleteGrid keeps a parallel copy of each loaded sale line, row for row, with its
            ' SlNo in column 14.
            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, I).Value = CurrDr("Itm_name2")
            DeleteGrid.Item(1, I).Value = CurrDr("TR_QISS")
            DeleteGrid.Item(2, I).Value = CurrDr("Tr_PCS")
            DeleteGrid.Item(3, I).Value = CurrDr("PkgWt")
            DeleteGrid.Item(5, I).Value = CurrDr("Tr_Purity")
            DeleteGrid.Item(6, I).Value = CurrDr("Tr_Wstg")
            DeleteGrid.Item(9, I).Value = CurrDr("Making_Charges")
            DeleteGrid.Item(10, I).Value = CurrDr("MakingPer")
            DeleteGrid.Item(11, I).Value = CurrDr("Itm_Code")
            DeleteGrid.Item(12, I).Value = CurrDr("BatchId")
            DeleteGrid.Item(14, I).Value = CurrDr("SlNo")
            I += 1
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Party details come from Party_Mas using the party code just read from the header.
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtCsName.Text = CurrDr("Pr_Name")
            txtCsAddress.Text = CurrDr("Pr_Address").ToString()
            txtCsCity.Text = CurrDr("City_Name").ToString()
            txtCsPin.Text = CurrDr("City_Pin").ToString()
            txtCsPhone.Text = CurrDr("Pr_Phone").ToString()
        End If
        CurrDr.Close()

        'Fill Items Received
        I = 0
        dgvRecd.Rows.Clear()
        DeleGridSmall.Rows.Clear()
        ' Received lines are the ones with TR_QREC above zero. Sale lines were saved with TR_QREC
        ' 0 and stay out.
        strSQL = "Select * FROM Item_Trn WHERE Cno=? And Tr_Qrec>0 Order By Slno "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xControlno)
        CurrDr = CurrCmd.ExecuteReader()

        While CurrDr.Read
            dgvRecd.Rows.Add()
            dgvRecd.Item(0, I).Value = CurrDr("Itm_Name2")
            dgvRecd.Item(1, I).Value = CurrDr("Tr_Pcs")
            dgvRecd.Item(2, I).Value = CurrDr("TR_QREC")
            dgvRecd.Item(3, I).Value = CurrDr("Tr_Purity")
            dgvRecd.Item(4, I).Value = CurrDr("Badla")
            dgvRecd.Item(6, I).Value = CurrDr("Itm_Code")
            dgvRecd.Item(8, I).Value = CurrDr("Tr_TrdCp")

            ' DeleGridSmall mirrors dgvRecd row for row, with SlNo in column 7.
            DeleGridSmall.Rows.Add()
            DeleGridSmall.Item(0, I).Value = CurrDr("Itm_Name2")
            DeleGridSmall.Item(1, I).Value = CurrDr("Tr_Pcs")
            DeleGridSmall.Item(2, I).Value = CurrDr("TR_QREC")
            DeleGridSmall.Item(3, I).Value = CurrDr("Tr_Purity")
            DeleGridSmall.Item(4, I).Value = CurrDr("Badla")
            DeleGridSmall.Item(6, I).Value = CurrDr("Itm_Code")
            DeleGridSmall.Item(7, I).Value = CurrDr("SlNo")
            I += 1
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' Totals are recomputed before final balances, and the connection closes once the form is
        ' filled.
        CalculateTotals()
        CalculateFinalBalances()
        CurrConn.Close()
        txtRefNo.Focus()
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Builds the print data from the grids and text boxes, not from saved rows, so unsaved
        ' edits also print.
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Tempfile is emptied first, so it holds only this voucher's rows.
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        Dim I As Integer = 0, J As Integer, xMetal As String, xQiss As Double, xQrec As Double
        Dim xPcs As Double, xPkgWt As Double, xBadla As Double, xClBal As Double, xWstg As Double
        Dim xTrdCp As Double, xMakingCh As Double, xMakingPer As String
        Dim xCode As String

        For I = 0 To dgvSale.Rows.Count - 1
            xCode = dgvSale.Item(11, I).Value
            If dgvSale.Item(0, I).Value <> "" Then
                xQiss = Val(dgvSale.Item(1, I).Value)
                xQrec = Val(dgvSale.Item(2, I).Value)
                xPkgWt = Val(dgvSale.Item(3, I).Value)
                xBadla = Val(dgvSale.Item(4, I).Value)
                xPcs = Val(dgvSale.Item(5, I).Value)
                xWstg = Val(dgvSale.Item(6, I).Value)
                xClBal = Val(dgvSale.Item(7, I).Value)
                xTrdCp = Val(dgvSale.Item(8, I).Value)
                xMakingCh = Val(dgvSale.Item(9, I).Value)
                xMakingPer = dgvSale.Item(10, I).Value
                ' TFLD5 tags the row as SALE and TN24 carries the print sequence.
                strSQL = "INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TN1,TN2,TN3,TN4,TN5,TN6,TN7,TN8,TN9,TN20,TN21,TN22,TN24) VALUES (?,?,?,?,?,?,'SALE',?,?,?,?,?,?,?,?,?,?,?,?,?)"
                CurrCmd = New OleDbCommand(strSQL, TCn)
                ' The array order matches the 19 ? placeholders: six text fields, nine line
                ' values, the three voucher totals, then the sequence I.
                For Each v As Object In New Object() {CompName, dgvSale.Item(0, I).Value, txtCsName.Text, txtRefNo.Text, txtVoucherDate.Text, If(xMakingPer, ""), xQiss, xQrec, xPkgWt, xBadla, xPcs, xWstg, xClBal, xTrdCp, xMakingCh, Val(txtFinalMetal.Text), Val(txtFinalAmt.Text), Val(txtLabourChg.Text), I}
                    CurrCmd.Parameters.AddWithValue("?", v)
                Next
                CurrCmd.ExecuteNonQuery()
            End If
        Next

        J = 0  'To Save all Rows of Items Received 
        For J = 0 To dgvRecd.Rows.Count - 1
            If dgvRecd.Item(0, J).Value <> "" Then
                xQiss = Val(dgvRecd.Item(1, J).Value)
                xQrec = Val(dgvRecd.Item(2, J).Value)
                xPkgWt = Val(dgvRecd.Item(3, J).Value)
                xBadla = Val(dgvRecd.Item(4, J).Value)
                xClBal = Val(dgvRecd.Item(5, J).Value)
                xMetal = dgvRecd.Item(6, J).Value
                ' Fifteen placeholders. Grid column 5 goes to TN7 and column 6 to TFLD4.
                strSQL = "INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TN1,TN2,TN3,TN4,TN7,TN20,TN21,TN22,TN24) VALUES (?,?,?,?,?,?,'RECEIVED',?,?,?,?,?,?,?,?,?)"
                CurrCmd = New OleDbCommand(strSQL, TCn)
                For Each v As Object In New Object() {CompName, dgvRecd.Item(0, J).Value, txtCsName.Text, txtRefNo.Text, txtVoucherDate.Text, If(xMetal, ""), xQiss, xQrec, xPkgWt, xBadla, xClBal, Val(txtFinalMetal.Text), Val(txtFinalAmt.Text), Val(txtLabourChg.Text), I}
                    CurrCmd.Parameters.AddWithValue("?", v)
                Next
                CurrCmd.ExecuteNonQuery()
                I += 1
            End If
        Next
        CurrDr.Close()
        CurrConn.Close()
        ' ReportName and strSQL are set before the viewer opens. Ordering by TN24 puts every SALE
        ' row ahead of the RECEIVED rows.
        ReportName = "SALEWSK"
        strSQL = "Select * FROM TempFile Order By Tn24"
        Dim r As New rptViewer
        r.MdiParent = MdiParent
        r.Show()
    End Sub
End Class
