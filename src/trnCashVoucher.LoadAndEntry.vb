' Runs the cash payment and cash received voucher entry screen. On load it checks the user's
' voucher rights, reads the lock date, fills the cash ledger list, sets the header from the
' voucher type and either opens an existing voucher or starts a new one. Enter and Esc key
' handlers step the user through the fields in order: voucher number, party code, date, amount,
' cash ledger and then the grid. All queries share the form-level connection, command and reader,
' so each reader is closed before the next command runs. Flag is 1 for a new voucher and 2 for an
' existing one.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class trnCashVoucher
    Inherits System.Windows.Forms.Form

    Private Sub trnCashVoucher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK Then Center_Form() Else AutoScroll = True : AutoSize = True : AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The incoming BillLedger request is copied and then reset, so later opens of the form do
        ' not inherit it.
        xBillLedger = BillLedger : BillLedger = False
        ' Clipboard errors, such as setting empty text, are swallowed so they cannot stop the
        ' load.
        Try : Clipboard.SetText(txtNarration.Text) : Catch ex As Exception : End Try
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM User_Rights WHERE User_Name = ? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@UserName", "" & UserName)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            ' The VouAdd, VouModi and VouDele columns hold "Y" or another value, and later checks
            ' compare against "Y".
            CurrDr.Read() : CanAdd = CurrDr!VouAdd.ToString : CanModify = CurrDr!VouModi.ToString : CanDelete = CurrDr!VouDele.ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        ' Without add rights the load ends here, before the cash list, header and voucher number
        ' are set up.
        If CanAdd <> "Y" Then MsgBox("You do not have the rights to enter the new one. Call Administrator") : Exit Sub
        Try
            CurrCmd = New OleDbCommand("SELECT * FROM LockData WHERE Company_Code = ? And Vtype='CASH VOUCHERS' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@CompCode", "" & CompCode)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read() : LockDate = CurrDr("LockUpto")
            End If
        Catch ex As Exception : LockDate = Date.Now.Date.AddDays(1365) : End Try
        If Not CurrDr.IsClosed Then CurrDr.Close()
        CashBind() : Grid.Font = New Font("Verdana", 9, FontStyle.Bold, GraphicsUnit.Point)
        ' Party and bill state is reset, and Flag 1 marks the form as entering a new voucher.
        PartyType = "" : FilterCode = "" : BToB = "" : OVno = "" : Flag = 1
        cVtype = VchrType : Clear()
        If cVtype = "CASH PAYMENT" Then
            HeaderText.Text = "Cash Payment Voucher"
        ElseIf cVtype = "CASH RECEIVED" Then
            HeaderText.Text = "Cash Received Voucher"
        End If
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' When the form is opened from the bill ledger, it loads the given voucher in edit mode.
        ' Otherwise it starts a new voucher through cmdAdd_Click.
        If xBillLedger = True Then
            Flag = 2 : txtVoucherNo.Text = LedgerBillNo : MoveFields() : BillLedger = False
        Else
            cmdAdd_Click(sender, e)
        End If

        ' An IPD caller forces party code "CS" and the "CASH IN HAND" ledger after the normal
        ' set-up has run.
        If ProcedureName = "IPD" Then txtLCode.Text = "CS" : Me.Text = "IPD CASH RECEIVED" : cboCashName.Text = "CASH IN HAND"
    End Sub
    ''' <summary>
    ''' Maximises the form and centres Panel1 within the top 85% of the working area. For example, a
    ''' 1920x1040 area gives a height of 884, so an 800x600 panel is placed at left 560 and top 142.
    ''' </summary>
    Sub Center_Form()
        Dim intCenterScreenX As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim intCenterScreenY As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.Left = (intCenterScreenX - Me.Panel1.Width) / 2
        Me.Panel1.Top = (intCenterScreenY - Me.Panel1.Height) / 2
    End Sub
    Private Sub UserPower()

    End Sub
    ''' <summary>
    ''' Fills the cash ledger combo with every Party_Detail account in group '001', sorted by name,
    ''' and selects the first one. If the list is empty, the selection step fails quietly.
    ''' </summary>
    Private Sub CashBind()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Grp_Code='001' Order by Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            While CurrDr.Read()
                cboCashName.Items.Add(CurrDr!Pr_Name)
            End While
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        Try : cboCashName.Text = cboCashName.Items.Item(0) : Catch ex As Exception : End Try

    End Sub
    ''' <summary>
    ''' Builds the next voucher number from the last number stored in ParamFile for this financial
    ''' year, padded to six digits. For example, a stored 41 gives "000042" and a null gives
    ''' "000001". If no row is found, x stays 1, so the result is "000002".
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            x = 1
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If cVtype = "CASH RECEIVED" Then
                CurrCmd = New OleDbCommand("SELECT CASH_RECNO as id from ParamFile WHERE Financial_Year = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@FinYear", "" & FinYear)
            ElseIf cVtype = "CASH PAYMENT" Then
                CurrCmd = New OleDbCommand("SELECT CASH_PAYNO as id from ParamFile WHERE Financial_Year = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@FinYear", "" & FinYear)
            End If
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                Try
                    ' A DBNull id counts as 0, and any conversion error also falls back to 0.
                    x = IIf(Not (IsDBNull(CurrDr("id"))), CurrDr("id"), 0)
                Catch ex As Exception
                    x = 0
                End Try
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            x = x + 1 : txtVoucherNo.Text = x.ToString
            txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim(txtVoucherNo.Text), 6)
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub
    ''' <summary>
    ''' Resets the entry fields and grid for a new voucher. It does not reset the date, the cash
    ''' ledger or the control number.
    ''' </summary>
    Private Sub Clear()
        PanelSaved.Visible = False
        Grid.Rows.Clear()
        txtVoucherNo.Clear()
        txtLCode.Clear() : LblPrName.Text = "Party Name" : LblAddress.Text = "Address"
        txtAdjustedAmt.Clear() : txtUnadjustedAmt.Clear() : txtNarration.Clear()
        txtCno.Clear() : txtAmount.Clear()
    End Sub

    Private Sub txtVoucherno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        Try
            Dim EXMonth As Integer = 0
            If e.KeyChar = Chr(13) Then
                If txtVoucherNo.Text = "" Then
                    MessageBox.Show("Click Add Button") : txtVoucherNo.Focus() : Exit Sub
                Else
                    ' A typed voucher number loads that voucher, and AmountAdjustment then totals
                    ' its bills.
                    MoveFields() : AmountAdjustment()
                End If
            End If
            If e.KeyChar = Chr(27) Then Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the voucher by number, type and financial year in Cons_Party. A cancelled voucher
    ''' is reported and the screen cleared, keeping only the number. A live voucher fills the screen
    ''' in edit mode (Flag 2), and its bills are shown through ShowBill.
    ''' </summary>
    Private Sub MoveFields()
        Dim BillFmt As String
        ' The number is padded before the query, so "42" matches the stored "000042".
        BillFmt = "005" : txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim(txtVoucherNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Cons_Party WHERE Vchrno = ? And Vtype = ? And Fin_Yr = ? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Vchrno", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("@Vtype", "" & cVtype)
        CurrCmd.Parameters.AddWithValue("@FinYr", "" & FinYear)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' Cn_Canc of "Y" marks a cancelled voucher.
            xCanc = IIf(Not (IsDBNull(CurrDr("Cn_Canc").ToString)), CurrDr("Cn_Canc").ToString, "N")
            If xCanc = "Y" Then
                MessageBox.Show("This is Cancelled Voucher No ! Cancelled by " & CurrDr("User_Id").ToString & "")
                Dim A As String = txtVoucherNo.Text
                Clear() : txtVoucherNo.Text = A : cmdAdd.Focus()
            Else
                Flag = 2 : cmdEdit.Enabled = True : txtLCode.Focus()
                ' OldParty, xOldVAmt and OldCash keep the loaded values so a later edit can
                ' compare against the originals.
                txtLCode.Text = CurrDr("Pr_Code").ToString : OldParty = CurrDr("Pr_Code").ToString
                LblPrName.Text = CurrDr("Pr_Name").ToString
                LblAddress.Text = CurrDr("Pr_Address").ToString
                txtVoucherNo.Text = CurrDr("Vchrno").ToString
                txtControlNo.Text = CurrDr("Cno").ToString
                ' FinYear is overwritten with the voucher's own financial year.
                FinYear = CurrDr("Fin_Yr").ToString : dtpVoucherDate.Value = CurrDr("Vchrdt").ToString
                txtVoucherDate.Text = Format$(CurrDr("Vchrdt"), "dd/MM/yyyy")
                txtNarration.Text = CurrDr("Cn_Narr").ToString
                txtAmount.Text = CurrDr("Cn_Net").ToString : xOldVAmt = Val(txtAmount.Text)
                txtCashCode.Text = CurrDr("Cn_Form").ToString : lblUser.Text = CurrDr("user_id").ToString
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@PrCode", txtCashCode.Text)
                dr1 = CurrCmd.ExecuteReader()
                If dr1.HasRows Then
                    dr1.Read()
                    txtCashName.Text = dr1!Pr_Name : cboCashName.Text = txtCashName.Text : OldCash = txtCashName.Text
                End If
                dr1.Close()
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@PrCode", txtLCode.Text)
                dr1 = CurrCmd.ExecuteReader()
                Dim GrpCode As String
                If dr1.HasRows Then
                    dr1.Read()
                    GrpCode = dr1!Grp_Code.ToString : BToB = "Y"
                End If
                ' BToB ends as "Y" whether or not the party row was found, so ShowBill runs for
                ' every live voucher loaded here.
                dr1.Close() : BToB = "Y"
                If BToB = "Y" Then ShowBill()
            End If
        Else
            txtLCode.Focus()
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
    End Sub
    ''' <summary>
    ''' Totals the grid rows whose column 1 is not empty: column 6 is summed as the adjusted amount
    ''' and column 7 as the discount. Unadjusted is the voucher amount minus the adjusted amount.
    ''' For example, an amount of 1000 with rows of 300 and 200 gives adjusted 500 and unadjusted
    ''' 500.
    ''' </summary>
    Private Sub AmountAdjustment()
        Dim i As Integer
        Dim vAmount As Double
        Dim Vdisc As Double = 0
        txtDiscount.Text = "0" : txtAdjustedAmt.Text = "0" : txtUnadjustedAmt.Text = "0"
        Dim Amt, Discount As Double
        For i = 0 To Grid.RowCount - 1
            If Grid.Item(1, i).Value <> "" Then

                Amt = Val(Grid.Item(6, i).Value) : Discount = Val(Grid.Item(7, i).Value)
                If Amt <> 0 Then vAmount = vAmount + Val(Grid.Item(6, i).Value)
                If Discount <> 0 Then Vdisc = Vdisc + Val(Grid.Item(7, i).Value)
            Else

            End If
        Next
        txtDiscount.Text = Vdisc : txtAdjustedAmt.Text = vAmount
        txtUnadjustedAmt.Text = (Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)).ToString
    End Sub
    Private Sub txtLCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                ' Pressing Enter on an empty code opens masParty as a picker in "PHELP" mode, and
                ' the chosen code comes back through LCode.
                If txtLCode.Text = "" Then
                    ProcedureName = "PHELP"
                    Using fm As New masParty
                        fm.ShowDialog()
                    End Using
                    txtLCode.Text = LCode : ProcedureName = ""
                End If

                ' PartyValue sets BToB to "Y" when the party exists, and that value is what lets
                ' ShowBill run next.
                PartyValue()

                If BToB = "Y" Then ShowBill()
                txtVoucherDate.Focus()
            End If
            If e.KeyChar = Chr(27) Then txtLCode.Clear() : LblPrName.Text = "" : LblAddress.Text = "" : txtVoucherNo.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the party's name, address and current balance from Party_Detail. The balance shows as
    ''' "&lt;amount&gt; DR" or "&lt;amount&gt; CR" after rounding to 2 places, so a debit of 150.456
    ''' shows "150.46 DR". If both sides are positive, CR wins because it is assigned last. An
    ''' unknown code sets SaveFlag to "NO" and clears the field.
    ''' </summary>
    Private Sub PartyValue()
        Dim dBAmt, dCAmt As Double
        Dim CrBal As String = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Pr_Code = ?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", txtLCode.Text)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtLCode.Text = CurrDr("Pr_Code") : LblPrName.Text = CurrDr("Pr_Name") : LblAddress.Text = CurrDr("PR_Address")
            dBAmt = Math.Round(Val(CurrDr("Pr_CAmtDr").ToString), 2) : dCAmt = Math.Round(Val(CurrDr("Pr_CAmtCr").ToString), 2)
            Dim sGrpCode As String = CurrDr("Grp_Code").ToString
            If dBAmt > 0 Then CrBal = dBAmt.ToString + " DR"
            If dCAmt > 0 Then CrBal = dCAmt.ToString + " CR"
            lblCBal.Text = CrBal : BToB = "Y"
        Else
            MessageBox.Show("No Code Exist") : SaveFlag = "NO"
            txtLCode.Clear() : txtLCode.Focus()
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                ' An empty amount becomes "0" and focus stays on the field, so a second Enter
                ' gives the zero message.
                If txtAmount.Text = "" Then
                    txtAmount.Text = 0
                ElseIf Val(txtAmount.Text) <= 0 Then
                    MessageBox.Show("Amount Can Not be Zero") : txtAmount.Clear() : txtAmount.Focus()
                Else
                    cboCashName.Focus()
                End If
            End If
            If e.KeyChar = Chr(27) Then
                txtAmount.Clear() : txtVoucherDate.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the cash ledger list on every focus. The default text is the last name read, which
    ''' is the alphabetically last one, unless OldCash holds an earlier choice.
    ''' </summary>
    Private Sub cboCashName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCashName.GotFocus
        Dim Code As String = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT Pr_Name FROM Party_Detail WHERE Grp_Code='001' ORDER BY Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        cboCashName.Items.Clear()
        While (CurrDr.Read())
            Code = CurrDr("Pr_Name").ToString
            cboCashName.Items.Add(CurrDr("Pr_Name"))
        End While
        If Not CurrDr.IsClosed Then CurrDr.Close()
        cboCashName.Text = Code
        If OldCash <> "" Then cboCashName.Text = OldCash
    End Sub

    Private Sub cboCashName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCashName.KeyPress
        Try
            If e.KeyChar = Chr(13) Then

                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' The typed name is resolved to its code. If no row matches, the previous code and
                ' name stay in place.
                CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Pr_Name = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@PrName", cboCashName.Text)
                CurrDr = CurrCmd.ExecuteReader()
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtCashCode.Text = CurrDr("Pr_Code").ToString : txtCashName.Text = CurrDr("Pr_Name").ToString : OldCash = txtCashName.Text
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()
                ' Focus moves to the amount column of the first grid row. With no rows, the
                ' resulting exception is shown by the handler.
                Grid.Focus() : Grid.CurrentCell = Grid.Item(6, 0)

            End If
            If e.KeyChar = Chr(27) Then
                txtAmount.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resolves the selected cash name to its code in the same way, but from Party_Mas instead of
    ''' Party_Detail.
    ''' </summary>
    Private Sub CashCode()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select Pr_Code,Pr_Name FROM Party_Mas WHERE Pr_Name = ?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrName", cboCashName.Text)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read() : txtCashCode.Text = CurrDr("Pr_Code") : txtCashName.Text = CurrDr("Pr_Name")
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
    End Sub

    Private Sub txtVoucherDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only a full 10-character "dd/MM/yyyy" entry is pushed to the picker. Shorter partial
        ' typing is ignored.
        If Len(txtVoucherDate.Text) = 10 Then
            dtpVoucherDate.Value = txtVoucherDate.Text
        End If
    End Sub

    Private Sub dtpInvDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' Keeps the text box in "dd/MM/yyyy" form whenever the picker changes, including when
        ' MoveFields loads a voucher date.
        txtVoucherDate.Text = Format$(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

End Class
