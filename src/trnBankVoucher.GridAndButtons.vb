' Handles the bank voucher form's grid keys, toolbar buttons and date and bank fields, in three
' modes held in Flag: 1 for a new voucher, 2 for editing, 3 once saved. Grid_CellEnter records the
' current cell in cRow and cCol, and the grid key handlers read it to adjust bill amounts and
' rebuild the narration. Save and delete either start a fresh voucher through cmdAdd_Click or,
' when xBillLedger is set, close the form. Printing writes one row to the Tempfile work table and
' then opens rptViewer, which uses the shared ReportName. CorrectPendingStat rebuilds a party's
' paid-against-bill totals from its tagged bills.
Imports System.Data.OleDb
Imports JalriVia.MainModule

Partial Public Class trnBankVoucher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the adjustment totals each time the cursor leaves any grid cell, so the totals
    ''' follow every edit.
    ''' </summary>
    Private Sub Grid_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellLeave
        Call AmountAdjustment()
    End Sub
    ''' <summary>
    ''' Keeps the row and column of the cell being entered, for the key handlers below that cannot
    ''' get them from their own event arguments.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Steps cRow back one row, so the checks below act on the row above the current cell;
            ' on the first row it stays at 0.
            If cRow > 0 Then cRow = cRow - 1
            ' Column 6 is the amount adjusted against the bill, and only rows with a value in
            ' column 2 take one. An entry that pushes the adjusted total past the voucher amount
            ' is reset to 0 and the cursor stays on that cell.
            If cCol = 6 And Grid.Item(2, cRow).Value <> "" Then
                Call AmountChecking()
                Dim xOver As Boolean = Val(txtAdjustedAmt.Text) > Val(txtAmount.Text)
                If xOver Then
                    Grid.Item(6, cRow).Value = 0
                    Grid.CurrentCell = Grid.Item(6, cRow)
                End If
                Call AmountAdjustment()
                Call GenerateNarration()
                ' The cursor moves down to the next row's amount only when the entry was accepted
                ' and a next row exists.
                If Not xOver And cRow + 1 < Grid.RowCount Then Grid.CurrentCell = Grid.Item(6, cRow + 1)
            Else
                txtNarration.Focus()
            End If
        End If
        ' Escape leaves the grid for the narration box.
        If e.KeyChar = Chr(27) Then
            txtNarration.Focus()
        End If
    End Sub
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        Try
            ' Balance column 9 is column 5 less the sum of columns 6 and 7, for row cRow - 1: 1000
            ' - (600 + 100) gives 300. When cRow is 0 the index is -1, and the Try discards that
            ' error and any other.
            Grid.Item(9, cRow - 1).Value = Val(Grid.Item(5, cRow - 1).Value) - (Val(Grid.Item(6, cRow - 1).Value) + Val(Grid.Item(7, cRow - 1).Value))
        Catch ex As Exception
        End Try
        If e.KeyData = Keys.Tab Then
            txtNarration.Focus()
        End If
    End Sub
    Private Sub txtNarration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNarration.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Only in new-voucher mode is a non-empty narration copied to the clipboard;
            ' Clipboard.SetText throws on an empty string.
            If Flag = 1 And txtNarration.Text <> "" Then
                Clipboard.SetText(txtNarration.Text)
            End If
            cmdSave.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds Cn_Amtpay for one party: the paid amount on all its sale and purchase invoices is
    ''' set to 0, and each tagged-bill amount is then added back to the invoice whose Cno matches
    ''' the tag's bill number.
    ''' </summary>
    Private Sub CorrectPendingStat(ByVal xLedgerCode As String)
        Dim yPrCode As String
        Dim yBillNo As String
        Dim yBillAmt As Double
        Dim YrCode As String = xLedgerCode
        Dim YrName As String = ""
        Dim qRow As Integer
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "Select Pr_Code,Pr_Name,Pr_ObalDr,Pr_ObalCr From Party_Detail Where Pr_Code=? "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", YrCode & "")
        CurrDr = CurrCmd.ExecuteReader()
        Dim CurrentBal As Double
        Try
            ' Read is not checked, so a code with no Party_Detail row makes the Item calls throw,
            ' and the outer Catch reports it with the party code.
            CurrDr.Read()
            Dim OBalDr As Double = Val(CurrDr.Item("Pr_ObalDr").ToString)
            Dim OBalCr As Double = Val(CurrDr.Item("Pr_ObalCr").ToString)
            If OBalDr = 0 Then
                CurrentBal = OBalCr
            Else
                CurrentBal = OBalDr
            End If
            CurrDr.Close()
            ' The reset must run before the loop below, which only adds to Cn_Amtpay; without it
            ' each run would count the tags again.
            strSQL = "UPDATE Consolidate_Trn SET Cn_Amtpay=0 WHERE (VType='SALE INVOICE' OR VType='PURCHASE INVOICE') And Pr_Code=?"                 'Correct Received/paid amount
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@PrCode", YrCode & "")
            CurrCmd.ExecuteNonQuery()

            Dim adapter As New OleDbDataAdapter(strSQL, CurrConn)
            Dim dataSet As New DataSet
            Dim cBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(adapter)
            ' The tagged bills are loaded into the dgv2 grid through a BindingSource, and the loop
            ' reads their values back from the grid cells.
            strSQL = "Select Tag_BillCno,Tag_Amount FROM Tagbills_Trn Where Pr_Code=? Order By VchrDt,VchrNo"
            adapter = New OleDbDataAdapter(strSQL, CurrConn)
            adapter.SelectCommand.Parameters.AddWithValue("@PrCode", YrCode & "")
            dataSet = New DataSet
            cBuilder = New OleDbCommandBuilder(adapter)
            dataSet.Clear()
            adapter.FillSchema(dataSet, SchemaType.Source, "Tagbills_Trn")
            adapter.Fill(dataSet, "Tagbills_Trn")
            Dim dataView2 As New BindingSource
            dataView2.DataMember = "Tagbills_Trn"
            dataView2.DataSource = dataSet
            dgv2.DataSource = dataView2
            Try
                Dim iRow As Integer
                For iRow = 0 To dgv2.RowCount - 1
                    yPrCode = dgv2.Item(0, iRow).Value
                    yBillNo = dgv2.Item(0, iRow).Value
                    ' Column 0 holds Tag_BillCno and column 1 Tag_Amount, so a tag of 250 for a
                    ' bill adds 250 to that bill's Cn_Amtpay.
                    yBillAmt = Val(dgv2.Item(1, iRow).Value)
                    strSQL = "UPDATE Consolidate_Trn SET [Cn_Amtpay]=[Cn_Amtpay] + ?  WHERE Cno=?"
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Amt", yBillAmt)
                    CurrCmd.Parameters.AddWithValue("@Cno", yBillNo & "")
                    CurrCmd.ExecuteNonQuery()
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
            If Not CurrDr.IsClosed Then CurrDr.Close()
            MessageBox.Show(ex.Message & "  " & YrCode & "  " & YrName & "  " & Str(qRow))
        End Try
    End Sub
    Private Sub txtNarration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.Leave
        Try
            ' The Try absorbs the exception SetText raises when the narration is empty.
            Clipboard.SetText(txtNarration.Text)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub trnBankVoucher_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Tab (9) or Enter (13) anywhere on the form checks the voucher date and moves on to
            ' the amount.
            If Asc(e.KeyChar) = 9 Or Asc(e.KeyChar) = 13 Then
                If txtVoucherDate.Text = "" Then
                    MsgBox("Select Invoice Date")
                    Exit Sub
                End If
                ' The text is taken as dd/MM/yyyy at fixed positions: day from 0, month from 3,
                ' year from 6. Shorter text makes Substring throw and the Catch shows the message.
                d1 = txtVoucherDate.Text.Substring(0, 2)
                d2 = txtVoucherDate.Text.Substring(3, 2)
                d3 = txtVoucherDate.Text.Substring(6, 4)
                ' Converting the rebuilt string to Date throws on an impossible date, which stops
                ' focus from moving to the amount.
                Dim xValid As Date = d1 + "/" + d2 + "/" + d3
                dtpVoucherDate.Value = txtVoucherDate.Text
                txtAmount.Focus()
            End If
            If e.KeyChar = Chr(27) Then
                txtLCode.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Flag 1 marks a new voucher; the party filters are emptied before Clear and GetVchrNo
        ' run.
        PartyType = "" : FilterCode = ""
        Flag = 1
        Call Clear()
        Call GetVchrNo()
        If txtVoucherDate.Text = "" Then txtVoucherDate.Text = Now.ToString("dd/MM/yyyy")
        ' When the number from GetVchrNo equals OVno, it is moved one higher and padded to six
        ' digits: 000041 becomes 000042.
        If Val(OVno) = Val(txtVoucherNo.Text) Then
            txtVoucherNo.Text = Val(txtVoucherNo.Text) + 1
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        End If
        If cVtype = "CHEQUE PAYMENT" Then
            ' The cheque number continues from oChqNo, which cmdSave_Click stores before saving,
            ' so a last cheque of 1205 gives 1206.
            If oChqNo <> "" Then txtChqNo.Text = Val(oChqNo) + 1
        End If
        Grid.ReadOnly = False
        cmdEdit.Enabled = False
        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If CanModify <> "Y" Then
            MsgBox("You do not have the rights to modify. Call Administrator")
            Exit Sub
        End If
        ' Flag 2 marks edit mode; the grid and amount are unlocked and entry resumes at the party
        ' code.
        Flag = 2
        Grid.ReadOnly = False
        txtAmount.ReadOnly = False
        txtLCode.Focus()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Flag = 3 Then
            MsgBox("This Voucher is already been saved.")
            Exit Sub
        End If
        ' Kept before saving so that the next new cheque voucher can number its cheque from this
        ' one.
        oChqNo = txtChqNo.Text
        Try
            SaveFlag = "YES"
            ' CheckDataEntry may change SaveFlag from "YES" to block the save.
            Call CheckDataEntry()
            If SaveFlag = "YES" Then
                Call SaveData()
                ' A Flag of 3 after SaveData is taken as a completed save; any other value leaves
                ' the form as it is with focus on Save.
                If Flag = 3 Then
                    Call Clear()
                Else
                    cmdSave.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Some data is incomplete.Check that.")
                Exit Sub
            End If
            ' A voucher opened from the bill ledger closes after saving instead of starting a new
            ' one.
            If xBillLedger = True Then
                xBillLedger = False
                Me.Close()
                Exit Sub
            End If
            If Flag = 3 Then
                cmdAdd_Click(sender, e)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If CanDelete <> "Y" Then
            MsgBox("You do not have the rights to delete. Call Administrator")
            Exit Sub
        End If
        Try
            ' DeleteData runs only when a voucher number is present; the form is cleared either
            ' way.
            If txtVoucherNo.Text <> "" Then Call DeleteData()
            Call Clear()
            If xBillLedger = False Then
                cmdAdd_Click(sender, e)
            Else
                xBillLedger = False
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Call Clear()
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' The work table is emptied first, so the report sees only the single row inserted next.
        TCmd = New OleDbCommand("Delete from Tempfile", TCn)            'Clear the Work File
        TCmd.ExecuteNonQuery()
        ' The values are added in the same order as the ? placeholders, since OLE DB binds
        ' parameters by position, not by name.
        TCmd = New OleDbCommand("Insert Into Tempfile(CompanyName,TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TFLD6,TFLD7,TFLD8,TFLD9,TFLD10,TFLD11,TN1)" & _
                                " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?)", TCn)
        TCmd.Parameters.AddWithValue("@CompanyName", CompName & "")
        TCmd.Parameters.AddWithValue("@TFLD0", CompAddress & "")
        TCmd.Parameters.AddWithValue("@TFLD1", CompCity & "")
        TCmd.Parameters.AddWithValue("@TFLD2", CompDlNo & "")
        TCmd.Parameters.AddWithValue("@TFLD3", CompGstNo & "")
        TCmd.Parameters.AddWithValue("@TFLD4", txtVoucherNo.Text)
        TCmd.Parameters.AddWithValue("@TFLD5", txtVoucherDate.Text)
        TCmd.Parameters.AddWithValue("@TFLD6", txtChqNo.Text)
        TCmd.Parameters.AddWithValue("@TFLD7", txtChqDate.Text)
        TCmd.Parameters.AddWithValue("@TFLD8", LblPrName.Text)
        TCmd.Parameters.AddWithValue("@TFLD9", LblAddress.Text)
        TCmd.Parameters.AddWithValue("@TFLD10", cVtype & "")
        TCmd.Parameters.AddWithValue("@TFLD11", txtNarration.Text)
        TCmd.Parameters.AddWithValue("@TN1", txtAmount.Text)
        TCmd.ExecuteNonQuery()
        ' The report is chosen by voucher type: cheque payment or otherwise cheque received.
        If cVtype = "CHEQUE PAYMENT" Then
            ReportName = "CHQPAYMENT"
        Else
            ReportName = "CHQRECEIVED"
        End If
        Dim RptInvoicing As New rptViewer()
        ' The viewer becomes an MDI child of MainForm only when ScreenResOK is set; otherwise it
        ' opens as a separate window.
        If ScreenResOK = True Then
            RptInvoicing.MdiParent = MainForm
        End If
        RptInvoicing.Show()
        If xBillLedger = True Then
            xBillLedger = False
            Me.Close()
        End If

        If MessageBox.Show("Do U Want to Print the Cheque", "Print", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            cmdChequePrint_Click(sender, e)
        End If
    End Sub
    Private Sub cmdChequePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChequePrint.Click
        Dim pNarr As String = ""
        ' Cheques are printed only for a voucher being edited or already saved, never during new
        ' entry.
        If Flag = 2 Or Flag = 3 Then
            Dim pWords As String = NtoC(Val(txtAmount.Text))
            ' The amount in words put on the cheque is read from AcptAmt after NtoC is called with
            ' the voucher amount.
            pWords = AcptAmt
            If TCn.State = ConnectionState.Closed Then TCn.Open()
            TCmd = New OleDbCommand("Delete from Tempfile", TCn) 'Clear the Work File
            TCmd.ExecuteNonQuery()
            TCmd = New OleDbCommand("Insert Into Tempfile(Company_Name,TFLD0,TFLD1,TFLD2,TN1,TFLD3)" & _
                                       " Values(?,?,?,?,?,?)", TCn)
            TCmd.Parameters.AddWithValue("@Company_Name", CompName & "")
            TCmd.Parameters.AddWithValue("@TFLD0", LblPrName.Text)
            TCmd.Parameters.AddWithValue("@TFLD1", pWords & "")
            TCmd.Parameters.AddWithValue("@TFLD2", txtChqDate.Text)
            TCmd.Parameters.AddWithValue("@TN1", txtAmount.Text)
            TCmd.Parameters.AddWithValue("@TFLD3", pNarr)
            TCmd.ExecuteNonQuery()
            ReportName = "CHEQUEPRINT" ' Laser Print
            Dim RptInvoicing As New rptViewer()
            If ScreenResOK = True Then
                RptInvoicing.MdiParent = MainForm
            End If
            RptInvoicing.Show()
            ' After the cheque is shown the form moves on to a new voucher.
            cmdAdd_Click(sender, e)
        End If
    End Sub
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The first voucher of the current type is found by ascending VchrNo. If none exists the
        ' fields keep their values, and MoveFields still runs.
        CurrCmd = New OleDbCommand("SELECT Pr_Code,VchrNo,Cn_Purref FROM Consolidate_Trn WHERE VType= ?  ORDER BY VchrNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVtype & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtLCode.Text = CurrDr.Item("Pr_Code").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        Call MoveFields()
        Call AmountAdjustment()
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Val drops the zero padding and the result is not padded again: 000042 becomes 41.
        txtVoucherNo.Text = Val(txtVoucherNo.Text) - 1
        Call MoveFields()
        Call AmountAdjustment()
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = Val(txtVoucherNo.Text) + 1
        Call MoveFields()
        Call AmountAdjustment()
    End Sub
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Same as cmdTop_Click, but descending order gives the last voucher of the type.
        CurrCmd = New OleDbCommand("SELECT Pr_Code,VchrNo,Cn_Purref FROM Consolidate_Trn WHERE VType= ?  ORDER BY [VchrNo]DESC", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVtype & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtLCode.Text = CurrDr.Item("Pr_Code").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        Call MoveFields()
        Call AmountAdjustment()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        BillLedger = False
        Me.Close()
    End Sub


    Private Sub txtVoucherDate_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVoucherDate.TextChanged
        ' Conversion is tried only once the text reaches 10 characters, the length of dd/MM/yyyy.
        ' ConvertDate leaves its results in ReturnDate and xValidDate.
        If Len(txtVoucherDate.Text) = 10 Then
            Try
                ConvertDate(txtVoucherDate.Text)
                txtVoucherDate.Text = ReturnDate
                dtpVoucherDate.Value = xValidDate
            Catch ex As Exception
                MsgBox("Date not in correct format.")
                ' A failed date is cleared and focus kept, so the user has to retype it.
                txtVoucherDate.Clear()
                txtVoucherDate.Focus()
            End Try
        End If
    End Sub
    Private Sub txtChqDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChqDate.TextChanged
        ' Same handling as the voucher date, for the cheque date and its picker.
        If Len(txtChqDate.Text) = 10 Then
            Try
                ConvertDate(txtChqDate.Text)
                txtChqDate.Text = ReturnDate
                dtpChqDate.Value = xValidDate
            Catch ex As Exception
                MsgBox("Date not in correct format.")
                txtChqDate.Clear()
                txtChqDate.Focus()
            End Try
        End If
    End Sub
    Private Sub cboBankName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBankName.SelectedIndexChanged
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The bank is looked up in Party_Mas by its displayed name. With no match the bank code
        ' and balance label keep their old values.
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas Where Pr_Name=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrName", cboBankName.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtBankCode.Text = CurrDr.Item("Pr_Code").ToString
            ' Balances are rounded to two places: a debit of 1500.456 shows as 1500.46 DR.
            Dim xDrBal As Double = Math.Round(Val(CurrDr.Item("Pr_CAmtDr").ToString), 2)
            Dim xCrBal As Double = Math.Round(Val(CurrDr.Item("Pr_CAmtCr").ToString), 2)
            pCbal = ""
            If xDrBal > 0 Then pCbal = xDrBal.ToString + " DR"
            ' The credit test runs last, so when both balances are above zero the label shows the
            ' credit.
            If xCrBal > 0 Then pCbal = xCrBal.ToString + " CR"
            lblCashBal.Text = pCbal
        End If
        CurrDr.Close()
    End Sub
End Class
