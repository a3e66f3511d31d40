' Runs the party, customer and totals side of a sale voucher form. It steps between vouchers,
' looks up a customer by phone or a party by code, fills the address and balance fields, picks
' local or central tax treatment and recomputes taxable amount, round-off and invoice amount.
' Every lookup reuses the shared CurrConn, CurrCmd and CurrDr, opening the connection only when it
' is closed. After party details load, GetCityState sets PartyState, and comparing it with myState
' sets xPartyType to "L" or "C" before TaxBind runs. Amount text boxes call CalculateSTotals from
' their TextChanged handlers, so writing one total can cascade into the others.
Imports ICSharpCode.SharpZipLib.Zip
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Partial Public Class trnSaleBarcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reader for CheckOldBal, kept apart from CurrDr because txtPCode_KeyPress calls CheckOldBal
    ''' while CurrDr from the party lookup is still open.
    ''' </summary>
    Private dr1 As OleDbDataReader
    ''' <summary>
    ''' Set True when the phone lookup matches a Customer_Mas row and False when it does not;
    ''' txtPhone_KeyPress uses it to send focus to PAN or to the name field. It keeps its old value
    ''' when no phone lookup runs.
    ''' </summary>
    Dim FNoFound As Boolean
    ''' <summary>
    ''' Party's debit and credit balances rounded to two places. PCBal is the text shown in
    ''' txtBalance, e.g. a debit of 1250.5 gives "1250.5 DR". When both are positive the CR text
    ''' wins because it is set second. When neither is positive, PCBal keeps whatever it held
    ''' before.
    ''' </summary>
    Dim drBal As Double
    Dim crBal As Double
    Dim PCBal As String
    ''' <summary>
    ''' Total received, written by CheckMoney as cash plus card plus cheque plus wallet plus old
    ''' adjustment.
    ''' </summary>
    Dim totRec As Double
    Dim xGrpCode As String
    ''' <summary>
    ''' Holds the voucher number while ClearFields runs, so it can be written back before MoveFields
    ''' loads that voucher.
    ''' </summary>
    Dim tVchrNo As String

    ''' <summary>
    ''' Customer detail boxes filled by the phone and party lookups; TextBox1 receives ccCode after
    ''' the customer help dialog closes.
    ''' </summary>
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGSTno As System.Windows.Forms.TextBox
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents txtAadhar As System.Windows.Forms.TextBox
    Friend WithEvents txtPName As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtPin As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Steps back one voucher: Val parses the text, subtracts 1 and the result is left-padded with
    ''' zeros to six characters, e.g. "000042" becomes "000041".
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) - 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        tVchrNo = txtVoucherNo.Text
        ' ClearFields runs between saving and restoring the number, so the form is empty before
        ' MoveFields fills it for the new voucher.
        ClearFields()
        txtVoucherNo.Text = tVchrNo
        MoveFields()
    End Sub

    ''' <summary>
    ''' Steps forward one voucher the same way, e.g. "000041" becomes "000042". Right(...,6) keeps
    ''' only the last six digits, so 999999 + 1 shows "000000".
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = (Val(txtVoucherNo.Text) + 1).ToString
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        tVchrNo = txtVoucherNo.Text
        ClearFields()
        txtVoucherNo.Text = tVchrNo
        MoveFields()
    End Sub

    ''' <summary>
    ''' Jumps to the highest voucher number for the current voucher type and financial year. Sorting
    ''' by VchrNo descending puts that row first, so one Read is enough. A Nothing cVType or FinYear
    ''' is sent as an empty string. With no rows, the text is left as it was and MoveFields still
    ''' runs.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY [VchrNo]Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", If(cVType, ""))
        CurrCmd.Parameters.AddWithValue("@FinYr", If(FinYear, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub

    ''' <summary>
    ''' Clears the shared BillLedger and LedgerBillNo before closing, so later forms do not see this
    ''' form's ledger-bill state.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        BillLedger = False
        LedgerBillNo = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing when no row is current. Otherwise it drops the row and recalculates, so the
    ''' totals no longer include that row.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If ItemGrid.CurrentRow Is Nothing Then Exit Sub
        ItemGrid.Rows.Remove(ItemGrid.CurrentRow)
        CalculateTotals()
    End Sub

    Public Event DataError As DataGridViewDataErrorEventHandler

    ''' <summary>
    ''' Shows a message naming the grid's error context. A ConstraintException marks both the row
    ''' and the cell with error text and sets ThrowException to False, so the grid does not raise
    ''' it. Other exceptions keep the grid's own ThrowException setting.
    ''' </summary>
    Private Sub ItemGrid_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles ItemGrid.DataError
        If e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Commit error")
        End If
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            MessageBox.Show("Cell change")
        End If
        If e.Context = DataGridViewDataErrorContexts.Parsing Then
            MessageBox.Show("parsing error")
        End If
        If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
            MessageBox.Show("leave control error")
        End If

        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
            e.ThrowException = False
        End If
    End Sub

    ''' <summary>
    ''' Enter loads the voucher whose number was typed, then moves on to the date.
    ''' </summary>
    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the date text in dd/MM/yyyy form whenever the picker changes, including when the date
    ''' handler below sets it.
    ''' </summary>
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' ConvertDate fills the shared ReturnDate and xValidDate. The text shows ReturnDate, and the
    ''' picker takes xValidDate only if it parses as a date. An invalid date keeps focus on the
    ''' field. A date outside FinStart..FinEnd shows a warning and does not move focus, but the
    ''' picker already holds the new date by then.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            txtPhone.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Customer lookup runs only when Flag is 1. An empty phone opens the masCustomer help with
    ''' ProcedureName "CHELP" and reads ccCode and ccPhone back. Then Customer_Mas is searched by
    ''' phone, and Party_Mas by the current party code.
    ''' </summary>
    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            If Flag = 1 Then
                If txtPhone.Text = "" Then
                    ProcedureName = "CHELP"
                    Using fHelp As New masCustomer
                        fHelp.ShowDialog()
                    End Using
                    TextBox1.Text = ccCode
                    txtPhone.Text = ccPhone
                    ProcedureName = ""
                End If
                ' Phone still empty after the help dialog skips the customer search, leaving
                ' FNoFound unchanged.
                If txtPhone.Text <> "" Then
                    If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                    CurrCmd = New OleDbCommand("SELECT * FROM Customer_Mas WHERE Cust_Phone=? ", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Phone", txtPhone.Text)
                    CurrDr = CurrCmd.ExecuteReader
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        FNoFound = True
                        txtPName.Text = CurrDr.Item("Cust_Name").ToString
                        txtAddress.Text = CurrDr.Item("Cust_Address").ToString
                        txtPhone.Text = CurrDr.Item("Cust_Phone").ToString
                        txtAddress.Text = CurrDr.Item("Cust_Address").ToString
                        txtCity.Text = CurrDr.Item("Cust_City").ToString
                        txtPin.Text = CurrDr.Item("Cust_PIN").ToString
                        txtAadhar.Text = CurrDr.Item("Cust_AAdhar").ToString
                        txtPAN.Text = CurrDr.Item("Cust_PAN").ToString
                        txtGSTno.Text = CurrDr.Item("Cust_GST").ToString
                    Else
                        FNoFound = False
                        txtPCode.Focus()
                    End If
                    CurrDr.Close()
                End If
                ' Party lookup runs whatever the phone search found, so a matching party's
                ' City_Name and City_Pin replace the city and PIN taken from Customer_Mas.
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@PrCode", txtPCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtCity.Text = CurrDr.Item("City_Name").ToString
                    txtPin.Text = CurrDr.Item("City_Pin").ToString
                End If
                CurrDr.Close()
            End If
            ' From here on, the steps run for any Flag value. The city gives PartyState, then the
            ' old balance and tax type follow, and TaxBind reads xPartyType.
            GetCityState(txtCity.Text)
            CheckOldBal()
            If PartyState = myState Then
                xPartyType = "L"
            Else
                xPartyType = "C"
            End If
            TaxBind()
            If FNoFound = True Then
                txtPAN.Focus()
            Else
                txtPName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows what is unpaid on the party's latest voucher: Cn_Net minus Cn_Amtpay on the row with
    ''' the highest VchrNo, e.g. net 5000 and paid 3000 gives 2000. The second query keeps only rows
    ''' whose Cn_Doctor equals the phone, and if it finds one, its figure replaces the first. If
    ''' neither query finds a row, txtOldBal is left unchanged.
    ''' </summary>
    Private Sub CheckOldBal()
        Dim a As Double = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Consolidate_Trn WHERE Pr_Code=? Order By [VchrNo]Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", txtPCode.Text)
        dr1 = CurrCmd.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            a = Val(dr1.Item("Cn_Net")) - Val(dr1.Item("Cn_Amtpay"))
            txtOldBal.Text = a
        End If
        dr1.Close()
        CurrCmd = New OleDbCommand("Select * FROM Consolidate_Trn WHERE Pr_Code=? And Cn_Doctor=?  Order By [VchrNo]Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", txtPCode.Text)
        CurrCmd.Parameters.AddWithValue("@Phone", txtPhone.Text)
        dr1 = CurrCmd.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            a = Val(dr1.Item("Cn_Net")) - Val(dr1.Item("Cn_Amtpay"))
            txtOldBal.Text = a
        End If
        dr1.Close()
    End Sub

    ''' <summary>
    ''' Same net-minus-paid figure for rows matching both party code and phone, but unordered, so
    ''' the row read is the first the provider returns. It shows 0 when none match and closes
    ''' CurrConn afterwards.
    ''' </summary>
    Private Sub GetPartyOldBillBal()
        Dim a As Double = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Consolidate_Trn WHERE Pr_Code=? And Cn_Doctor=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", txtPCode.Text)
        CurrCmd.Parameters.AddWithValue("@Phone", txtPhone.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            a = Val(CurrDr.Item("Cn_Net")) - Val(CurrDr.Item("Cn_Amtpay"))
        End If
        CurrDr.Close()
        CurrConn.Close()
        txtOldBal.Text = a
    End Sub

    ''' <summary>
    ''' Code is upper-cased first. An empty code opens the masParty help with ProcedureName "PHELP"
    ''' and FilterCode cleared, then takes LCode. An unknown code shows a message, closes the reader
    ''' and stays on the field.
    ''' </summary>
    Private Sub txtPCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPCode.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtPCode.Text = UCase(txtPCode.Text)
            If txtPCode.Text = "" Then
                ProcedureName = "PHELP"
                FilterCode = ""
                Using fHelp As New masParty
                    fHelp.ShowDialog()
                End Using
                txtPCode.Text = LCode
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@PrCode", txtPCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' The party's bills (F12) and TCS are looked up by these.
                FilterCode = "SALE INVOICE"
                PartysPAN = CurrDr.Item("Pr_PanNo").ToString
                txtPName.Text = CurrDr.Item("Pr_Name")
                txtAddress.Text = CurrDr.Item("Pr_Address").ToString
                txtCity.Text = CurrDr.Item("City_Name").ToString
                txtPin.Text = CurrDr.Item("City_Pin").ToString
                txtPhone.Text = CurrDr.Item("PR_Mobile").ToString
                xGrpCode = CurrDr.Item("Grp_Code").ToString
                ' Val of ToString gives 0 for a DBNull balance, since DBNull's text is empty, so a
                ' missing amount counts as zero.
                drBal = Math.Round(Val(CurrDr.Item("Pr_CAmtDr").ToString), 2)
                crBal = Math.Round(Val(CurrDr.Item("Pr_CAmtCr").ToString), 2)
                If drBal > 0 Then
                    PCBal = drBal.ToString & " DR"
                End If
                If crBal > 0 Then
                    PCBal = crBal.ToString & " CR"
                End If
                txtBalance.Text = PCBal
                ' Called while CurrDr is still open; CurrDr is closed only after the party fields
                ' are filled.
                CheckOldBal()
            Else
                MsgBox("No Customer available.")
                CurrDr.Close()
                txtPCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()
            GetCityState(txtCity.Text)
            If PartyState = myState Then
                xPartyType = "L"
            Else
                xPartyType = "C"
            End If
            TaxBind()
            ' Any code other than "CS" goes to the grid with the cursor on column 1 of its last
            ' row. "CS" sends focus to the name field instead.
            If txtPCode.Text <> "CS" Then
                If ItemGrid.RowCount = 0 Then
                    ItemGrid.Rows.Add()
                End If
                ItemGrid.Focus()
                ' Adds a new row only when column 1 of the last row already holds a value, so an
                ' empty trailing row is reused. If reading or comparing that cell throws, a row is
                ' added anyway.
                Try
                    If ItemGrid.Item(1, ItemGrid.RowCount - 1).Value <> "" Then
                        ItemGrid.Rows.Add()
                    End If
                Catch ex As Exception
                    ItemGrid.Rows.Add()
                End Try
                ItemGrid.CurrentCell = ItemGrid.Item(1, ItemGrid.Rows.Count - 1)
                ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True
            Else
                txtPName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Party_Mas fill as the code handler, without prompts or focus changes. For "CS", the
    ''' name and address already typed are kept.
    ''' </summary>
    Private Sub GetParty()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", txtPCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            If txtPCode.Text <> "CS" Then
                txtPName.Text = CurrDr.Item("Pr_Name")
                txtAddress.Text = CurrDr.Item("Pr_Address").ToString
            End If
            txtCity.Text = CurrDr.Item("City_Name").ToString
            txtPin.Text = CurrDr.Item("City_Pin").ToString
            txtPhone.Text = CurrDr.Item("PR_Mobile").ToString
            xGrpCode = CurrDr.Item("Grp_Code").ToString
            drBal = Math.Round(Val(CurrDr.Item("Pr_CAmtDr").ToString), 2)
            crBal = Math.Round(Val(CurrDr.Item("Pr_CAmtCr").ToString), 2)
            If drBal > 0 Then
                PCBal = drBal.ToString & " DR"
            End If
            If crBal > 0 Then
                PCBal = crBal.ToString & " CR"
            End If
            txtBalance.Text = PCBal
        End If
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Enter moves through name, address, city, PIN, PAN, Aadhar and GST number in that order; each
    ''' handler below moves one step.
    ''' </summary>
    Private Sub txtPName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPName.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtAddress.Focus()
        End If
    End Sub

    Private Sub txtAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtCity.Focus()
        End If
    End Sub

    Private Sub txtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCity.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtPin.Focus()
        End If
    End Sub

    Private Sub txtPin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPin.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtPAN.Focus()
        End If
    End Sub

    Private Sub txtPAN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPAN.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtAadhar.Focus()
        End If
    End Sub

    Private Sub txtAadhar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAadhar.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtGSTno.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Compares the first two characters of the party's GST number with CompGstNo. A matching
    ''' prefix, or any length other than 15, means "L". Otherwise chkIGST is ticked and the type is
    ''' "C", e.g. a 15-character number starting "27" against a company number starting "29".
    ''' Ticking chkIGST fires its CheckedChanged handler only if the box was clear. The "L" branch
    ''' never clears chkIGST.
    ''' </summary>
    Private Sub txtGSTno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGSTno.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Dim x As String = Mid(CompGstNo, 1, 2)
            Dim xPGst As String = Mid(txtGSTno.Text, 1, 2)
            If x = xPGst Or Not Len(txtGSTno.Text) = 15 Then
                xPartyType = "L"
            Else
                chkIGST.Checked = True
                xPartyType = "C"
            End If
            TaxBind()
            txtEmail.Focus()
        End If
    End Sub

    ''' <summary>
    ''' If the grid has no rows, RowCount - 1 is -1, the indexer throws and the Catch adds the first
    ''' row.
    ''' </summary>
    Private Sub txtEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Try
                If ItemGrid.Item(1, ItemGrid.RowCount - 1).Value <> "" Then
                    ItemGrid.Rows.Add()
                End If
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try
            ItemGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the remark and discount-amount boxes jumps straight to Save.
    ''' </summary>
    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmdSave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Discount is the taxable amount times the percent over 100, rounded to two places and stored
    ''' negative, e.g. 10000 at 5% gives -500.
    ''' </summary>
    Private Sub txtDisPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisPer.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Dim x As Double = Math.Round(Val(txtTaxableAmt.Text) * Val(txtDisPer.Text) / 100, 2)
            txtDisAmt.Text = -x
            txtDisAmt.Focus()
        End If
    End Sub

    Private Sub txtDisAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisAmt.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmdSave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A discount on the whole bill is refused when txtItemDiscount is above zero. Both discount
    ''' boxes are reset to "0" and focus returns. Otherwise the amount is recomputed and the totals
    ''' recalculated.
    ''' </summary>
    Private Sub txtDisPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisPer.Leave
        If Val(txtItemDiscount.Text) > 0 Then
            MsgBox("Can not give double discount. Already given on items.")
            txtDisPer.Text = "0"
            txtDisAmt.Text = "0"
            txtDisPer.Focus()
        Else
            Dim x As Double = Math.Round(Val(txtTaxableAmt.Text) * Val(txtDisPer.Text) / 100, 2)
            txtDisAmt.Text = -x
            CalculateTotals()
        End If
    End Sub

    ''' <summary>
    ''' These TextChanged handlers feed CalculateSTotals. It writes txtTaxableAmt and txtRoundOff
    ''' itself, so one call can re-enter through these handlers; the inner call works from the same
    ''' inputs.
    ''' </summary>
    Private Sub txtIGST_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIGSTAmt.TextChanged
        CalculateSTotals()
    End Sub

    Private Sub txtSGSTAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSGSTAmt.TextChanged
        CalculateSTotals()
    End Sub
    Private Sub txtCGSTAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCGSTAmt.TextChanged
        CalculateSTotals()
    End Sub
    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        CalculateSTotals()
    End Sub

    ''' <summary>
    ''' Same GST-prefix rule as the Enter handler, applied when focus leaves the field without
    ''' Enter.
    ''' </summary>
    Private Sub txtGSTno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGSTno.Leave
        Dim x As String = Mid(CompGstNo, 1, 2)
        Dim xPGst As String = Mid(txtGSTno.Text, 1, 2)
        If x = xPGst Or Not Len(txtGSTno.Text) = 15 Then
            xPartyType = "L"
        Else
            chkIGST.Checked = True
            xPartyType = "C"
        End If
        TaxBind()
    End Sub

    ''' <summary>
    ''' Unticked means "L" and ticked means "C". Then TaxBind, the state list reload and
    ''' CalculateTotals follow in that order.
    ''' </summary>
    Private Sub chkIGST_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIGST.CheckedChanged
        If chkIGST.Checked = False Then
            xPartyType = "L"
        ElseIf chkIGST.Checked = True Then
            xPartyType = "C"
        End If
        TaxBind()
        fillState()
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' DataSource is cleared before Items.Clear because a data-bound ComboBox does not allow its
    ''' Items to be changed. The list is then rebound to State_Mas sorted by name.
    ''' </summary>
    Private Sub fillState()
        cmbState.DataSource = Nothing
        cmbState.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim da1 As New OleDbDataAdapter("Select State_Name FROM State_Mas Order By State_Name", CurrConn)
        Dim ds1 As New DataSet
        da1.Fill(ds1, "State_Mas")
        cmbState.DataSource = ds1.Tables("State_Mas").DefaultView
        cmbState.DisplayMember = "State_Name"
    End Sub

    Private Sub txtTaxableAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxableAmt.TextChanged
        CalculateSTotals()
    End Sub

    ''' <summary>
    ''' This total adds polish and hallmark charges that CalculateSTotals leaves out. Math.Round
    ''' rounds halves to even, so x = 10234.6 gives round-off 0.4 and invoice 10235, while x =
    ''' 10234.5 gives -0.5 and 10234. When Flag is 1, cash mirrors the invoice amount.
    ''' </summary>
    Private Sub txtHalmarkChg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHalmarkChg.TextChanged
        Dim x As Double = Math.Round((Val(txtGross.Text) + Val(txtMakingCharge.Text) + Val(txtPolishChg.Text) + Val(txtSGSTAmt.Text) + Val(txtIGSTAmt.Text) + Val(txtCGSTAmt.Text) - Val(txtDisAmt.Text) + Val(txtHalmarkChg.Text)), 2)
        txtRoundOff.Text = Math.Round(Math.Round(x, 0) - Math.Round(x, 2), 2)
        txtInvoiceAmt.Text = Math.Round(x, 0)
        If Flag = 1 Then
            txtCash.Text = txtInvoiceAmt.Text
        End If
    End Sub
    ''' <summary>
    ''' Returns the invoice amount minus everything received. xLoyalty is never assigned, so it adds
    ''' 0. Overpayment only warns: invoice 1000 with cash 600 and card 500 shows the message and
    ''' returns -100. The untyped Function returns Object.
    ''' </summary>
    Private Function CheckMoney()
        Dim xInvoiceAmount As Double = Val(txtInvoiceAmt.Text)
        Dim xCash As Double = Val(txtCash.Text)
        Dim xCard As Double = Val(txtCard.Text)
        Dim xCheque As Double = Val(txtChq.Text)
        Dim xLoyalty As Double
        Dim xWallet As Double = Val(txtWallet.Text)
        Dim xBalanceAmount As Double
        Dim xOldAdj As Double = Val(txtOldJAmt.Text)
        xBalanceAmount = xInvoiceAmount - (xCash + xCard + xCheque + xWallet + xLoyalty + xOldAdj)
        totRec = xCard + xCash + xCheque + xWallet + xOldAdj
        If totRec > xInvoiceAmount Then
            MsgBox("Accepting Extra Amount....?")
        End If
        Return (xBalanceAmount)
    End Function
    ''' <summary>
    ''' Taxable is gross plus making minus txtDisAmt. The three taxes are added, and the total is
    ''' rounded to two places and then to a whole number for the invoice. The difference goes to
    ''' round-off, e.g. 2500.5 rounds to 2500 with round-off -0.5.
    ''' </summary>
    Private Sub CalculateSTotals()
        txtTaxableAmt.Text = Val(txtGross.Text) + Val(txtMakingCharge.Text) - Val(txtDisAmt.Text)
        Dim x As Double = Math.Round(Val(txtTaxableAmt.Text) + Val(txtSGSTAmt.Text) + Val(txtIGSTAmt.Text) + Val(txtCGSTAmt.Text), 2)
        txtRoundOff.Text = Math.Round(Math.Round(x, 0) - Math.Round(x, 2), 2)
        txtInvoiceAmt.Text = Math.Round(x, 0)
        If Flag = 1 Then
            txtCash.Text = txtInvoiceAmt.Text
        End If
    End Sub

    ''' <summary>
    ''' Works back from a target invoice amount. Computed fields are cleared so CalculateTotals
    ''' first gives the undiscounted invoice. The excess over the typed amount, divided by 1.03 and
    ''' rounded to two places, becomes the discount, e.g. 10300 against 10000 gives 291.26. The
    ''' invoice is then forced to the typed amount and totals recalculated.
    ''' </summary>
    Private Sub txtInvAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvAmt.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then

            txtDisAmt.Text = ""
            txtTaxableAmt.Text = ""
            txtHalmarkChg.Text = ""
            txtCGSTAmt.Text = ""
            txtIGSTAmt.Text = ""
            txtSGSTAmt.Text = ""
            txtRoundOff.Text = ""
            txtInvoiceAmt.Text = ""
            CalculateTotals()
            Dim xDiscount As Double = Val(txtInvoiceAmt.Text) - Val(txtInvAmt.Text)
            txtDisAmt.Text = Math.Round(xDiscount / 1.03, 2)
            txtInvoiceAmt.Text = txtInvAmt.Text
            CalculateTotals()
        End If
    End Sub

End Class
