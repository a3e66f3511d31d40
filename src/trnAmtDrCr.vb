' Records amount-wise credit and debit notes and spreads each note's amount over the party's open
' sale or purchase invoices in Grid. Flag holds the mode (1 new, 2 loaded or editing, 3 saved),
' and ShowBill, TaxBind, SaveData, delete and print all branch on it. Entry runs through voucher
' number, party, date, amount, tax type and then the grid, where AmountChecking, AmountAdjustment
' and GenerateNarration keep row amounts, totals and narration in step. CheckDataEntry runs before
' SaveData, which writes all tables in one transaction. Most methods share CurrConn, CurrCmd and
' CurrDr, so each query replaces the last reader.
Option Explicit On

Imports System.Data.OleDb

Public Class trnAmtDrCr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Second reader, needed where a lookup runs while CurrDr is still open: the Party_Mas lookup
    ''' in MoveFields and the per-invoice TagBills_Trn lookup inside the ShowBill loop.
    ''' </summary>
    Private dr1 As OleDbDataReader
    ''' <summary>
    ''' Mode of the form: 1 while entering a new voucher, 2 once a stored voucher is shown or Edit
    ''' is pressed, 3 after SaveData commits. Any other value makes ShowBill add no rows.
    ''' </summary>
    Dim Flag As Integer
    ''' <summary>
    ''' "YES" or "NO". cmdSave_Click sets it to "YES", and CheckDataEntry and PartyValue set it to
    ''' "NO" whenever a check fails.
    ''' </summary>
    Dim SaveFlag As String
    ''' <summary>
    ''' Either "CREDIT NOTE" or "DEBIT NOTE", copied from VchrType at load. It selects the ParamFile
    ''' counter, the invoice type listed, the tax list and which ledger side is debited.
    ''' </summary>
    Dim cVtype As String
    Dim CurrDate As String
    Dim VoucherDate As String
    Dim ChequeDate As String
    Dim OldCno As String
    Dim Narration As String
    Dim Narration1 As String
    Dim TotalNarration As String
    Dim xCanc As String
    Dim xModified As String
    Dim d1 As String
    Dim d2 As String
    Dim d3 As String
    Dim x As String
    Dim xTagedAmount As Double
    Dim TaxCode As String
    Dim cInvType As String
    ''' <summary>
    ''' "SRA" for credit notes and "PRA" for debit notes. It must match the Bill_Sufix that SaveData
    ''' writes, or MoveFields cannot find saved vouchers.
    ''' </summary>
    Dim xBillSufix As String
    ''' <summary>
    ''' Current grid row and column, kept up to date by Grid_CellEnter. ShowBill also uses cRow as
    ''' its row counter, so afterwards it equals the number of rows added.
    ''' </summary>
    Dim cRow As Integer
    Dim cCol As Integer
    Dim i As Integer
    ''' <summary>
    ''' Holds the shared BillLedger value taken at load. When True, the form was opened to show
    ''' LedgerBillNo, and it closes after save, delete or print instead of starting a new voucher.
    ''' </summary>
    Dim xBillLedger As Boolean
    Dim OldParty As String
    Dim Amount As Double
    Dim CurrAmount As Double
    Dim TextAmount As Double
    ''' <summary>
    ''' Net amount of the voucher as loaded, written as OldAmount to ModifyCons when an edited
    ''' voucher is saved.
    ''' </summary>
    Dim xOldVAmt As String
    ''' <summary>
    ''' "Y" when the party's bills are matched bill by bill. Whenever it is "Y", ShowBill runs after
    ''' the party or tax type is entered.
    ''' </summary>
    Dim BtoB As String
    Dim GrpCode As String
    ''' <summary>
    ''' Rights flags read from the VouAdd, VouModi and VouDele columns of User_Rights; only the
    ''' value "Y" grants the right.
    ''' </summary>
    Dim CanAdd, CanModify, CanDelete As String

    Private Sub trnAmtDrCr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myScreenHeight, myScreenwidth As Integer
        myScreenHeight = My.Computer.Screen.Bounds.Height
        myScreenwidth = My.Computer.Screen.Bounds.Width
        ' With a suitable screen resolution the form is maximised and Panel1 is centred. Otherwise
        ' the form sizes itself to its content and scrolls.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        Grid.Visible = True
        PartyType = ""
        FilterCode = ""
        Flag = 1
        ' The note type and invoice type come from shared values set before the form opens. Every
        ' later branch on credit or debit reads cVtype.
        cVtype = VchrType
        cInvType = InvoiceType
        Call Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Only the first User_Rights row for the user is read. If there is no row, CanAdd stays
        ' empty, the check below fails, and loading stops before the headings and suffix are set.
        CurrCmd = New OleDbCommand("SELECT * FROM User_Rights WHERE User_Name =? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@User_Name", UserName & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            CanAdd = CurrDr!VouAdd.ToString
            CanModify = CurrDr!VouModi.ToString
            CanDelete = CurrDr!VouDele.ToString
        End If
        If CanAdd <> "Y" Then
            MsgBox("You do not have the rights to enter the new one. Call Administrator")
            Exit Sub
        End If
        ' BillLedger is a one-shot request. It is copied, then reset so that forms opened later do
        ' not inherit it.
        xBillLedger = BillLedger
        BillLedger = False

        ' The heading, panel caption and bill suffix are set together for each note type. Any
        ' other cVtype leaves xBillSufix empty, and then MoveFields finds nothing.
        If cVtype = "DEBIT NOTE" Then
            HeaderText.Text = "Debit Note ( Amount Wise )"
            Me.Panel1.Text = "Purchase Type"
            xBillSufix = "PRA"
        ElseIf cVtype = "CREDIT NOTE" Then
            HeaderText.Text = "Credit Note ( Amount Wise )"
            Me.Panel1.Text = "Sale Type"
            xBillSufix = "SRA"
        End If
        Grid.Font = New Font("Verdana", 9.0!, FontStyle.Bold, GraphicsUnit.Point)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' When opened from a ledger, the requested voucher number is shown in mode 2. Otherwise a
        ' fresh voucher number is prepared through cmdAdd_Click.
        If xBillLedger Then
            Flag = 2
            Me.txtVoucherNo.Text = LedgerBillNo
            Call MoveFields()
        Else
            cmdAdd_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Maximises the form, then centres Panel1 on the primary working area, treating the bottom 15%
    ''' of its height as reserved. For example, a 1366x728 working area gives a usable height of
    ''' 618.8, stored as 619. An 800x500 panel then gets Left (1366-800)/2 = 283 and Top CInt(59.5)
    ''' = 60.
    ''' </summary>
    Sub Center_Form()

        Const Taskbar As Double = 0.15
        Dim WSWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim WSHeight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * Taskbar)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = CInt((WSWidth - Me.Panel1.Width) / 2)
        Me.Panel1.Top = CInt((WSHeight - Me.Panel1.Height) / 2)

    End Sub

    ''' <summary>
    ''' Appends the names of Party_Detail rows with group code 002 to cboTaxType without clearing
    ''' the items already there. If there are no such rows, it returns without adding anything.
    ''' </summary>
    Private Sub BankBind()
        '---------------------------------------------------------
        'Assign the Bank to The Combo
        '---------------------------------------------------------
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Grp_Code='002'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If Not CurrDr.HasRows Then Exit Sub
        While CurrDr.Read
            cboTaxType.Items.Add(CurrDr!Pr_Name)
        End While
    End Sub
    ''' <summary>
    ''' Resets the typed fields and party labels. The grid, txtControlNo, cboTaxType, lblCBal and
    ''' Flag are left as they are, so callers clear those separately where needed.
    ''' </summary>
    Private Sub Clear()
        txtVoucherNo.Clear()
        txtLCode.Clear()
        LblPrName.Text = "Party Name"
        LblAddress.Text = "Address"
        txtVoucherDate.Clear()
        txtAdjustedAmt.Clear()
        txtUnadjustedAmt.Clear()
        txtNarration.Clear()
        txtCno.Clear()
        txtAmount.Clear()
    End Sub
    ''' <summary>
    ''' Works out the next voucher number from the ParamFile counter for the current company and
    ''' financial year, then pads it to six digits. A stored 41 gives 42, shown as "000042". A null
    ''' or unreadable counter gives "000001". No matching row leaves x at 1, giving "000002". Any
    ''' failure shows "000001". The number is not reserved here; SaveData writes it back inside its
    ''' transaction.
    ''' </summary>
    Private Sub GetVchrNo()
        '------------------------------------------------------------ 
        'Assign Ledger Voucher No 
        '------------------------------------------------------------ 
        Try
            x = 1
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If cVtype = "CREDIT NOTE" Then
                CurrCmd = New OleDbCommand("SELECT CREDITNOTE_A_NO as id from ParamFile WHERE  Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "' ", CurrConn)
            ElseIf cVtype = "DEBIT NOTE" Then
                CurrCmd = New OleDbCommand("SELECT DEBITNOTE_A_NO as id from ParamFile WHERE  Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "' ", CurrConn)
            End If
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                Try
                    x = IIf(Not IsDBNull(CurrDr!id), CurrDr!id, 0)
                Catch myErr As Exception
                    x = 0
                End Try
                If CurrDr.IsClosed = False Then CurrDr.Close()
            End If
            ' x is a String, so x + 1 relies on VB converting the text to a number. A counter of
            ' 41 becomes 42, not "411".
            x = x + 1
            Me.txtVoucherNo.Text = x.ToString
            ' Right$ keeps only the last six characters, so a number of seven or more digits loses
            ' its leading digits. For example, 1234567 becomes "234567".
            Me.txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim((Me.txtVoucherNo.Text)), 6)
        Catch Ex As Exception
            x = 1
            Me.txtVoucherNo.Text = x.ToString
            Me.txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim((Me.txtVoucherNo.Text)), 6)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Enter with a number loads that voucher through MoveFields. An empty box asks the user to
    ''' press Add. Escape closes the form.
    ''' </summary>
    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        '------------------------------------------------------------ 
        ' Search For Ledger No.
        '------------------------------------------------------------ 
        Dim i As Integer = 0
        Try
            If e.KeyChar = Chr(13) Then
                If txtVoucherNo.Text = "" Then
                    MessageBox.Show("Click Add Button")
                    txtVoucherNo.Focus()
                    Exit Sub
                End If
                Call MoveFields()
            End If
            If e.KeyChar = Chr(Keys.Escape) Then Me.Close()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Pads the typed number and looks it up in Cons_Party by number, note type, financial year and
    ''' suffix. A cancelled voucher is reported and cleared, keeping only its number. A live one
    ''' fills the fields, switches to mode 2 and shows its tagged bills when the party is bill-wise.
    ''' If no record is found, focus moves to the party code and the fields are left untouched.
    ''' </summary>
    Private Sub MoveFields()
        '------------------------------------------------------------ 
        'Display Ledger Data  
        '------------------------------------------------------------ 
        Dim xCanno As String
        ' The default group code is used when the party is missing from Party_Mas. Together with
        ' an empty BtoB, it makes the bills show.
        Dim PartyGrpCode As String = "005"

        Me.txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim((Me.txtVoucherNo.Text)), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Cons_Party WHERE Vchrno=? And Vtype='" & cVtype & "' And Fin_Yr='" & FinYear & "'  And Bill_Sufix='" & xBillSufix & "' ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Vchrno", Me.txtVoucherNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' The column is converted with ToString before the null test, so a null Cn_Canc
            ' becomes an empty string and counts as not cancelled.
            xCanc = IIf(Not IsDBNull(CurrDr!Cn_Canc.ToString), CurrDr!Cn_Canc.ToString, "N")
            If xCanc = "Y" Then
                MessageBox.Show("This is Cancelled Voucher Cancelled by " & CurrDr!User_Id.ToString & "")
                xCanno = txtVoucherNo.Text
                Call Clear()
                txtVoucherNo.Text = xCanno
                cmdAdd.Focus()
            Else
                Flag = 2
                cmdEdit.Enabled = True
                txtLCode.Focus()
                txtLCode.Text = CurrDr!Pr_Code.ToString
                OldParty = CurrDr!Pr_Code.ToString
                LblPrName.Text = CurrDr!Pr_Name.ToString
                LblAddress.Text = CurrDr!Pr_Address.ToString
                txtNarration.Text = CurrDr!Cn_Narr.ToString
                txtVoucherNo.Text = CurrDr!VchrNo.ToString
                txtControlNo.Text = CurrDr!Cno.ToString
                txtAmount.Text = CurrDr!Cn_Net.ToString
                ' Val turns the stored net into a number, which is then kept as text in xOldVAmt
                ' for the ModifyCons log.
                xOldVAmt = Val(CurrDr!Cn_Net.ToString)
                ' Setting the picker fires dtpVoucherDate_ValueChanged, which already writes the
                ' same dd/MM/yyyy text as the next line.
                dtpVoucherDate.Value = CurrDr!Vchrdt
                txtVoucherDate.Text = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
                ' Cn_Form holds the tax code. The tax code is turned back into a tax name below so
                ' that cboTaxType shows a name.
                Dim CurrTax As String = CurrDr!Cn_Form.ToString
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", Me.txtLCode.Text)
                dr1 = CurrCmd.ExecuteReader
                If dr1.HasRows Then
                    dr1.Read()
                    PartyGrpCode = dr1!Grp_Code.ToString
                    BtoB = dr1!BillToBill.ToString
                End If
                dr1.Close()
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("SELECT Tax_Name FROM Tax_Mas WHERE Tax_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Tax_Code", CurrTax)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    Me.cboTaxType.Text = CurrDr!Tax_Name
                End If
                If CurrDr.IsClosed = False Then CurrDr.Close()
                ' TaxBind rebuilds the tax list for the note type. Because Flag is now 2, it does
                ' not force the default tax name.
                Call TaxBind()
                ' Parties in group 005 or 006 with no BillToBill value are treated as bill-wise.
                If (PartyGrpCode = "005" Or PartyGrpCode = "006") And BtoB = "" Then BtoB = "Y"
                If BtoB = "Y" Then Call ShowBill()
            End If
        Else
            txtLCode.Focus()
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Enter on an empty code opens the masParty picker as a dialog with ProcedureName "PHELP"; the
    ''' chosen code comes back through LCode. Any code is then checked by PartyValue before focus
    ''' moves to the date. Escape clears the party and returns to the voucher number.
    ''' </summary>
    Private Sub txtLCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                If txtLCode.Text = "" Then
                    ProcedureName = "PHELP"
                    FilterCode = ""
                    Using frm2 = New masParty
                        frm2.ShowDialog()
                    End Using
                    txtLCode.Text = LCode
                    ProcedureName = ""
                End If
                Call PartyValue()
                txtVoucherDate.Focus()
            End If
            If e.KeyChar = Chr(Keys.Escape) Then
                txtLCode.Clear()
                LblPrName.Text = ""
                LblAddress.Text = ""
                txtVoucherNo.Focus()
            End If
        Catch myerror As Exception
            MessageBox.Show(myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the code in Party_Detail and fills the name, address and balance label, then sets
    ''' BtoB from the party's BillToBill column. An unknown code shows a message, sets SaveFlag to
    ''' "NO" and clears the code. Because CheckDataEntry also calls this method, the check runs
    ''' again at save time.
    ''' </summary>
    Private Sub PartyValue()
        'Check for Valid Account Code number
        '************************************
        Dim DrVal, CrVal As Double
        Dim msg As String = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' These fields are assigned without ToString, so a null code, name or address raises
            ' an exception. The callers catch it: txtLCode_KeyPress shows the message, and
            ' CheckDataEntry sets SaveFlag to "NO".
            txtLCode.Text = CurrDr!Pr_Code
            LblPrName.Text = CurrDr!Pr_Name
            LblAddress.Text = CurrDr!PR_Address
            DrVal = Math.Round(Val(CurrDr!Pr_CAmtDr.ToString), 2)
            CrVal = Math.Round(Val(CurrDr!Pr_CAmtCr.ToString), 2)
            GrpCode = CurrDr!Grp_Code.ToString
            ' Both balances are rounded to two places. If both are positive, the CR text wins
            ' because it is assigned second. For example, DrVal 1500.456 alone shows "1500.46 DR".
            If DrVal > 0 Then
                msg = DrVal.ToString & " DR"
            End If
            If CrVal > 0 Then
                msg = CrVal.ToString & " CR"
            End If
            lblCBal.Text = msg
            ' An empty BillToBill counts as bill-wise; only other values switch bill matching off.
            If CurrDr!BillToBill.ToString = "" Or CurrDr!BillToBill.ToString = "Y" Then
                BtoB = "Y"
            Else
                BtoB = "N"
            End If
        Else
            MessageBox.Show("No Code Exist")
            SaveFlag = "NO"
            txtLCode.Clear()
            txtLCode.Focus()
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
    End Sub

    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' Keeps the text box in dd/MM/yyyy form, in step with the picker. A ten-character value
        ' written here also fires txtVoucherDate_TextChanged.
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
        txtVoucherDate.Focus()
    End Sub
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress

        ' ConvertDate normalises the typed text and returns its results through ReturnDate and
        ' xValidDate. An invalid date, or one outside FinStart to FinEnd, keeps focus on the date.
        ' Only a valid date inside the financial year moves on to the amount.
        If e.KeyChar = Chr(13) Then
            ConvertDate(Me.txtVoucherDate.Text)
            Me.txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                Me.txtVoucherDate.Focus()
                Exit Sub
            End If
            If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            Me.txtAmount.Focus()
        End If

    End Sub
    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Try
            ' Enter on an empty amount writes "0" and stays in the box, so a second Enter reports
            ' the zero. A zero or negative value is cleared. Only a positive amount moves on to
            ' the tax type. Exceptions in this handler are ignored.
            If e.KeyChar = Chr(13) Then
                If txtAmount.Text = "" Then
                    txtAmount.Text = 0
                Else
                    If Val(txtAmount.Text) <= 0 Then
                        MessageBox.Show("Amount Can Not be Zero")
                        txtAmount.Clear()
                        txtAmount.Focus()
                    Else
                        cboTaxType.Focus()
                    End If
                End If
            End If
            If e.KeyChar = Chr(Keys.Escape) Then
                txtAmount.Clear()
                txtVoucherDate.Focus()
            End If
        Catch myErr As Exception

        End Try
    End Sub
    Private Sub cboTaxType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTaxType.GotFocus
        ' The tax list is rebuilt each time the combo gets focus. In mode 1 this also resets the
        ' default name.
        Call TaxBind()
    End Sub
    ''' <summary>
    ''' Lists the purchase taxes (Tax_SalePurchase P) for debit notes and the sale taxes (S) for
    ''' credit notes, sorted by name. If TaxCode is set, its name is selected. In mode 1 the name is
    ''' then forced to the local vatable default for the note type, so another tax must be chosen
    ''' after focus arrives.
    ''' </summary>
    Private Sub TaxBind()

        Dim xTax As String
        If cVtype = "DEBIT NOTE" Then
            xTax = "P"
        Else
            xTax = "S"
        End If
        '---------------------------------------------------------
        'Assign the Tax Names to The Combo
        '---------------------------------------------------------
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Tax_mas Where Tax_SalePurchase='" & xTax & "' ORDER BY Tax_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        cboTaxType.Items.Clear()
        While CurrDr.Read
            cboTaxType.Items.Add(CurrDr!Tax_Name)
        End While
        If TaxCode <> "" Then
            CurrCmd = New OleDbCommand("Select * FROM Tax_mas Where Tax_Code='" & TaxCode & "'", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            ' Read runs before HasRows. When no row matches, nothing is assigned and the combo
            ' keeps its text.
            CurrDr.Read()
            If CurrDr.HasRows Then
                cboTaxType.Text = CurrDr!Tax_Name
            End If
        End If
        If Flag = 1 And cVtype = "CREDIT NOTE" Then cboTaxType.Text = "SALES LOCAL VATABLE"
        If Flag = 1 And cVtype = "DEBIT NOTE" Then cboTaxType.Text = "PURCHASE LOCAL VATABLE"
    End Sub
    Private Sub cboTaxType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTaxType.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter reloads the party's bills when bill-wise, then puts the cursor on the first
            ' row's amount column. Item(6, 0) needs at least one grid row to exist.
            If BtoB = "Y" Then Call ShowBill()
            Me.Grid.CurrentCell = Me.Grid.Item(6, 0)
            Me.Grid.Rows(0).Cells(6).Selected = True
            Me.Grid.Select()
        End If
    End Sub
    ''' <summary>
    ''' Copies the code and name of the tax selected by name into txtTaxCode and txtTaxName. If
    ''' there is no match, the previous values stay. SaveData stores this code as CN_FORM before it
    ''' replaces txtTaxCode with the tax account's party code.
    ''' </summary>
    Private Sub TaxValue()
        '************************
        'Check Tax Value
        '************************
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Tax_Mas WHERE Tax_Name=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Tax_Name", cboTaxType.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtTaxCode.Text = CurrDr!Tax_Code
            txtTaxName.Text = CurrDr!Tax_Name
        End If

    End Sub
    ''' <summary>
    ''' Totals the amounts (column 6) and discounts (column 7) of every row that has a bill number
    ''' in column 1. The rows without one, including an empty new row whose value is Nothing, are
    ''' skipped. The unadjusted figure is the note amount less adjusted amounts only. For example,
    ''' amount 1000 with rows of 400 and 350 and a discount of 10 gives adjusted 750, discount 10
    ''' and unadjusted 250.
    ''' </summary>
    Private Sub AmountAdjustment()
        '---------------------------------------------------------------------------------------------------
        'Adjustment Entry
        '---------------------------------------------------------------------------------------------------
        Dim i As Integer
        Dim xAdjtAmt As Double = 0
        Dim xDiscount As Double = 0
        txtDiscount.Text = "0"
        txtAdjustedAmt.Text = 0
        txtUnadjustedAmt.Text = 0
        For i = 0 To Grid.RowCount - 1
            If Grid.Item(1, i).Value <> "" Then
                Dim xCurrAmount As Double = Val(Grid.Item(6, i).Value)
                Dim xCurrDisc As Double = Val(Grid.Item(7, i).Value)
                If xCurrAmount <> 0 Then xAdjtAmt = xAdjtAmt + Val(Grid.Item(6, i).Value)
                If xCurrDisc <> 0 Then xDiscount = xDiscount + Val(Grid.Item(7, i).Value)
            Else

            End If
        Next
        txtDiscount.Text = xDiscount
        txtAdjustedAmt.Text = xAdjtAmt
        txtUnadjustedAmt.Text = (Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)).ToString
    End Sub
    ''' <summary>
    ''' Refills the grid with the party's non-cancelled sale invoices (credit notes, current company
    ''' only) or purchase invoices (debit notes), oldest first. The columns hold: 0 type, 1 bill
    ''' number, 2 date, 3 net, 4 paid, 5 balance, 6 amount now, 7 discount, 8 running balance, 10
    ''' year, 11 earlier tag, 12 bill Cno, 13 bill type. Column 9 is filled later by AmountChecking.
    ''' </summary>
    Private Sub ShowBill()
        Grid.Rows.Clear()
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            cRow = 0
            If cVtype = "CREDIT NOTE" Then
                CurrCmd = New OleDbCommand("Select * from Consolidate_Trn Where Pr_Code=? And  Vtype='SALE INVOICE'And Cn_Canc<>'Y' And  Company_Code='" & CompCode & "'  Order by Vchrdt", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", Me.txtLCode.Text)
            ElseIf cVtype = "DEBIT NOTE" Then
                CurrCmd = New OleDbCommand("Select * from Consolidate_Trn Where Pr_Code=? And  Vtype='PURCHASE INVOICE' And Cn_Canc<>'Y'   Order by Vchrdt", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", Me.txtLCode.Text)
            End If
            CurrDr = CurrCmd.ExecuteReader
            ' A party with no invoices leaves the grid empty.
            If Not CurrDr.HasRows Then Exit Sub
            Dim Balance, CurrAmount, AlreadyPaid, BillNet As Double
            Dim CumuCred As Double = 0

            While CurrDr.Read
                BillNet = Val(CurrDr.Item("Cn_Net").ToString)
                AlreadyPaid = Val(CurrDr.Item("Cn_Amtpay").ToString)
                Balance = Math.Round(BillNet - AlreadyPaid, 2)
                ' In mode 1, only bills with a positive balance (net less Cn_Amtpay, rounded to
                ' two places) are listed. Fully paid bills never appear.
                If Flag = 1 And Balance > 0 Then
                    Grid.Rows.Add()
                    OldCno = CurrDr!Cno.ToString
                    Grid.Item(0, cRow).Value = CurrDr!Invoice_type.ToString
                    Grid.Item(1, cRow).Value = CurrDr!Vchrno
                    Grid.Item(2, cRow).Value = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
                    ' Column 8 is a running total of the listed bills' balances. For example,
                    ' balances of 300 and 500 show 300 and then 800.
                    CumuCred = CumuCred + (BillNet - AlreadyPaid)
                    Grid.Item(3, cRow).Value = CurrDr!Cn_net
                    ' The text is converted straight to Double, so a null Cn_Amtpay raises here.
                    ' The load then ends through the catch below, keeping the rows added so far.
                    Dim xCnAmtPay As Double = CurrDr!Cn_Amtpay.ToString
                    Grid.Item(4, cRow).Value = Math.Round(xCnAmtPay, 2)
                    Grid.Item(5, cRow).Value = Math.Round((Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(4, cRow).Value)), 2)
                    Grid.Item(6, cRow).Value = 0
                    Grid.Item(7, cRow).Value = 0
                    Grid.Item(8, cRow).Value = Math.Round(CumuCred, 2)
                    Grid.Item(10, cRow).Value = CurrDr!Fin_yr.ToString
                    Grid.Item(12, cRow).Value = CurrDr!Cno.ToString
                    Grid.Item(13, cRow).Value = CurrDr!Vtype.ToString
                    cRow = cRow + 1
                Else
                    ' In mode 2, each bill is shown either with this voucher's tag, found by bill
                    ' Cno, voucher number and type, or, if it has no tag, when it still has a
                    ' balance. The grid then becomes read-only until Edit is pressed.
                    If Flag = 2 Then
                        OldCno = CurrDr!Cno.ToString
                        CurrCmd = New OleDbCommand("Select * from TagBills_Trn Where Tag_BillCno=? And  Vchrno=? And VType='" & cVtype & "' ", CurrConn)
                        CurrCmd.Parameters.AddWithValue("@Tag_BillCno", OldCno & "")
                        CurrCmd.Parameters.AddWithValue("@Vchrno", txtVoucherNo.Text)
                        dr1 = CurrCmd.ExecuteReader
                        If dr1.HasRows Then
                            dr1.Read()
                            Grid.Rows.Add()
                            CurrAmount = Val(dr1.Item("Tag_Amount").ToString) + Balance
                            Grid.Item(0, cRow).Value = CurrDr!Invoice_type.ToString
                            Grid.Item(1, cRow).Value = CurrDr!Vchrno
                            Grid.Item(2, cRow).Value = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
                            CumuCred = CumuCred + (BillNet - AlreadyPaid)
                            Grid.Item(3, cRow).Value = CurrDr!Cn_net.ToString
                            Grid.Item(6, cRow).Value = Val(dr1!Tag_Amount.ToString)
                            Grid.Item(7, cRow).Value = Val(dr1.Item("Tag_Discount").ToString)
                            ' For a tagged bill, the balance column is net less this voucher's
                            ' amount and discount, and column 4 then works out to zero. For
                            ' example, net 1000, tag 200 and discount 20 give column 5 = 780 and
                            ' column 4 = 0.
                            Grid.Item(5, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - (Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value)), 2)
                            Grid.Item(4, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - (Val(Grid.Item(5, cRow).Value) + Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value)), 2)
                            Grid.Item(8, cRow).Value = Math.Round(CumuCred, 2)
                            Grid.Item(10, cRow).Value = CurrDr!Fin_yr.ToString
                            ' Column 11 keeps the total this voucher had applied to the bill.
                            ' DeleteData subtracts this figure from the bill's Cn_Amtpay.
                            Grid.Item(11, cRow).Value = Val(dr1.Item("Tag_Amount").ToString) + Val(dr1.Item("Tag_Discount").ToString)
                            Grid.Item(12, cRow).Value = CurrDr!Cno.ToString
                            Grid.Item(13, cRow).Value = CurrDr!Vtype.ToString
                            cRow = cRow + 1
                        ElseIf Balance > 0 Then
                            Grid.Rows.Add()
                            Grid.Item(0, cRow).Value = CurrDr!Invoice_type.ToString
                            Grid.Item(1, cRow).Value = CurrDr!Vchrno.ToString
                            Grid.Item(2, cRow).Value = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
                            CumuCred = CumuCred + (BillNet - AlreadyPaid)

                            Grid.Item(3, cRow).Value = CurrDr!Cn_net.ToString
                            Grid.Item(4, cRow).Value = CurrDr!Cn_Amtpay.ToString
                            Grid.Item(5, cRow).Value = Math.Round(Val(Grid.Item(3, cRow).Value) - Val(Grid.Item(4, cRow).Value), 2)
                            Grid.Item(6, cRow).Value = 0
                            Grid.Item(7, cRow).Value = 0
                            Grid.Item(8, cRow).Value = Math.Round(CumuCred, 2)
                            Grid.Item(10, cRow).Value = CurrDr!Fin_yr.ToString
                            Grid.Item(12, cRow).Value = CurrDr!Cno.ToString
                            Grid.Item(13, cRow).Value = CurrDr!Vtype.ToString
                            cRow = cRow + 1
                        End If
                        Grid.ReadOnly = True
                    End If
                End If
            End While
            If CurrDr.IsClosed = False Then CurrDr.Close()
        Catch Myerror As Exception
            MessageBox.Show(Myerror.Message)
        End Try
    End Sub
    Private Sub SetCommand(ByVal sql As String, ByVal ParamArray values() As String)
        CurrCmd.CommandText = sql
        CurrCmd.Parameters.Clear()
        For p As Integer = 0 To values.Length - 1
            CurrCmd.Parameters.AddWithValue("@p" & p.ToString, If(values(p), ""))
        Next
    End Sub
    ''' <summary>
    ''' Inside one transaction on a freshly opened connection: the voucher is marked cancelled in
    ''' Consolidate_trn rather than removed, its Ledger_Trn rows are removed after
    ''' CorrectLedgerBalance runs for each party on them, its TagBills_Trn rows are removed, and
    ''' each bill's Cn_Amtpay is reduced by the grid's column 11. Any error shows a message and
    ''' rolls back.
    ''' </summary>
    Private Sub DeleteData()
        Dim Balance As Double
        Dim Amount As Double
        Dim AmountPayed As Double
        ' The connection is reopened from CurrString before the transaction starts. CurrCmd must
        ' already exist, since only its connection and transaction are replaced.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        CurrCmd.Parameters.Clear()
        Try
            SetCommand("Select * from Consolidate_trn Where Cno=? ", txtControlNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Close()
                SetCommand("Update Consolidate_trn Set Cn_Canc='Y' Where Cno=? ", txtControlNo.Text)
                CurrCmd.ExecuteNonQuery()
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
            End If
            SetCommand("Select * FROM Ledger_Trn WHERE Cno=? ", txtControlNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                Dim myParty As String
                ' CorrectLedgerBalance is called for each ledger party while these rows still
                ' exist. The delete follows once the reader is closed.
                While CurrDr.Read
                    myParty = CurrDr!Pr_Code
                    Call CorrectLedgerBalance(myParty)
                End While
                If CurrDr.IsClosed = False Then CurrDr.Close()
                SetCommand("Delete FROM Ledger_Trn WHERE Cno=? ", txtControlNo.Text)
                CurrCmd.ExecuteNonQuery()
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
            End If
            SetCommand("Delete FROM TagBills_Trn WHERE Cno=? ", txtControlNo.Text)
            CurrCmd.ExecuteNonQuery()
            Dim h As Integer
            For h = 0 To Grid.Rows.Count - 1
                ' Only rows with an earlier tag in column 11 are reversed; these are the rows
                ' ShowBill filled in mode 2. For example, a tag of 200 plus a discount of 20 gives
                ' 220, which is subtracted from that bill's Cn_Amtpay.
                If Val(Grid.Item(11, h).Value) > 0 Then
                    Amount = 0 : CurrAmount = 0 : AmountPayed = 0 : Balance = 0
                    Amount = Val(Grid.Item(5, h).Value)
                    AmountPayed = Val(Grid.Item(11, h).Value)
                    Balance = Amount - AmountPayed
                    SetCommand("Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]-" & AmountPayed & " Where Cno=? ", Convert.ToString(Grid.Item(12, h).Value))
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            CurrTrans.Commit()
            CurrConn.Close()

        Catch Myerror As Exception
            MessageBox.Show(Myerror.Message)
            Try
                CurrTrans.Rollback()
            Catch myExc As Exception
                MessageBox.Show(myExc.Message)
            End Try
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the narration from the note amount and the numbers of the bills given a positive
    ''' amount, and overwrites any typed text. For example, amount 1000 against bills "000012" and
    ''' "000015" gives "Adjusted Rs.1000 against billnos - ,12,15". Val drops the leading zeros, and
    ''' each number is preceded by a comma.
    ''' </summary>
    Private Sub GenerateNarration()
        Narration1 = ("Adjusted Rs." & Me.txtAmount.Text & " against billnos" & " - ")
        TotalNarration = ""
        Dim i As Integer
        For i = 0 To Grid.RowCount - 1
            If Grid.Item(1, i).Value <> "" Then
                If Val(Grid.Item(6, i).Value) > 0 Then
                    Narration = Val(Grid.Item(1, i).Value)
                    TotalNarration = TotalNarration & "," & Narration
                Else
                End If
            Else

            End If
        Next
        txtNarration.Text = Narration1 + TotalNarration
    End Sub
    ''' <summary>
    ''' Checks or fills in the amount of row cRow. The limit is the balance column in mode 1, and
    ''' the balance plus column 4 otherwise. The remaining amount is the note amount less the
    ''' adjusted total from the last AmountAdjustment. An amount above the limit is reset to 0. An
    ''' empty amount is filled with the smaller of the remaining amount and the limit. Column 9 then
    ''' shows the balance left.
    ''' </summary>
    Private Sub AmountChecking()
        '---------------------------------------------------------------------------------------------------
        'Amount Checking and Balance Confirmation
        '---------------------------------------------------------------------------------------------------
        Amount = 0
        TextAmount = 0
        Dim TotalAdjusment, ActualAmount, Balance, CurrentAmount As Double
        Dim RemAmount As Double = 0
        If txtAdjustedAmt.Text = "" Then txtAdjustedAmt.Text = 0
        RemAmount = Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)
        If Flag = 1 Then
            Balance = Val(Grid.Item(5, cRow).Value) 'Bal
        Else
            Balance = Val(Grid.Item(5, cRow).Value) + Val(Grid.Item(4, cRow).Value) 'Bal + AlreadyPaid
        End If
        ActualAmount = Val(Grid.Item(3, cRow).Value)
        CurrentAmount = Val(Grid.Item(6, cRow).Value)
        If CurrentAmount > Balance Then
            MsgBox("Current Amount is Greater Than Bill Balance")
            Grid.Item(6, cRow).Value = 0
            Grid.CurrentCell = Grid.Item(6, cRow)
        ElseIf CurrentAmount = 0 Then
            ' For example, with amount 1000 and 900 already adjusted, the remaining amount is 100.
            ' A bill balance of 300 then fills 100 and leaves 200 in column 9. With a balance of
            ' 80, it fills 80 and leaves 0.
            If RemAmount > Balance Then
                Grid.Item(6, cRow).Value = Balance
            Else
                Grid.Item(6, cRow).Value = RemAmount
            End If
        ElseIf Balance > RemAmount And CurrentAmount = 0 Then
            Grid.Item(6, cRow).Value = RemAmount
        End If
        Grid.Item(9, cRow).Value = Val(Grid.Item(5, cRow).Value) - (Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value))

    End Sub

    ''' <summary>
    ''' Starts a new voucher: mode 1, cleared fields and grid, the next number from GetVchrNo, and
    ''' today's date. Shared party filters and BillLedger are reset as they are at load.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        BillLedger = False
        PartyType = ""
        FilterCode = ""
        Flag = 1
        Call Clear()
        Grid.Rows.Clear()
        Call GetVchrNo()
        ' Setting the picker fires its ValueChanged handler, which already formats the text. The
        ' next line writes the same dd/MM/yyyy value.
        Me.dtpVoucherDate.Value = Date.Now
        Me.txtVoucherDate.Text = String.Format("{0:dd/MM/yyyy}", Me.dtpVoucherDate.Value.Date)
        txtVoucherNo.Focus()
    End Sub
    Private Sub cmdAdd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdAdd.KeyPress
        If e.KeyChar = (Chr(Keys.Escape)) Then Me.Close()
    End Sub

    ''' <summary>
    ''' Deleting needs the VouDele right, a loaded or saved voucher (mode 2 or 3), and a UserStatus
    ''' of Administrator or Organiser. Afterwards the form starts a new voucher or, if it was opened
    ''' from a ledger, closes.
    ''' </summary>
    Private Sub cmdDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If CanDelete <> "Y" Then
            MsgBox("You do not have the rights to delete. Call Administrator")
            Exit Sub
        End If

        Try
            If Flag = 2 Or Flag = 3 Then
                If UserStatus = "Administrator" Or UserStatus = "Organiser" Then
                    If Me.txtVoucherNo.Text <> "" Then
                        Call DeleteData()
                    End If
                    If xBillLedger = False Then
                        Call cmdAdd_Click(sender, e)
                    Else
                        xBillLedger = False
                        Me.Close()
                    End If
                Else
                    MsgBox("You Can't Delete Bill ! You Are Not Administrator.", MsgBoxStyle.OkOnly)
                End If
            End If
        Catch myError As Exception
            MessageBox.Show(myError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to mode 2 and unlocks the grid that ShowBill made read-only, so amounts can be
    ''' changed and saved over the stored voucher.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        Grid.ReadOnly = False
        Me.txtLCode.Focus()
    End Sub
    ''' <summary>
    ''' Mode 3 means this voucher was already committed, so saving again is refused. Otherwise
    ''' CheckDataEntry must leave SaveFlag at "YES" before SaveData runs. A form opened from a
    ''' ledger is then closed, and printing is called.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Flag = 3 Then
            MsgBox("This Voucher is already been saved.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Try
            SaveFlag = "YES"
            Call CheckDataEntry()
            If SaveFlag = "YES" Then
                Call SaveData()
            Else
                MsgBox("Nothing to Save Here", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If xBillLedger = True Then
                xBillLedger = False
                Me.Close()
            End If
            cmdPrint_Click(sender, e)
        Catch myerror As Exception
            MessageBox.Show(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs every check even after one fails, so several messages can appear. It then recomputes
    ''' the totals, trims the narration to 200 characters, and copies the tax code through TaxValue
    ''' for SaveData. Any exception counts as a failed check.
    ''' </summary>
    Private Sub CheckDataEntry()
        Try
            If Me.txtVoucherNo.Text = "" Then SaveFlag = "NO"
            If Me.txtLCode.Text = "" Then SaveFlag = "NO"

            If Me.txtAmount.Text = "" Then
                SaveFlag = "NO"
            Else
                If IsNumeric(Me.txtAmount.Text) Then
                Else
                    MsgBox("Amount is Not in Correct Format")
                    SaveFlag = "NO"
                End If
            End If
            ' Only the exact text "0" is rejected here; other spellings of zero pass this test.
            If Me.txtAmount.Text = "0" Then SaveFlag = "NO"

            If Me.txtVoucherDate.Text = "" Then SaveFlag = "NO"
            ' A date shorter than dd/MM/yyyy (10 characters) is refused. The financial-year range
            ' is checked on the picker value, not on the text.
            If Me.txtVoucherDate.Text.Length < 10 Then SaveFlag = "NO"

            'Voucher Date check
            '*****************
            If DateValue(dtpVoucherDate.Value) < FinStart Or DateValue(dtpVoucherDate.Value) > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                SaveFlag = "NO"
            End If

            ' PartyValue runs again so that a party code edited after entry is still checked, and
            ' it sets SaveFlag to "NO" if the code is unknown.
            Call PartyValue()
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * from Tax_Mas Where Tax_name=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Tax_name", cboTaxType.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
            Else
                MsgBox("Tax Name is Not Available")
                SaveFlag = "NO"
            End If
            Call AmountAdjustment()

            If txtNarration.Text.Length > 200 Then txtNarration.Text = txtNarration.Text.Substring(0, 200)
            Call TaxValue()
        Catch Ex As Exception
            SaveFlag = "NO"
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Writes the whole voucher in one transaction. An edit first logs the change and removes the
    ''' old ledger rows and bill tags. A new voucher first advances the counter and builds its
    ''' control number. Then the Consolidate_Trn row is inserted or updated, two balancing
    ''' Ledger_Trn rows are added, and the bill tags are added. After the commit, ledger balances
    ''' are corrected for each party.
    ''' </summary>
    Private Sub SaveData()
        Dim AlreadyPaid As Double
        Dim xTable As String = ""
        Dim TotalAmt As Double
        Dim BillCno As String
        Dim BillDate As String
        Dim Amount As String
        Dim i As Integer

        ' Dates are written into SQL text as MM/dd/yyyy, while the screen shows dd/MM/yyyy.
        VoucherDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        CurrDate = Format(DateTime.Now, "MM/dd/yyyy")

        txtNarration.Text = Replace(txtNarration.Text, "'", "")
        ' A new voucher reads the counter again just before saving, so the number saved follows
        ' the latest stored one, even if the number shown at Add has changed.
        If Flag = 1 Then
            Call GetVchrNo()
        End If

        xTagedAmount = Val(txtAmount.Text) - Val(txtAdjustedAmt.Text)
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        ' CurrCmd is tied to this connection and transaction, so every SetCommand call below runs
        ' inside the same transaction until the commit or rollback.
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        CurrCmd.Parameters.Clear()
        Dim Bal As Double
        ' New vouchers are always stored as authorised. Edits are stored as unauthorised when
        ' ReqAutho is "Y".
        Dim AuthorisedYN As String = "Y"
        If Flag = 2 Then
            If ReqAutho = "Y" Then
                AuthorisedYN = "N"
            Else
                AuthorisedYN = "Y"
            End If
        End If
        Try
            ' The edit path removes the voucher's previous effects so they can be written again
            ' below. It logs the old and new amounts, removes the ledger rows after correcting
            ' each party's balance, and saves each tag in DelGrid before removing the tags. It
            ' then takes each saved tag back off its bill's Cn_Amtpay.
            If Flag = 2 Then
                Dim Vamt As Double
                Dim Cno As String
                Dim myModifyDate As String = String.Format("{0:MM/dd/yyyy}", DateTime.Today)
                Dim myModifyTime As String = System.DateTime.Now.TimeOfDay.ToString()
                ' TimeOfDay.ToString starts with hh:mm, so its first five characters give a time
                ' such as 14:05.
                Dim MTime As String = myModifyTime.Substring(0, 5)
                SetCommand("INSERT INTO ModifyCons (Cno,Vtype,VDate,VchrNo,OldAmount,NewAmount,Modification_Date,Modification_Time,Modified_By) " & "VALUES (?,'" & cVtype & "','" & VoucherDate & "',?,?,?,'" & myModifyDate & "','" & MTime & "','" & UserName & "')", txtControlNo.Text, txtVoucherNo.Text, xOldVAmt, txtAmount.Text)
                CurrCmd.ExecuteNonQuery()
                'Delete the Ledger_Trn as well as the TagBills_Trn entries
                SetCommand("Select * FROM Ledger_Trn WHERE Cno=? ", txtControlNo.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    Dim myParty As String
                    While CurrDr.Read
                        myParty = CurrDr!Pr_Code
                        Call CorrectLedgerBalance(myParty)
                    End While
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    SetCommand("Delete FROM Ledger_Trn WHERE Cno=? ", txtControlNo.Text)
                    CurrCmd.ExecuteNonQuery()
                Else
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                End If

                DelGrid.Rows.Clear()
                Dim r As Integer = 0
                SetCommand("Select * FROM TagBills_Trn WHERE Cno=? ", txtControlNo.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    Dim MyCno As String
                    While CurrDr.Read
                        MyCno = CurrDr!Tag_BillCno.ToString
                        ' Tag_Amount was stored as amount plus discount, so subtracting it
                        ' reverses exactly what the tagging loop below adds to Cn_Amtpay.
                        Amount = Val(CurrDr!Tag_Amount.ToString)
                        DelGrid.Rows.Add()
                        DelGrid.Item(0, r).Value = MyCno
                        DelGrid.Item(1, r).Value = Amount
                        r = r + 1
                    End While
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    SetCommand("Delete FROM TagBills_Trn WHERE Cno=? ", txtControlNo.Text)
                    CurrCmd.ExecuteNonQuery()
                Else
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                End If
                Dim j As Integer
                For j = 0 To DelGrid.Rows.Count - 2
                    Cno = DelGrid.Item(0, j).Value
                    Vamt = Val(DelGrid.Item(1, j).Value)
                    'TagAmt Are Deduct
                    SetCommand("Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]-'" & Vamt & "' Where Cno=?", Cno)
                    CurrCmd.ExecuteNonQuery()
                Next
            End If
            If Flag = 1 Then
                'Update the Ledger No.
                '**********************
                If cVtype = "CREDIT NOTE" Then
                    ' The ParamFile counter is updated inside the transaction, so a failed save
                    ' leaves the counter unchanged.
                    SetCommand("Update ParamFile Set CREDITNOTE_A_NO =? WHERE Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "'", txtVoucherNo.Text)
                    CurrCmd.ExecuteNonQuery()
                ElseIf cVtype = "DEBIT NOTE" Then
                    SetCommand("Update ParamFile Set DEBITNOTE_A_NO=? WHERE Company_Code='" & CompCode & "' And Financial_Year='" & FinYear & "'", txtVoucherNo.Text)
                    CurrCmd.ExecuteNonQuery()
                End If
                txtVoucherNo.Text = Microsoft.VisualBasic.Right$("000000" & Trim((txtVoucherNo.Text)), 6)
                ' The control number joins the year, party code and padded voucher number. For
                ' example, FinYear A1, party P001 and number 000042 give A1P001000042. An edit
                ' keeps the loaded control number, even if the party has changed.
                txtControlNo.Text = FinYear & txtLCode.Text & txtVoucherNo.Text
            End If

            '**********************
            'Save Into Consolidate
            '**********************
            xTable = "Consolidate Trn"
            ' An existing row with this control number and year is updated in place, and this also
            ' sets Cn_Canc back to 'N'. Otherwise a new row is inserted. CN_AMTPAY stores the
            ' adjusted total. New credit notes are inserted with CN_DBCR 'DR' and suffix SRA; new
            ' debit notes with 'CR' and PRA.
            SetCommand("Select * from Consolidate_trn Where Cno=?  And Fin_Yr='" & FinYear & "'", txtControlNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Close()
                If cVtype = "CREDIT NOTE" Then
                    SetCommand("Update Consolidate_Trn Set COMPANY_CODE='" & CompCode & "',CDT='" & CurrDate & "',FIN_YR='" & FinYear & "',Vtype='" & cVtype & "',PR_CODE=?,VCHRDT='" & VoucherDate & "',CN_FORM=?,CN_NET=?,Cn_Canc='N',CN_AMTPAY='" & Val(Me.txtAdjustedAmt.Text) & "',CN_NARR=?,AuthorisedYN='" & AuthorisedYN & "',Invoice_Type='" & cInvType & "',Bill_Sufix='SRA',Bill_Series='SRA',Cn_CashRcv='N',Cn_ClConv='N' Where Cno=? And Vchrno=? And Fin_Yr='" & FinYear & "'", txtLCode.Text, Me.txtTaxCode.Text, Me.txtAmount.Text, txtNarration.Text, txtControlNo.Text, txtVoucherNo.Text)
                    CurrCmd.ExecuteNonQuery()
                Else
                    SetCommand("Update Consolidate_Trn Set COMPANY_CODE='" & CompCode & "',CDT='" & CurrDate & "',FIN_YR='" & FinYear & "',Vtype='" & cVtype & "',PR_CODE=?,VCHRDT='" & VoucherDate & "',CN_FORM=?,CN_NET=?,Cn_Canc='N',CN_AMTPAY='" & Val(Me.txtAdjustedAmt.Text) & "',CN_NARR=?,AuthorisedYN='" & AuthorisedYN & "',Invoice_Type='" & cInvType & "',Bill_Sufix='PRA',Bill_Series='PRA',Cn_CashRcv='N',Cn_ClConv='N' Where Cno=? And Vchrno=? And Fin_Yr='" & FinYear & "'", txtLCode.Text, Me.txtTaxCode.Text, Me.txtAmount.Text, txtNarration.Text, txtControlNo.Text, txtVoucherNo.Text)
                    CurrCmd.ExecuteNonQuery()
                End If
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
                If cVtype = "CREDIT NOTE" Then
                    SetCommand("insert Into Consolidate_Trn (COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,User_Id,AuthorisedYN,Invoice_Type,Bill_Sufix,Bill_Series,Cn_CashRcv,Cn_ClConv) " & _
                    "Values ('" & CompCode & "', ?, '" & CurrDate & "', '" & FinYear & "', '" & cVtype & "', ?, ?, '" & VoucherDate & "', ?, ?, 'DR','N', '" & Val(Me.txtAdjustedAmt.Text) & "', ?,'" & UserName & "','" & AuthorisedYN & "','" & cInvType & "','SRA','SRA','N','N')", txtControlNo.Text, txtLCode.Text, txtVoucherNo.Text, Me.txtTaxCode.Text, Me.txtAmount.Text, Me.txtNarration.Text)
                    CurrCmd.ExecuteNonQuery()
                ElseIf cVtype = "DEBIT NOTE" Then
                    SetCommand("insert Into Consolidate_Trn (COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_FORM,CN_NET,CN_DBCR,CN_CANC,CN_AMTPAY,CN_NARR,User_Id,AuthorisedYN,Invoice_Type,Bill_Sufix,Bill_Series,Cn_CashRcv,Cn_ClConv) " & _
                    "Values ('" & CompCode & "', ?, '" & CurrDate & "', '" & FinYear & "', '" & cVtype & "', ?, ?, '" & VoucherDate & "', ?, ?, 'CR','N', '" & Val(Me.txtAdjustedAmt.Text) & "', ?,'" & UserName & "','" & AuthorisedYN & "','" & cInvType & "','PRA','PRA','N','N')", txtControlNo.Text, txtLCode.Text, txtVoucherNo.Text, Me.txtTaxCode.Text, Me.txtAmount.Text, Me.txtNarration.Text)
                    CurrCmd.ExecuteNonQuery()
                End If
            End If

            '**********************
            'Save Into Ledger_Trn 
            '**********************
            xTable = "Ledger Balances"
            Dim TaxableAmount As Double = Val(Me.txtAmount.Text)
            ' The tax account is the party whose name equals the selected tax type. Its code
            ' replaces the Tax_Mas code in txtTaxCode so that the ledger rows post to it. If no
            ' such party exists, the Tax_Mas code stays.
            SetCommand("Select * FROM Party_Detail WHERE Pr_Name=?", Me.cboTaxType.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                Me.txtTaxCode.Text = CurrDr!Pr_Code
                Me.txtTaxName.Text = CurrDr!Pr_Name
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
            End If
            ' GroupCode keeps its earlier value when the account is not in Party_Mas.
            SetCommand("Select Grp_Code FROM Party_Mas Where Pr_Code=?", Me.txtTaxCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                GroupCode = CurrDr!Grp_Code
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
            End If
            ' Tax account row: a credit note debits it (LD_AMTDR, Sr_No 1) and a debit note
            ' credits it (LD_AMTCR, Sr_No 2), with the party code in LD_FROM. MainLedger and
            ' Pr_Cbal take the values GotPaPa leaves in PaPaLedger and PartyCBAL.
            If cVtype = "CREDIT NOTE" Then
                Call GotPaPa(Me.txtTaxCode.Text)
                SetCommand("insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR," & _
                "LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_BANKDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Invoice_Type,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVtype & "', ?, ?, ?, '" & VoucherDate & "', '" & TaxableAmount.ToString & "', '" & "0" & "', ?, ?, '" & FinYear & "','" & "-" & "','" & "-" & "','" & VoucherDate & "','" & VoucherDate & "','" & "-" & "','" & VoucherDate & "','" & "0" & "','" & "0" & "','" & VoucherDate & "','" & "N" & "','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'" & cInvType & "','" & "1" & "','" & UserName & "','" & "STAG" & "')", txtControlNo.Text, GroupCode, txtTaxCode.Text, txtVoucherNo.Text, txtLCode.Text, Replace(txtNarration.Text, "'", ""))
                CurrCmd.ExecuteNonQuery()
            ElseIf cVtype = "DEBIT NOTE" Then
                Call GotPaPa(Me.txtTaxCode.Text)
                SetCommand("insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR," & _
                "LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_BANKDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Invoice_Type,Sr_No,User_Id,Entry_type) Values ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVtype & "', ?, ?, ?, '" & VoucherDate & "', '" & "0" & "', '" & TaxableAmount.ToString & "', ?, ?, '" & FinYear & "','" & "-" & "','" & "-" & "','" & VoucherDate & "','" & VoucherDate & "','" & "-" & "','" & VoucherDate & "','" & "0" & "','" & "0" & "','" & VoucherDate & "','" & "N" & "','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'" & cInvType & "','" & "2" & "','" & UserName & "','" & "STAG" & "')", txtControlNo.Text, GroupCode, txtTaxCode.Text, txtVoucherNo.Text, txtLCode.Text, Replace(txtNarration.Text, "'", ""))
                CurrCmd.ExecuteNonQuery()
            End If

            ' Party row: the opposite side for the same amount, with the tax account in LD_FROM,
            ' so the two rows balance. For example, a credit note of 1000 posts the tax account Dr
            ' 1000 and the party Cr 1000.
            SetCommand("Select Grp_Code FROM Party_Mas Where Pr_Code=?", Me.txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                GroupCode = CurrDr!Grp_Code
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
            End If
            If cVtype = "CREDIT NOTE" Then
                Call GotPaPa(Me.txtLCode.Text)
                SetCommand("insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR," & _
                "LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_BANKDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Invoice_Type,User_Id,Entry_type) Values ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVtype & "', ?, ?, ?, '" & VoucherDate & "', '" & "0" & "', '" & TaxableAmount.ToString & "', ?, ?, '" & FinYear & "','" & "-" & "','" & "-" & "','" & VoucherDate & "','" & VoucherDate & "','" & "-" & "','" & VoucherDate & "','" & "0" & "','" & "0" & "','" & VoucherDate & "','" & "N" & "','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'" & cInvType & "','" & UserName & "','" & "STAG" & "')", txtControlNo.Text, GroupCode, txtLCode.Text, txtVoucherNo.Text, txtTaxCode.Text, txtNarration.Text)
                CurrCmd.ExecuteNonQuery()
            ElseIf cVtype = "DEBIT NOTE" Then
                Call GotPaPa(Me.txtLCode.Text)
                SetCommand("insert Into Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR," & _
                 "LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_BANKDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,MainLedger,Pr_Cbal,Invoice_Type,User_Id,Entry_type) Values ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVtype & "', ?, ?, ?, '" & VoucherDate & "', '" & TaxableAmount.ToString & "', '" & "0" & "', ?, ?, '" & FinYear & "','" & "-" & "','" & "-" & "','" & VoucherDate & "','" & VoucherDate & "','" & "-" & "','" & VoucherDate & "','" & "0" & "','" & "0" & "','" & VoucherDate & "','" & "N" & "','" & PaPaLedger & "'," & Math.Round(PartyCBAL, 2) & ",'" & cInvType & "','" & UserName & "','" & "STAG" & "')", txtControlNo.Text, GroupCode, txtLCode.Text, txtVoucherNo.Text, txtTaxCode.Text, txtNarration.Text)
                CurrCmd.ExecuteNonQuery()
            End If

            '********************************************
            'Tagging as Billwise Bills Exclude Tax
            '*********************************************
            xTable = "Tagging Trn"

            ' Each row with a nonzero amount adds one TagBills_Trn row and raises that bill's
            ' Cn_Amtpay by amount plus discount. For example, 300 plus a discount of 10 stores
            ' TAG_AMOUNT 310 and TAG_DISCOUNT 10, and adds 310 to the bill.
            For i = 0 To Grid.RowCount - 1
                TotalAmt = 0 : CurrAmount = 0 : AlreadyPaid = 0 : Bal = 0
                BillDate = Grid.Item(2, i).Value
                ' The grid date dd/MM/yyyy is rearranged into MM/dd/yyyy by swapping the first two
                ' parts.
                BillDate = Mid(BillDate, 4, 2) & "/" & Mid(BillDate, 1, 2) & "/" & Mid(BillDate, 7, 4)
                TotalAmt = Val(Grid.Item(4, i).Value) 'Alreay Paid + Tagged Amount : Bill Balance at Bill Level
                CurrAmount = Val(Grid.Item(6, i).Value) + Val(Grid.Item(7, i).Value)
                AlreadyPaid = Val(Grid.Item(11, i).Value)
                BillCno = Grid.Item(12, i).Value
                Bal = TotalAmt + CurrAmount - AlreadyPaid 'Balance at Consolidate Level
                If Val(Grid.Item(6, i).Value) <> 0 Then
                    ' Debit-note rows with no invoice type are stored as type "PB".
                    If Grid.Item(0, i).Value = "" And cVtype = "DEBIT NOTE" Then
                        Grid.Item(0, i).Value = "PB"
                    End If
                    SetCommand("insert Into TagBills_Trn(COMPANY_CODE,CNO,VType,Vchrno,VchrDt,PR_CODE,TAG_AMOUNT,TAG_BILLNO,TAG_BILLAMT,TAG_BILLDT,TAG_BILLFinYr,TAG_BILLCNO,TAG_BILLTYPE,SLNO,Tag_BillSufix,Tag_Discount) " & _
                    "Values ('" & CompCode & "', " & "?" & ", " & "'" & cVtype & "'" & ", " & "?" & ", " & "'" & VoucherDate & "'" & ", " & "?" & ", " & Val(Grid.Item(6, i).Value) + Val(Grid.Item(7, i).Value) & ", " & "?" & ", " & Val(Grid.Item(3, i).Value) & ", " & "?" & ", " & "?" & ", " & "?" & ", " & "?" & ", '" & i.ToString & "', ?," & Val(Grid.Item(7, i).Value) & ")", txtControlNo.Text, txtVoucherNo.Text, txtLCode.Text, Convert.ToString(Grid.Item(1, i).Value), BillDate, Convert.ToString(Grid.Item(10, i).Value), Convert.ToString(Grid.Item(12, i).Value), Convert.ToString(Grid.Item(13, i).Value), Convert.ToString(Grid.Item(0, i).Value))
                    CurrCmd.ExecuteNonQuery()

                    SetCommand("Update Consolidate_Trn set [Cn_Amtpay]=[Cn_Amtpay]+'" & Val(Grid.Item(6, i).Value) + Val(Grid.Item(7, i).Value) & "' Where Cno=? ", BillCno)
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            ' Mode 3 is set only after the commit. Ledger balances are then corrected for each
            ' party on the voucher, on a new connection outside the transaction.
            CurrTrans.Commit()
            Flag = 3
            CurrConn.Close()
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT Cno,Pr_Code FROM Ledger_Trn WHERE Cno =? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cno", txtControlNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            While CurrDr.Read
                CorrectLedgerBalance(CurrDr!Pr_Code.ToString)
            End While
            CurrDr.Close()
            MsgBox("Voucher Saved.")
            Me.cmdPrint.Focus()
        Catch ex As Exception
            ' The rollback undoes every write in the transaction. xTable names the stage reached
            ' ("Consolidate Trn", "Ledger Balances" or "Tagging Trn"), and Flag is left unchanged.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message & "  " & xTable)
        End Try
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        '************************
        'Crystal Report
        '************************
        If Flag = 2 Or Flag = 3 Then
            Dim PrName As String = LblPrName.Text
            PrName = UCase(Replace(PrName, "'", ""))
            Dim PrAddress As String = LblAddress.Text
            PrAddress = UCase(Replace(PrAddress, "'", ""))
            If TCn.State = ConnectionState.Closed Then TCn.Open()
            TCmd = New OleDbCommand("Delete from Tempfile", TCn)
            TCmd.ExecuteNonQuery()
            TCmd = New OleDbCommand("Insert Into Tempfile(TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TFLD6,TFLD7,TFLD8,TFLD9,TN1)" & "Values(?,?,?,?,?,?,?,?,?,?,?)", TCn)
            TCmd.Parameters.AddWithValue("@TFLD0", CompName & "")
            TCmd.Parameters.AddWithValue("@TFLD1", CompAddress & "")
            TCmd.Parameters.AddWithValue("@TFLD2", CompDlNo & "")
            TCmd.Parameters.AddWithValue("@TFLD3", CompGstNo & "")
            TCmd.Parameters.AddWithValue("@TFLD4", txtVoucherNo.Text)
            TCmd.Parameters.AddWithValue("@TFLD5", txtVoucherDate.Text)
            TCmd.Parameters.AddWithValue("@TFLD6", PrName & "")
            TCmd.Parameters.AddWithValue("@TFLD7", PrAddress & "")
            TCmd.Parameters.AddWithValue("@TFLD8", cVtype & "")
            TCmd.Parameters.AddWithValue("@TFLD9", txtNarration.Text)
            TCmd.Parameters.AddWithValue("@TN1", txtAmount.Text)
            TCmd.ExecuteNonQuery()
            If cVtype = "CREDIT NOTE" Then
                ReportName = "CREDITNOTEAMOUNT"
            Else
                ReportName = "DEBITNOTEAMOUNT"
            End If

            Dim xReport As New rptViewer
            ' The viewer opens as an MDI child only at a suitable screen resolution. Afterwards
            ' the form starts a new voucher or, if opened from a ledger, closes.
            If ScreenResOK = True Then xReport.MdiParent = MainForm
            xReport.Show()
            If xBillLedger = False Then
                Call cmdAdd_Click(sender, e)
            Else
                xBillLedger = False
                Me.Close()
            End If
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Only the typed fields are cleared; the grid, tax type and mode stay as they were.
        Call Clear()
    End Sub

    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Picks the lowest VchrNo of this note type, filtered only by VType. MoveFields then also
        ' requires the current year and suffix, so a voucher from another year is not shown. In
        ' that case MoveFields finds nothing and focus moves to the party code.
        CurrCmd = New OleDbCommand("SELECT Pr_Code,VchrNo,Cn_Purref FROM Consolidate_Trn WHERE VType= '" & cVtype & "'  ORDER BY VchrNo", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr!VchrNo.ToString
            txtLCode.Text = CurrDr!Pr_Code.ToString
            txtVoucherNo.Text = CurrDr!VchrNo.ToString
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        Call MoveFields()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Same as cmdTop_Click but picks the highest VchrNo through the DESC ordering.
        CurrCmd = New OleDbCommand("SELECT Pr_Code,VchrNo,Cn_Purref FROM Consolidate_Trn WHERE VType= '" & cVtype & "'  ORDER BY [VchrNo]DESC", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr!VchrNo.ToString
            txtLCode.Text = CurrDr!Pr_Code.ToString
            txtVoucherNo.Text = CurrDr!VchrNo.ToString
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        Call MoveFields()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Val drops the padding and MoveFields pads again. For example, "000042" becomes "000041",
        ' and stepping back from "000001" gives "000000".
        txtVoucherNo.Text = Val(txtVoucherNo.Text) - 1
        Call MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = Val(txtVoucherNo.Text) + 1
        Call MoveFields()
    End Sub
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        Dim xRCol As Integer
        Try
            ' Enter in the discount column (7) runs the amount check on the current row. After any
            ' key, the row's discount is zeroed if the adjusted total exceeds the note amount. The
            ' totals and narration are then rebuilt, and the cursor returns to column 7 of that
            ' row.
            If e.KeyCode = Keys.Enter Then
                xRCol = cCol
                Select Case xRCol
                    Case Is = 7
                        Call AmountChecking()
                End Select
            End If
            If Val(txtAdjustedAmt.Text) > Val(txtAmount.Text) Then
                Grid.Item(7, cRow).Value = 0
            End If
            AmountAdjustment()
            Call GenerateNarration()

            Grid.CurrentCell = Grid.Item(7, cRow)
            Me.Grid.Rows(cRow).Cells(7).Selected = True
            Me.Grid.Select()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message)
        End Try
    End Sub
    Private Sub txtNarration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNarration.KeyPress
        If e.KeyChar = Chr(13) Then
            If Flag = 1 And Me.txtNarration.Text <> "" Then
                Clipboard.SetText(txtNarration.Text)
            End If
            Me.cmdSave.Focus()
        End If
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Records the cell just entered. AmountChecking, Grid_KeyDown and Grid_KeyPress act on
        ' this row and column.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    Private Sub Grid_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellLeave
        ' Totals are recomputed whenever any grid cell is left, so the figures follow edits made
        ' without pressing Enter.
        AmountAdjustment()
    End Sub
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If e.KeyChar = Chr(13) Then
            'Adjust Amt 
            If cRow > 0 Then cRow = cRow - 1
            ' An amount entered on a row that has a bill date is checked and capped at zero if the
            ' total then exceeds the note amount. The totals and narration are then refreshed, and
            ' the cursor moves to the next row's amount. Otherwise focus jumps to the narration.
            If cCol = 6 And Grid.Item(2, cRow).Value <> "" Then
                'Amount Re Check For Modifying Amount
                Call AmountChecking()

                If Val(txtAdjustedAmt.Text) > Val(txtAmount.Text) Then
                    Grid.Item(6, cRow).Value = 0
                    Grid.CurrentCell = Grid.Item(6, cRow)
                End If
                AmountAdjustment()
                Call GenerateNarration()
                Grid.CurrentCell = Grid.Item(6, cRow + 1)
            Else
                txtNarration.Focus()
            End If
            Grid.Item(9, cRow).Value = Val(Grid.Item(5, cRow).Value) - (Val(Grid.Item(6, cRow).Value) + Val(Grid.Item(7, cRow).Value))
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.cmdSave.Focus()
        End If
    End Sub
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        ' Tab leaves the grid for the narration box.
        If e.KeyData = Keys.Tab Then
            Me.txtNarration.Focus()
        End If
    End Sub

    Private Sub txtNarration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNarration.Leave
        If txtNarration.Text <> "" Then Clipboard.SetText(txtNarration.Text)
    End Sub

    Private Sub txtVoucherDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVoucherDate.TextChanged
        ' Once ten characters are typed, ConvertDate normalises the text and the picker follows
        ' it. A value that CDate cannot read clears the box.
        If Len(txtVoucherDate.Text) = 10 Then
            Try
                ConvertDate(txtVoucherDate.Text)
                txtVoucherDate.Text = ReturnDate
                dtpVoucherDate.Value = CDate(xValidDate)
            Catch Ex As Exception
                MsgBox("Date not in correct format.")
                txtVoucherDate.Clear()
                txtVoucherDate.Focus()
                Exit Sub
            End Try
        End If
    End Sub

End Class
