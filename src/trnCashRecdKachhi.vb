' Records cash received against a kachhi sale voucher and keeps that sale's running totals of
' labour and fine silver adjusted up to date. Browsing, or pressing Enter on the voucher number,
' goes through MoveFields, which loads the receipt, its sale and the party. Pressing Enter on the
' reference number goes through CheckSale, which shows what is still due on the sale.
' txtAmount_TextChanged splits the amount into labour and silver, and cmdSave_Click writes the
' receipt and the sale's new totals in one transaction. Flag carries the mode between handlers: 1
' after Add, 2 after Edit, 3 once saved, and every query shares the CurrConn, CurrCmd and CurrDr
' globals.
Imports System.Data.OleDb


Public Class trnCashRecdKachhi
   ''' <summary>
   ''' Voucher type under which these receipts are stored and numbered, copied from VchrType.
   ''' </summary>
   Dim cVType As String
   ''' <summary>
   ''' Flag holds the mode that cmdSave_Click acts on: 1 new, 2 editing, 3 already saved. x is the
   ''' working voucher number in GetVchrNo.
   ''' </summary>
   Dim Flag, x As Integer
   ''' <summary>
   ''' Only set to True when a sale row is read, so a caller must clear it before CheckSale to learn
   ''' whether the sale exists.
   ''' </summary>
   Dim SaleFound As Boolean
   ''' <summary>
   ''' Cno of the receipt on screen. Save updates or deletes by it, and it is empty for a number
   ''' with no receipt.
   ''' </summary>
   Dim xControlno As String
   ' The adjustments of the receipt on screen as saved, which an edit takes back from the sale.
   Dim xOldLabour, xOldSilver As Double

   ''' <summary>
   ''' Takes the party code and amount from the LCode and AmountToTag globals. When opened from the
   ''' bill ledger it loads receipt LedgerBillNo; otherwise it starts a new receipt.
   ''' </summary>
   Private Sub trnCashRecdKachhi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

      If BillLedger = True Then
         txtVoucherNo.Text = LedgerBillNo
         cVType = VchrType
         MoveFields()
      Else
         Call cmdAdd_Click(sender, e)
      End If
   End Sub

   ''' <summary>
   ''' For a working area 1000 pixels high, the panel is centred within 850 pixels, leaving the
   ''' bottom 15 percent out of the reckoning.
   ''' </summary>
   Public Sub Center_Form()
      Dim areaWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
      Dim areaHeight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)

      Me.WindowState = FormWindowState.Maximized

      Panel1.Left = (areaWidth - Panel1.Width) / 2
      Panel1.Top = (areaHeight - Panel1.Height) / 2
   End Sub


   ''' <summary>
   ''' Flag 1 makes Save build a fresh control number rather than reuse the one from the receipt
   ''' last shown.
   ''' </summary>
   Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
      Call ClearFields()
      Flag = 1
      Call GetVchrNo()
      txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
      dtpVoucherDate.Value = Date.Now.Date
      txtVoucherNo.Focus()
   End Sub
   ''' <summary>
   ''' Empties the entry and figure boxes but leaves the date picker alone, so callers set the
   ''' number and date again afterwards.
   ''' </summary>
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
   Private Sub GetVchrNo() ' Get Max voucher number.
      Try
         x = 0
         If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
         ' Numbering runs separately for each voucher type and financial year.
         CurrCmd = New OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn" & " WHERE VType=? And Fin_Yr=?", CurrConn)
         CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
         CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
         CurrDr = CurrCmd.ExecuteReader
         If CurrDr.HasRows = True Then
            Do While CurrDr.Read
               Try
                  ' Max over no rows returns DBNull, which is read as 0, so the first receipt of a
                  ' type and year becomes 1.
                  x = IIf(Not IsDBNull(CurrDr("id")), CurrDr("id"), 0)
               Catch ex As Exception
                  x = 0
               End Try
            Loop
            CurrDr.Close()
         End If
         x = x + 1
         txtVoucherNo.Text = x.ToString
         ' Pads to six digits, so 42 becomes 000042. A number longer than six digits keeps only
         ' its last six.
         txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
      Catch ex As Exception
         MessageBox.Show(ex.Message & " Error in GetVchrNo.")
      End Try
   End Sub
   Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
      ' Enter loads whatever receipt the number holds before the date is edited.
      If e.KeyChar = Chr(Keys.Enter) Then
         Call MoveFields()
         txtVoucherDate.Focus()
      End If
   End Sub
   Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
      txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
   End Sub
   Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
      If e.KeyChar = Chr(Keys.Enter) Then
         ' ConvertDate leaves its results in the ReturnDate and xValidDate globals. An invalid
         ' date keeps the focus here.
         ConvertDate(txtVoucherDate.Text)
         txtVoucherDate.Text = ReturnDate
         If IsDate(xValidDate) Then
            dtpVoucherDate.Value = xValidDate
         Else
            MsgBox("Eh? Error in date.") : txtVoucherDate.Focus() : Exit Sub
         End If
         txtRefNo.Focus()
      End If
   End Sub
   ''' <summary>
   ''' Loads the screen in three lookups on one connection: the receipt by type, year and number,
   ''' then the sale it references, then the party. It closes the connection at the end.
   ''' </summary>
   Private Sub MoveFields()
      If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
      ' Padding lets a typed 42 match the stored 000042.
      txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
      strSQL = "Select * FROM Consolidate_Trn WHERE VType=? And FIN_YR=? And VchrNo=? "
      CurrCmd = New OleDbCommand(strSQL, CurrConn)
      CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
      CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
      CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
      CurrDr = CurrCmd.ExecuteReader
      If CurrDr.HasRows = True Then
         CurrDr.Read()
         SaleFound = True
         xControlno = CurrDr.Item("Cno").ToString

         txtVoucherDate.Text = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
         txtRefNo.Text = CurrDr.Item("AdjInvNo").ToString
         txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
         ' Setting the amount fires txtAmount_TextChanged, which recomputes the cleared figures.
         ' The next lines then put the saved figures back over them.
         txtAmount.Text = CurrDr.Item("CN_NET").ToString
         txtClearLabour.Text = Val(CurrDr.Item("LabourAdjusted").ToString)
         txtClearSilver.Text = Val(CurrDr.Item("FineSilverAdjusted").ToString)
         xOldLabour = Val(txtClearLabour.Text) : xOldSilver = Val(txtClearSilver.Text)
         txtSilverRate.Text = Val(CurrDr.Item("Bhav").ToString)
         dtpVoucherDate.Value = CurrDr.Item("Vchrdt")
      Else
         ' A number with no receipt is shown as a new one dated today, so the receipt shown
         ' before is not saved again under it.
         Dim xVchrNo As String = txtVoucherNo.Text
         ClearFields()
         txtVoucherNo.Text = xVchrNo : dtpVoucherDate.Value = Date.Now.Date
         txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
         xControlno = "" : xOldLabour = 0 : xOldSilver = 0
      End If : CurrDr.Close()


      ' Only the sale's balances and party are taken from this row. The receipt's own figures set
      ' above are kept.
      strSQL = "Select * FROM Consolidate_Trn WHERE VType='KACHHI SALE' And FIN_YR=? And VchrNo=? "
      CurrCmd = New OleDbCommand(strSQL, CurrConn)
      CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
      CurrCmd.Parameters.AddWithValue("@VchrNo", txtRefNo.Text)
      CurrDr = CurrCmd.ExecuteReader
      If CurrDr.HasRows = True Then
         CurrDr.Read()
         SaleFound = True
         txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
         txtRefNo.Text = CurrDr.Item("VchrNo").ToString
         txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
         txtOldBalAmt.Text = CurrDr.Item("CN_NET").ToString
         ' The labour is what was due before this receipt: the sale's labour less what the other
         ' receipts adjusted. The fine silver is the sale's gross figure.
         txtOldBalLabour.Text = CurrDr.Item("NetLabour").ToString - Val(CurrDr.Item("LabourAdjusted").ToString) + xOldLabour
         txtOldFineSilver.Text = Val(CurrDr.Item("AdjNetFineSilverforBhav").ToString)
      End If : CurrDr.Close()

      ' Looks up the party by the code last written, which is the sale's code when a sale was
      ' found.
      CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
      CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCsCode.Text)
      CurrDr = CurrCmd.ExecuteReader
      If CurrDr.HasRows = True Then
         CurrDr.Read()
         txtCsName.Text = CurrDr.Item("Pr_Name")
         txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
         txtCsCity.Text = CurrDr.Item("City_Name").ToString
         txtCsPin.Text = CurrDr.Item("City_Pin").ToString
         txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
      End If : CurrDr.Close()
      CurrConn.Close()
   End Sub
   Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
      If e.KeyChar = Chr(Keys.Enter) Then
         SaleFound = False
         Call CheckSale()
         If SaleFound = False Then
            MsgBox("No such sale is balance. Try again..")
            txtRefNo.Clear()
            txtRefNo.Focus()
         Else
            txtSilverRate.Focus()
         End If
      End If
   End Sub
   ''' <summary>
   ''' Looks up the sale by the typed reference, or by LedgerCno when the form came from the bill
   ''' ledger. It fills the balances still due on that sale and the sale's party, sets SaleFound
   ''' only on a hit, and closes the connection.
   ''' </summary>
   Private Sub CheckSale()
      If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
      If BillLedger = False Then
         strSQL = "Select * FROM Consolidate_Trn WHERE VType='KACHHI SALE' And FIN_YR=? And VchrNo=? "
         CurrCmd = New OleDbCommand(strSQL, CurrConn)
         CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
         CurrCmd.Parameters.AddWithValue("@VchrNo", txtRefNo.Text)
      Else
         strSQL = "Select * FROM Consolidate_Trn WHERE Cno=? "
         CurrCmd = New OleDbCommand(strSQL, CurrConn)
         CurrCmd.Parameters.AddWithValue("@Cno", LedgerCno & "")
      End If
      CurrDr = CurrCmd.ExecuteReader
      If CurrDr.HasRows = True Then
         CurrDr.Read()
         SaleFound = True
         txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
         txtRefNo.Text = CurrDr.Item("VchrNo").ToString
         txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
         txtOldBalAmt.Text = CurrDr.Item("CN_NET").ToString
         ' This is the remaining labour. For example, NetLabour 2000 with 800 already adjusted
         ' leaves 1200; a receipt being edited adds its own back.
         txtOldBalLabour.Text = CurrDr.Item("NetLabour").ToString - Val(CurrDr.Item("LabourAdjusted").ToString) + IIf(Flag = 2, xOldLabour, 0)
         ' Remaining fine silver is the sale's figure less what is already adjusted. For example,
         ' 500 less 120 leaves 380.
         txtOldFineSilver.Text = Val(CurrDr.Item("AdjNetFineSilverforBhav").ToString) - Val(CurrDr.Item("FineSilverAdjusted").ToString)
      End If : CurrDr.Close()

      CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
      CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCsCode.Text)
      CurrDr = CurrCmd.ExecuteReader
      If CurrDr.HasRows = True Then
         CurrDr.Read()
         txtCsName.Text = CurrDr.Item("Pr_Name")
         txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
         txtCsCity.Text = CurrDr.Item("City_Name").ToString
         txtCsPin.Text = CurrDr.Item("City_Pin").ToString
         txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
      End If : CurrDr.Close()
      CurrConn.Close()
   End Sub
   ''' <summary>
   ''' Enter moves the cursor from the rate to the amount, the labour, the remark and then Save, in
   ''' that order.
   ''' </summary>
   Private Sub txtSilverRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSilverRate.KeyPress
      If e.KeyChar = Chr(Keys.Enter) Then
         txtAmount.Focus()
      End If
   End Sub
   Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
      If e.KeyChar = Chr(Keys.Enter) Then
         txtClearLabour.Focus()
      End If
   End Sub
   Private Sub txtClearLabour_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClearLabour.KeyPress
      If e.KeyChar = Chr(Keys.Enter) Then
         txtRemark.Focus()
      End If
   End Sub
    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdSave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the entries. Then, in one transaction, it writes the receipt, updating it if its
    ''' Cno exists and inserting it otherwise, and adds its labour and fine silver to the sale's
    ''' totals.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim vDate As String
        ' The date goes into the SQL as a month-first literal, whatever the dd/MM text box shows.
        vDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        CurrDate = Date.Now.Date
        ' Cleared so that later CheckSale calls look up the sale by the typed number instead of
        ' LedgerCno.
        BillLedger = False

        ' The rate is required only for a receipt against a sale, because the fine silver is
        ' derived from it.
        If txtRefNo.Text <> "" And Val(txtSilverRate.Text) = 0 Then
            MsgBox("Eh ? Please enter the silver rate.") : txtSilverRate.Focus() : Exit Sub
        End If

        If txtCsCode.Text = "" Then
            MsgBox("Eh ? Please Select Party.") : txtCsCode.Focus() : Exit Sub
        End If
        ' Blocks a second save of the same receipt, which would add its figures to the sale totals
        ' twice. Add or Edit must be clicked first.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If

        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        ' The connection is reopened with CurrString before the transaction starts. Every command
        ' below must carry CurrTrans or the provider rejects it.
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        ' The control number joins the company, year, voucher number, party code and RECK. For
        ' example, voucher 000012 for party P7 ends in 000012P7RECK.
        If Flag = 1 Then xControlno = Trim(CompCode) & Trim(FinYear) & Trim(txtVoucherNo.Text) & Trim(txtCsCode.Text) & "RECK"
        If xControlno = "" Then xControlno = Trim(CompCode) & Trim(FinYear) & Trim(txtVoucherNo.Text) & Trim(txtCsCode.Text) & "RECK"

        Try
            ' This delete runs on the transaction, so a failed save brings the old voucher back.
            ' Afterwards the existence check finds no row, and the modified voucher is inserted again.
            If Flag = 2 Then
                ' Edit button clicked. Let's delete the old voucher as we already have xControlNo 
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn, CurrTrans)
                CurrCmd.Parameters.AddWithValue("@Cno", xControlno & "")
                CurrCmd.ExecuteNonQuery()
            End If
            Dim xUpdate As Boolean
            ' The same command object is reused, so it keeps its connection and transaction.
            CurrCmd.Parameters.Clear()
            CurrCmd.CommandText = "Select Cno FROM Consolidate_Trn Where CNo=? "
            CurrCmd.Parameters.AddWithValue("@Cno", xControlno)
            CurrCmd.CommandType = System.Data.CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows = True Then
                xUpdate = True
                CurrCmd.CommandText = "Update Consolidate_Trn Set Cno=?,VType=?,VchrNo=?,VchrDt='" & vDate & "',Fin_Yr=?,Pr_Code=?,Cn_Net=" & Val(txtAmount.Text) & ",Company_Code=?,Cn_Narr=?,Cn_Form='CASH',AdjInvNo=?,FineSilverAdjusted=" & Val(txtClearSilver.Text) & ",LabourAdjusted=" & Val(txtClearLabour.Text) & ",Bhav=" & Val(txtSilverRate.Text) & " WHERE Cno=?"
            Else
                xUpdate = False
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Net,COMPANY_CODE,Cn_Narr,Cn_Form,AdjInvNo,FineSilverAdjusted,LabourAdjusted,Bhav) VALUES (?,?,?,'" & vDate & "', ?,?," & Val(txtAmount.Text) & ",?,?,'CASH',?," & Val(txtClearSilver.Text) & "," & Val(txtClearLabour.Text) & "," & Val(txtSilverRate.Text) & " ) "
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrCmd.Parameters.Clear()
            ' OleDb fills the ? marks by position, not by name. This order must match the column
            ' order in both the UPDATE and the INSERT. For an update, the extra Cno fills the
            ' WHERE clause.
            CurrCmd.Parameters.AddWithValue("@Cno", xControlno)
            CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
            CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
            CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCsCode.Text)
            CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode & "")
            CurrCmd.Parameters.AddWithValue("@Cn_Narr", txtRemark.Text)
            CurrCmd.Parameters.AddWithValue("@AdjInvNo", txtRefNo.Text)
            If xUpdate Then CurrCmd.Parameters.AddWithValue("@WhereCno", xControlno)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            If CurrDr.IsClosed = False Then CurrDr.Close()
            ' Reads the sale again inside the transaction, so the totals are built on its current
            ' values.
            strSQL = "Select * FROM Consolidate_Trn WHERE VType='KACHHI SALE' And FIN_YR=? And VchrNo=? "
            CurrCmd.CommandText = strSQL
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
            CurrCmd.Parameters.AddWithValue("@VchrNo", txtRefNo.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                Dim xLabourAdjusted, xFineSilverAdjusted As Double
                ' This adds this receipt to the sale's running totals, taking back first the old
                ' figures of a receipt edited or saved again. For example, 800 labour already
                ' adjusted plus 400 now gives 1200.
                xLabourAdjusted = Val(CurrDr.Item("LabourAdjusted").ToString) + Val(txtClearLabour.Text)
                xFineSilverAdjusted = Val(CurrDr.Item("FineSilverAdjusted").ToString) + Val(txtClearSilver.Text)
                ' In a single-line If, both statements after Then are conditional. For example, an
                ' edit changing 400 to 500 on a sale showing 1200 gives 1200 + 500 - 400 = 1300.
                If Flag = 2 Or xUpdate Then xLabourAdjusted = xLabourAdjusted - xOldLabour : xFineSilverAdjusted = xFineSilverAdjusted - xOldSilver
                CurrCmd.CommandText = "Update Consolidate_Trn" & " Set LabourAdjusted=" & xLabourAdjusted & ",FineSilverAdjusted=" & xFineSilverAdjusted & " WHERE VType='KACHHI SALE' And FIN_YR=? And VchrNo=? "
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
                CurrCmd.Parameters.AddWithValue("@VchrNo", txtRefNo.Text)
                CurrCmd.CommandType = System.Data.CommandType.Text
                CurrCmd.ExecuteNonQuery()
            End If

            CurrTrans.Commit()
            Flag = 3
            ' The figures just saved become the ones a later edit takes back from the sale.
            xOldLabour = Val(txtClearLabour.Text) : xOldSilver = Val(txtClearSilver.Text)
            MsgBox("The Voucher has been saved.")
            CurrConn.Close()

        Catch ex As Exception
            ' Rolling back also restores a receipt deleted for an edit and undoes any totals
            ' written.
            CurrTrans.Rollback()
            MsgBox(ex.Message)
        End Try

    End Sub

   Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

   End Sub


   Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
      ' Only switches the mode. The receipt must already be loaded by MoveFields so that
      ' xControlno and the old figures belong to it; Save then deletes and re-inserts it.
      Flag = 2
   End Sub
   Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
      If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
      ' The first row in number order is the lowest receipt of this type and year. With none, the
      ' number already shown is reloaded.
      CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY VchrNo", CurrConn)
      CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
      CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
      CurrDr = CurrCmd.ExecuteReader
      If CurrDr.HasRows = True Then
         CurrDr.Read()
         txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
      End If : CurrDr.Close()
      Call MoveFields()
      txtVoucherNo.Focus()
   End Sub
   Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
      ' For example, 000042 becomes 000041. Going back from 000001 gives 000000, which holds no
      ' receipt and opens as a new one.
      txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
      txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
      Call MoveFields()
   End Sub
   Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
      ' Going past the last receipt shows a blank new receipt under the next number.
      txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
      txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
      Call MoveFields()
   End Sub
   Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
      If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
      ' Descending order makes the first row the highest-numbered receipt.
      CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY [VchrNo]Desc", CurrConn)
      CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
      CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
      CurrDr = CurrCmd.ExecuteReader
      If CurrDr.HasRows = True Then
         CurrDr.Read()
         txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
      End If : CurrDr.Close()
      Call MoveFields()
      txtVoucherNo.Focus()
   End Sub

   ''' <summary>
   ''' Labour is cleared first, up to what is due; any excess buys silver at the rate, rounded to
   ''' four places. For example, with 1200 due, an amount of 2000 at rate 50 clears 1200 labour,
   ''' leaves 800 for silver and gives 16 fine silver.
   ''' </summary>
   Private Sub txtAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged
      If Val(txtAmount.Text) <= Val(txtOldBalLabour.Text) Then
         txtClearLabour.Text = txtAmount.Text
      Else
         txtClearLabour.Text = txtOldBalLabour.Text
      End If
      If Val(txtAmount.Text) > Val(txtOldBalLabour.Text) Then
         txtSilverAmt.Text = Val(txtAmount.Text) - Val(txtOldBalLabour.Text)
      End If

      If Val(txtSilverRate.Text) > 0 Then
         ' The division runs only with a positive rate, so a zero rate never divides by zero.
         txtClearSilver.Text = Math.Round(Val(txtSilverAmt.Text) / Val(txtSilverRate.Text), 4)
      End If

   End Sub

   Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
      Me.Close()
   End Sub

#Region "Go_To_Party_Master"
   Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
      If e.KeyChar = Chr(Keys.Enter) Then
         ' An empty code opens the masParty dialog with FilterCode and ProcedureName set, then
         ' reads the chosen code back from LCode.
         If txtCsCode.Text = "" Then
            FilterCode = ""
            ProcedureName = "PHELP"
            Using d As New masParty
               d.ShowDialog()
            End Using
            txtCsCode.Text = LCode
         End If

         If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
         CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=? ", CurrConn)
         CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCsCode.Text)
         CurrDr = CurrCmd.ExecuteReader
         If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtCsName.Text = CurrDr.Item("Pr_Name")
            txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
            txtCsCity.Text = CurrDr.Item("City_Name").ToString
            txtCsPin.Text = CurrDr.Item("City_Pin").ToString
            txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
            txtAmount.Focus()
         Else
            ' The reader is closed here because Exit Sub skips the close after End If.
            CurrDr.Close()
            MsgBox("No Customer available.") : txtCsCode.Focus() : Exit Sub
         End If : CurrDr.Close()
      End If
   End Sub
#End Region

End Class
