' Records cash payment vouchers against a kachhi purchase, and lets the user browse and edit them.
' The amount paid first clears the labour still due on the purchase. Any rest becomes fine silver
' at the entered rate. Saving writes the voucher row to Consolidate_Trn and adds both adjustments
' to the purchase row named in the reference number. Flag drives the mode: 1 is a new voucher from
' cmdAdd, 2 is an edit set by cmdEdit, and 3 means saved, which blocks a repeat save. MoveFields
' loads a voucher for the navigation buttons and the voucher number box, and it fills xControlno
' and the old adjustments that an edit later takes back.
Imports System.Data
Imports System.Data.OleDb

Public Class trnCashPayKachhi
    ''' <summary>
    ''' Voucher type taken from the shared VchrType at load. Every voucher query is filtered by it,
    ''' and it is written into saved rows.
    ''' </summary>
    Dim cVType As String
    ''' <summary>
    ''' Mode of the screen: 1 new (cmdAdd), 2 edit (cmdEdit), 3 saved (set after a commit). cmdSave
    ''' reads it to choose between delete-and-rewrite, a new control number, or refusal.
    ''' </summary>
    Dim Flag As Integer
    ''' <summary>
    ''' Working value for the next voucher number in GetVchrNo.
    ''' </summary>
    Dim x As Integer
    ''' <summary>
    ''' Set to True only when a purchase or voucher row is actually read. txtRefNo_KeyPress clears
    ''' it before CheckSale and tests it afterwards.
    ''' </summary>
    Dim SaleFound As Boolean
    ''' <summary>
    ''' Cno key of the voucher on screen. MoveFields fills it for an existing voucher, and cmdSave
    ''' builds it for a new one.
    ''' </summary>
    Dim xControlno As String
    ' The adjustments of the payment on screen as saved, which an edit takes back from the purchase.
    Dim xOldLabour, xOldSilver As Double

    ''' <summary>
    ''' With BillLedger set, the form opens straight onto the ledger's voucher number. Otherwise it
    ''' starts a fresh voucher through cmdAdd_Click.
    ''' </summary>
    Private Sub trnCashPayKachhi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        cVType = VchrType

        txtCsCode.Text = LCode
        txtAmount.Text = AmountToTag
        If BillLedger Then
            txtVoucherNo.Text = LedgerBillNo
            cVType = VchrType
            Call MoveFields()
        Else
            cmdAdd_Click(sender, e)
        End If
    End Sub
    
    ''' <summary>
    ''' Maximises the form and centres Panel1 within the working area less 15% of its height.
    ''' Example: a 1366x768 area gives xHR 653; an 800x500 panel gets Left 283 and Top CInt(76.5) =
    ''' 76, since CInt rounds halves to even.
    ''' </summary>
    Sub Center_Form()
        Dim xHR As Integer
        Dim xWR As Integer
        xWR = Screen.PrimaryScreen.WorkingArea.Size.Width
        xHR = CInt(Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = CInt((xWR - Panel1.Width) / 2)
        Me.Panel1.Top = CInt((xHR - Panel1.Height) / 2)
    End Sub
    ''' <summary>
    ''' Flag 1 tells cmdSave to build a new control number. The fields are cleared before GetVchrNo
    ''' so the new number is not wiped.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        ClearFields()
        Flag = 1
        GetVchrNo()
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        txtVoucherNo.Focus()
    End Sub

    Private Sub ClearFields()
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtRefNo.Clear()
        txtAmount.Clear()
        txtRemark.Clear()
        txtOldBalAmt.Clear()
        txtOldBalLabour.Clear()
        txtOldFineSilver.Clear()
        txtOldGoldBal.Clear()
        txtSilverRate.Clear()
        txtClearLabour.Clear()
        txtClearSilver.Clear()
        txtSilverAmt.Clear()

    End Sub

    ''' <summary>
    ''' The next number is the highest VchrNo for this type and financial year plus one, padded to
    ''' six digits. Example: a maximum of 41 gives "000042".
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            x = 0
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            'Find the maximum number used so far for this voucher type...
            CurrCmd = New OleDb.OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType='" & cVType & "' And Fin_Yr='" & FinYear & "'", CurrConn)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                While CurrDr.Read()
                    Try
                        ' A null maximum, when no voucher of this type exists yet, counts as 0, so
                        ' numbering starts at "000001".
                        x = IIf(IsDBNull(CurrDr.Item("id")) = False, CurrDr.Item("id"), 0)
                    Catch ex As Exception
                        x = 0
                    End Try

                End While
                CurrDr.Close()
            End If
            'Calculate the next voucher number.
            x = x + 1

            'Display value after adding 1, Right justified for Left Zero .
            txtVoucherNo.Text = x.ToString
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)

        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub

    ''' <summary>
    ''' Enter loads whatever voucher has the typed number before moving on to the date.
    ''' </summary>
    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub

    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' The code reads the shared ReturnDate and xValidDate right after ConvertDate. The picker is
    ''' only moved when xValidDate parses as a date; otherwise focus stays on the date box.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            ConvertDate(txtVoucherDate.Text)

            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtRefNo.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Loads the voucher, then the purchase it refers to, then the party. If the purchase is found,
    ''' its date and code replace the voucher's. The labour shown is what was due before this
    ''' payment; the silver is the purchase's full figure.
    ''' </summary>
    Private Sub MoveFields()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' Padding lets a typed "42" match the stored "000042".
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
        strSQL = "Select * FROM Consolidate_Trn WHERE VType='" & cVType & "' And FIN_YR='" & FinYear & "' And VchrNo=? "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        ' OleDb binds parameters by position, so this value fills the single "?" in the query.
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            SaleFound = True
            xControlno = CurrDr("Cno").ToString
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            txtRefNo.Text = CurrDr("AdjInvNo").ToString
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtAmount.Text = CurrDr("CN_NET").ToString
            txtClearLabour.Text = Val(CurrDr("LabourAdjusted").ToString)
            txtClearSilver.Text = Val(CurrDr("FineSilverAdjusted").ToString)
            ' These saved figures are what an edit subtracts from the purchase's totals in
            ' cmdSave, and what CheckSale adds back to the labour balance.
            xOldLabour = Val(txtClearLabour.Text) : xOldSilver = Val(txtClearSilver.Text)
            txtSilverRate.Text = Val(CurrDr("Bhav").ToString)
        End If
        CurrDr.Close()

        ' Searches with the reference number the voucher just put in txtRefNo. If no voucher was
        ' found, txtRefNo keeps its earlier text.
        strSQL = "Select * FROM Consolidate_Trn WHERE VType='KACHHI PURCHASE' And FIN_YR='" & FinYear & "' And VchrNo=? "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            SaleFound = True
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            txtRefNo.Text = CurrDr("VchrNo").ToString
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtOldBalAmt.Text = CurrDr("CN_NET").ToString
            ' The voucher's own labour is added back. Example: NetLabour 2500 with LabourAdjusted
            ' 1500, of which this voucher's share is 500, shows 1500.
            txtOldBalLabour.Text = CurrDr("NetLabour").ToString - Val(CurrDr("LabourAdjusted").ToString) + xOldLabour
            txtOldFineSilver.Text = Val(CurrDr("AdjNetFineSilverforBhav").ToString)
        End If
        CurrDr.Close()

        'Get the party name, address, etc...
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtCsName.Text = CurrDr("Pr_Name")
            txtCsAddress.Text = CurrDr("Pr_Address").ToString
            txtCsCity.Text = CurrDr("City_Name").ToString
            txtCsPin.Text = CurrDr("City_Pin").ToString
            txtCsPhone.Text = CurrDr("Pr_Phone").ToString
        End If
        CurrDr.Close()
        ' The connection is closed here. Later handlers reopen it when they find it closed.
        CurrConn.Close()
    End Sub


    ''' <summary>
    ''' Resetting SaleFound first means only a row read inside CheckSale can let the user continue
    ''' to the rate.
    ''' </summary>
    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        If e.KeyChar = ChrW(13) Then
            SaleFound = False
            CheckSale()
            If SaleFound = False Then
                MsgBox("No such sale is balance. Try again..")
                txtRefNo.Clear()
                txtRefNo.Focus()
            Else
                txtSilverRate.Focus()
            End If
        End If
    End Sub

    Private Sub CheckSale()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' A ledger call finds the row by LedgerCno rather than by the typed number. That query has
        ' no placeholder, so the parameter is added only on the typed path.
        If BillLedger = False Then
            strSQL = "Select * FROM Consolidate_Trn WHERE VType='KACHHI PURCHASE' And FIN_YR='" & FinYear & "' And VchrNo=? "
        Else
            strSQL = "Select * FROM Consolidate_Trn WHERE Cno='" & LedgerCno & "' "
        End If
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        If BillLedger = False Then
            CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
        End If
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            SaleFound = True
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            txtRefNo.Text = CurrDr("VchrNo").ToString
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtOldBalAmt.Text = CurrDr("CN_NET").ToString
            ' The balance shown is what is still open on the purchase: the totals less what
            ' earlier vouchers already adjusted. Example: NetLabour 2500 with LabourAdjusted 500
            ' shows 2000; a payment being edited adds its own back. The split in
            ' txtAmount_TextChanged caps labour at this figure.
            txtOldBalLabour.Text = ((CurrDr("NetLabour").ToString) - Val(CurrDr("LabourAdjusted").ToString)) + IIf(Flag = 2, xOldLabour, 0)
            ' Example: AdjNetFineSilverforBhav 120.5 with FineSilverAdjusted 20.5 shows 100.
            txtOldFineSilver.Text = (Val(CurrDr("AdjNetFineSilverforBhav").ToString) - Val(CurrDr("FineSilverAdjusted").ToString))
        End If
        CurrDr.Close()


        ' The party is looked up by the code just taken from the purchase row, so the party shown
        ' always belongs to that purchase.
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtCsName.Text = CurrDr("Pr_Name")
            txtCsAddress.Text = CurrDr("Pr_Address").ToString
            txtCsCity.Text = CurrDr("City_Name").ToString
            txtCsPin.Text = CurrDr("City_Pin").ToString
            txtCsPhone.Text = CurrDr("Pr_Phone").ToString
        End If
        CurrDr.Close()
        CurrConn.Close()
    End Sub


    ''' <summary>
    ''' Enter here and in the next three handlers moves focus in order: rate, amount, labour
    ''' cleared, remark, then Save.
    ''' </summary>
    Private Sub txtSilverRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSilverRate.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtAmount.Focus()
        End If
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtClearLabour.Focus()
        End If
    End Sub

    Private Sub txtClearLabour_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClearLabour.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtRemark.Focus()
        End If
    End Sub

    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdSave.Focus()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strSQLDate As String
        ' The month-first date goes into the SQL text as a literal.
        strSQLDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy") 'would get the date in mm/dd/yyyy format.
        CurrDate = Date.Now.Date
        ' Clearing BillLedger makes later CheckSale calls use the typed reference rather than the
        ' ledger's Cno.
        BillLedger = False

        ' A rate is required only when a purchase reference is given. A voucher with no reference
        ' may be saved with rate 0.
        If Not txtRefNo.Text = "" And Val(txtSilverRate.Text) = 0 Then
            MsgBox("Eh ? Please enter the silver rate.")
            txtSilverRate.Focus()
            Exit Sub
        End If

        If txtCsCode.Text = "" Then
            MsgBox("Eh ? Please Select Party.")
            txtCsCode.Focus()
            Exit Sub
        End If

        ' Flag becomes 3 only after a commit. Edit or Add must be pressed before the same screen
        ' can be saved again.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        ' On an edit, the voucher's row is removed by its Cno. The existence check below then
        ' finds nothing, and the voucher is inserted again under the same Cno.
        If Flag = 2 Then
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", xControlno & "")
            CurrCmd.ExecuteNonQuery()
        End If
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        ' The connection is reopened with CurrString and a transaction begun. The shared command
        ' is bound to both, as OleDb requires for commands on a connection with a pending
        ' transaction.
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        If Flag = 1 Then
            ' The control number joins company, year, voucher number, party and "RECK". Example:
            ' "C1", "FY1", "000042" and "P7" give "C1FY1000042P7RECK".
            xControlno = Trim(CompCode) & Trim(FinYear) & Trim(txtVoucherNo.Text) & Trim(txtCsCode.Text) & "RECK"
        End If
        ' Covers an edit where no voucher was loaded, so xControlno is still empty.
        If xControlno = "" Then
            xControlno = Trim(CompCode) & Trim(FinYear) & Trim(txtVoucherNo.Text) & Trim(txtCsCode.Text) & "RECK"
        End If

        Try

            CurrCmd.CommandText = "Select Cno FROM Consolidate_Trn Where CNo=? "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("?", xControlno)
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            ' An existing Cno is updated in place; otherwise a row is inserted. The parameters
            ' follow the "?" order: Cno, VchrNo, Pr_Code, Cn_Narr, AdjInvNo, and for the update
            ' Cno again in the WHERE clause.
            If CurrDr.HasRows = True Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno=?,VType='" & cVType & "',VchrNo=?,VchrDt='" & strSQLDate & "',Fin_Yr='" & FinYear & "',Pr_Code=?,Cn_Net=" & Val(txtAmount.Text) & ",Company_Code='" & CompCode & "',Cn_Narr=?,Cn_Form='CASH',AdjInvNo=?,FineSilverAdjusted=" & Val(txtClearSilver.Text) & ",LabourAdjusted=" & Val(txtClearLabour.Text) & ",Bhav=" & Val(txtSilverRate.Text) & " WHERE Cno=?"
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", xControlno)
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRemark.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                CurrCmd.Parameters.AddWithValue("?", xControlno)

            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Net,COMPANY_CODE,Cn_Narr,Cn_Form,AdjInvNo,FineSilverAdjusted,LabourAdjusted,Bhav)" &
                " VALUES (?,'" & cVType & "',?,'" & strSQLDate & "', '" & FinYear & "',?," & Val(txtAmount.Text) & ",'" & CompCode & "',?,'CASH',?," & Val(txtClearSilver.Text) & "," & Val(txtClearLabour.Text) & "," & Val(txtSilverRate.Text) & " ) "
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", xControlno)
                CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRemark.Text)
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
            End If

            ' The reader must be closed before another command runs on the same connection.
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            If CurrDr.IsClosed = False Then CurrDr.Close()

            'Update the accounting entries...
            'First update the purchase record...
            strSQL = "Select * FROM Consolidate_Trn WHERE VType='KACHHI PURCHASE' And FIN_YR='" & FinYear & "' And VchrNo=? "
            CurrCmd.CommandText = strSQL
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                Dim xLabourAdjusted As Double
                ' Adds this voucher's labour and fine silver to the purchase's running adjusted
                ' totals, taking an edited voucher's old figures back first. CheckSale subtracts
                ' those totals to show the remaining balance. If no purchase matches the reference
                ' number, the voucher is still saved and no purchase row changes.
                xLabourAdjusted = Val(CurrDr("LabourAdjusted").ToString) + Val(txtClearLabour.Text)
                Dim xFineSilverAdjusted As Double
                xFineSilverAdjusted = Val(CurrDr("FineSilverAdjusted").ToString) + Val(txtClearSilver.Text)
                ' On an edit, the old figures come out again. Example: purchase LabourAdjusted
                ' 1500 including an old 500, with the new payment at 700, becomes 1500 + 700 - 500
                ' = 1700.
                If Flag = 2 Then xLabourAdjusted = xLabourAdjusted - xOldLabour : xFineSilverAdjusted = xFineSilverAdjusted - xOldSilver

                ' The row is matched on the same type, year and number as the select above, so
                ' only that purchase changes.
                CurrCmd.CommandText = "Update Consolidate_Trn Set LabourAdjusted=" & xLabourAdjusted & ",FineSilverAdjusted=" & xFineSilverAdjusted & " WHERE VType='KACHHI PURCHASE' And FIN_YR='" & FinYear & "' And VchrNo=? "
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("?", txtRefNo.Text)
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()
            End If


            ' Flag 3 blocks a second save. The stored old figures become the values just saved, so
            ' a later Edit takes back the right amounts.
            CurrTrans.Commit()

            Flag = 3
            xOldLabour = Val(txtClearLabour.Text) : xOldSilver = Val(txtClearSilver.Text)

            MsgBox("The Voucher has been saved.")
            CurrConn.Close()
        Catch ex As Exception
            ' On failure the message is shown and Flag is not set to 3.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
    End Sub

    ''' <summary>
    ''' Only the mode changes. It relies on a voucher loaded through MoveFields, so xControlno,
    ''' xOldLabour and xOldSilver describe the voucher being changed.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
    End Sub

    ''' <summary>
    ''' Loads the lowest-numbered voucher of this type and year. With none, the current number is
    ''' kept and MoveFields runs on it.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then

            CurrConn.Open()

        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY VchrNo", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()

        Call MoveFields()
        txtVoucherNo.Focus()
    End Sub

    ''' <summary>
    ''' Steps the number down and re-pads it, for example "000042" to "000041". When no voucher has
    ''' that number, MoveFields leaves the fields as they were.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
        Call MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
        Call MoveFields()
    End Sub

    ''' <summary>
    ''' Descending order makes the first row read the highest-numbered voucher.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then

            CurrConn.Open()

        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= '" & cVType & "' And Fin_Yr='" & FinYear & "' ORDER BY [VchrNo]Desc", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()

        Call MoveFields()
        txtVoucherNo.Focus()
    End Sub

    

    ''' <summary>
    ''' Splits the amount on every change, including changes made in code. Labour takes up to its
    ''' open balance, and the excess becomes a silver amount that is divided by the rate and rounded
    ''' to four places. Example: balance 2000, amount 5000 and rate 60000 give labour 2000, silver
    ''' amount 3000 and fine silver 0.05.
    ''' </summary>
    Private Sub txtAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged
        If Val(txtAmount.Text) <= Val(txtOldBalLabour.Text) Then
            txtClearLabour.Text = txtAmount.Text
        Else
            txtClearLabour.Text = txtOldBalLabour.Text
        End If

        If Val(txtAmount.Text) > Val(txtOldBalLabour.Text) Then
            txtSilverAmt.Text = Val(txtAmount.Text) - Val(txtOldBalLabour.Text)
        End If

        ' A zero or empty rate skips the division, so the fine silver figure keeps its last value.
        If Val(txtSilverRate.Text) > 0 Then
            txtClearSilver.Text = Math.Round(Val(txtSilverAmt.Text) / Val(txtSilverRate.Text), 4)
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Close()
    End Sub
    ''' <summary>
    ''' On Enter with an empty code, the party master opens as a help list and the code it leaves in
    ''' LCode is read back. Either way, the code is then checked against Party_Mas.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = ChrW(13) Then
            If txtCsCode.Text = "" Then
                FilterCode = ""
                ProcedureName = "PHELP"
                Using masPartyForm As New masParty()
                    masPartyForm.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                txtCsName.Text = CurrDr("Pr_Name")
                txtCsAddress.Text = CurrDr("Pr_Address")
                txtCsCity.Text = CurrDr("City_Name")
                txtCsPin.Text = CurrDr("City_Pin")
                txtCsPhone.Text = CurrDr("Pr_Phone")
                txtAmount.Focus()
            Else
                MsgBox("No Customer available.")
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()
        End If
    End Sub
End Class
