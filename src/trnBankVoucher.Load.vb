' Sets up a bank cheque voucher screen. On load it reads the user's voucher rights and fills the
' bank list. It then sets the heading for a cheque payment or cheque received voucher, and either
' opens an existing voucher passed from a bill ledger or starts a new one through the add handler.
' The methods share CurrConn, CurrCmd and CurrDr, and each reopens the connection if it is closed.
' MoveFields loads a saved voucher into the controls by number, type and financial year.
' AmountAdjustment then compares the grid totals with the voucher amount.
Imports System.Data.OleDb

Partial Public Class trnBankVoucher
    Inherits System.Windows.Forms.Form

    Private Sub TrnBankVoucher_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        oChqNo = ""
        ' When ScreenResOK is set, the panel is centred on a maximized form; otherwise the form
        ' sizes itself and scrolls.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        Try
            ' The empty Catch lets loading continue if the clipboard call fails.
            Clipboard.SetText(txtNarration.Text)
        Catch ex As Exception

        End Try

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' If the user has no User_Rights row, CanAdd, CanModify and CanDelete keep whatever values
        ' they already held.
        CurrCmd = New OleDbCommand("SELECT * FROM User_Rights WHERE User_Name = ? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@User_Name", UserName & "")
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            CanAdd = CurrDr.Item("VouAdd").ToString
            CanModify = CurrDr.Item("VouModi").ToString
            CanDelete = CurrDr.Item("VouDele").ToString
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()

        ' Only the add right gates setup. Without it, the form stays open with only the message
        ' shown and no banks or voucher loaded.
        If CanAdd <> "Y" Then
            MsgBox("You do not have the rights to enter the new one. Call Administrator")
        Else
            Grid.Font = New Font("Verdana", 9, FontStyle.Bold, GraphicsUnit.Point)
            ' BillLedger is copied first because it is reset below, after the existing voucher has
            ' been loaded.
            xBillLedger = BillLedger
            PartyType = ""
            FilterCode = ""
            OVno = ""
            Flag = 1
            cVtype = VchrType
            Clear()
            Call BankBind()
            If cVtype = "CHEQUE PAYMENT" Then
                HeaderText.Text = "Cheque Payment Voucher"
                cmdChequePrint.Visible = True
            ElseIf cVtype = "CHEQUE RECEIVED" Then
                HeaderText.Text = "Cheque Received Voucher"
            End If

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' A voucher opened from a bill ledger is loaded with Flag 2 under LedgerBillNo.
            ' Clearing BillLedger makes the next load start a new voucher.
            If xBillLedger = True Then
                Flag = 2
                txtVoucherNo.Text = LedgerBillNo
                Call MoveFields()
                BillLedger = False
                Call AmountAdjustment()
            Else
                cmdAdd_Click(sender, e)
            End If
        End If

    End Sub
    Public Sub Center_Form()
        Dim x As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' y is 85% of the working height. For a height of 1000 and a panel 400 high, y is 850 and
        ' Top is 225.
        Dim y As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        ' For a width of 1366 and a panel 1000 wide, Left is 183.
        Panel1.Left = CInt((x - Panel1.Width) / 2)
        Panel1.Top = CInt((y - Panel1.Height) / 2)
    End Sub
    Private Sub BankBind()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Party_Detail rows in group '002' fill the bank combo in name order.
        CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Grp_Code='002' Order by Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If (CurrDr.HasRows) Then
            While (CurrDr.Read())
                Me.cboBankName.Items.Add(CurrDr("Pr_Name"))
            End While

        End If
        If Not CurrDr.IsClosed() Then CurrDr.Close()
        Try
            ' Items(0) throws on an empty list, so the Catch leaves the bank text blank.
            cboBankName.Text = cboBankName.Items(0)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub GetVchrNo()
        Try
            ' If ParamFile has no row for the year, x stays 1 and the proposed number is 2.
            x = 1
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If cVtype = "CHEQUE RECEIVED" Then
                CurrCmd = New OleDbCommand("SELECT BANK_RECNO as id from ParamFile WHERE Financial_Year = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Financial_Year", FinYear & "")
            ElseIf cVtype = "CHEQUE PAYMENT" Then
                CurrCmd = New OleDbCommand("SELECT BANK_PAYNO as id from ParamFile WHERE Financial_Year = ? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Financial_Year", FinYear & "")
            End If
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                Try
                    ' A null counter becomes 0, so the first voucher number is 1.
                    x = IIf(Not IsDBNull(CurrDr.Item("id")), (CurrDr.Item("id")), 0)
                Catch ex As Exception
                    x = 0
                End Try
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            ' The stored counter is the last number used. A stored 41 proposes 42.
            x = x + 1
            txtVoucherNo.Text = x.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub
    ''' <summary>
    ''' Empties the grid and entry fields and puts the caption text back in the party labels. Used
    ''' for a new voucher and for a cancelled one.
    ''' </summary>
    Private Sub Clear()
        Grid.Rows.Clear()
        txtVoucherNo.Clear()
        txtLCode.Clear()
        LblPrName.Text = "Party Name"
        LblAddress.Text = "Address"
        txtAdjustedAmt.Clear()
        txtUnadjustedAmt.Clear()
        txtNarration.Clear()
        txtCno.Clear()
        txtAmount.Clear()
        txtChqNo.Clear()
        txtChqDate.Clear()
        txtPBank.Clear()
    End Sub
    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        Try
            Dim intSeconds As Integer = 0
            ' Enter loads the typed voucher and recomputes its totals, and Esc closes the form.
            If e.KeyChar = Chr(13) Then
                If txtVoucherNo.Text = "" Then
                    MessageBox.Show("Click Add Button")
                    txtVoucherNo.Focus()
                    Exit Sub
                End If
                Call MoveFields()
                Call AmountAdjustment()
            End If
            If e.KeyChar = Chr(27) Then Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub MoveFields()
        Dim xCanno As String
        Dim xGrp As String = "005"
        ' Pads to six digits, so "42" becomes "000042". Longer input keeps its last six
        ' characters, so "1234567" becomes "234567".
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Cons_Party WHERE Vchrno = ? And Vtype = ? And Fin_Yr = ? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Vchrno", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("@Vtype", cVtype & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            xCanc = IIf(Not IsDBNull(CurrDr.Item("Cn_Canc").ToString), CurrDr.Item("Cn_Canc").ToString, "N")
            ' A cancelled voucher shows who cancelled it and keeps only its number. Focus then
            ' goes to Add.
            If xCanc = "Y" Then
                MessageBox.Show("This is Cancelled Voucher Cancelled by " & CurrDr.Item("User_Id").ToString & "")
                xCanno = txtVoucherNo.Text
                Call Clear()
                txtVoucherNo.Text = xCanno
                cmdAdd.Focus()
            Else
                ' Flag 2 and the enabled Edit button mark an existing voucher as loaded.
                Flag = 2
                cmdEdit.Enabled = True
                txtLCode.Focus()
                txtLCode.Text = CurrDr.Item("Pr_Code").ToString
                ' OldParty, xOldVAmt and OldBank keep the values as loaded, separate from later
                ' edits in the controls.
                OldParty = CurrDr.Item("Pr_Code").ToString
                LblPrName.Text = CurrDr.Item("Pr_Name").ToString
                LblAddress.Text = CurrDr.Item("Pr_Address").ToString
                txtNarration.Text = CurrDr.Item("Cn_Narr").ToString
                txtVoucherNo.Text = CurrDr.Item("Vchrno").ToString
                txtControlNo.Text = CurrDr.Item("Cno").ToString
                txtAmount.Text = CurrDr.Item("Cn_Net").ToString
                xOldVAmt = Val(CurrDr.Item("Cn_Net").ToString)
                txtChqNo.Text = CurrDr.Item("Cn_Chqno").ToString
                ' The cheque date string is converted implicitly to a Date, and the text box then
                ' shows it as dd/MM/yyyy.
                dtpChqDate.Value = CurrDr.Item("Cn_Chqdt").ToString
                dtpVoucherDate.Value = CurrDr.Item("Vchrdt")
                txtChqDate.Text = Format(dtpChqDate.Value.Date, "dd/MM/yyyy")
                txtVoucherDate.Text = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
                ' Cn_Form holds the bank's party code. It is looked up in Party_Mas to show the
                ' bank name in the combo.
                txtBankCode.Text = CurrDr.Item("Cn_Form").ToString
                txtPBank.Text = CurrDr.Item("Cn_Person").ToString
                lblUser.Text = CurrDr.Item("user_id").ToString

                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", txtBankCode.Text)
                dr1 = CurrCmd.ExecuteReader()
                If (dr1.HasRows) Then
                    dr1.Read()
                    cboBankName.Text = dr1.Item("Pr_Name").ToString
                    OldBank = dr1.Item("Pr_Name").ToString
                End If
                dr1.Close()

                ' A second Party_Mas lookup reads the party's group code into xGrp, which
                ' otherwise stays "005".
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code = ?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
                dr1 = CurrCmd.ExecuteReader()
                If (dr1.HasRows) Then
                    dr1.Read()
                    xGrp = dr1.Item("Grp_Code").ToString
                End If
                dr1.Close()

                BtoB = "Y"
            End If
        Else
            ' No saved voucher matches, so focus moves to the party code for entry.
            txtLCode.Focus()
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
    End Sub
    ''' <summary>
    ''' Totals the adjusted amounts and discounts in the grid and works out what part of the voucher
    ''' amount is still unadjusted.
    ''' </summary>
    Private Sub AmountAdjustment()
        Dim xA As Integer
        Dim xAdAmt As Double
        Dim xDAmt As Double
        Dim xCurrAmount As Double
        Dim xCurrDisc As Double
        xAdAmt = 0
        xDAmt = 0
        txtDiscount.Text = "0"
        txtAdjustedAmt.Text = "0"
        txtUnadjustedAmt.Text = "0"

        ' Rows with an empty column 1 are skipped. Column 6 holds the adjusted amount and column 7
        ' the discount, and Val turns non-numeric text into 0.
        For xA = 0 To Grid.RowCount - 1
            If Grid.Item(1, xA).Value <> "" Then
                xCurrAmount = Val(Grid.Item(6, xA).Value)
                xCurrDisc = Val(Grid.Item(7, xA).Value)
                If xCurrAmount <> 0 Then
                    xAdAmt = xAdAmt + Val(Grid.Item(6, xA).Value)
                End If
                If xCurrDisc <> 0 Then
                    xDAmt = xDAmt + Val(Grid.Item(7, xA).Value)
                End If
            Else
            End If
        Next
        ' The Double totals are converted implicitly to text.
        txtDiscount.Text = xDAmt
        txtAdjustedAmt.Text = xAdAmt
        ' For a voucher amount of 5000 and adjusted rows of 2000 and 1200, the unadjusted amount
        ' is 1800. It goes negative when the rows exceed the voucher amount.
        txtUnadjustedAmt.Text = (Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)).ToString
    End Sub
End Class
