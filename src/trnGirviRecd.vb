''' <summary>
''' Girvi (pledge) account opening. A party pledges items and is lent an amount against them. The
''' account is kept in BankAccount_Mas (Trn_Type "GIRVI ACCOUNT"), the voucher "GIRVI RECEIVED" in
''' Consolidate_Trn, the pledged items as received lines in Item_Trn and the amount lent in Ledger_Trn
''' (party debit, cash or bank credit), as trnLoanAcc posts its loan accounts. Opened from a ledger
''' (BillLedger with LedgerCno) it shows that voucher's account.
''' </summary>
Public Class trnGirviRecd

    ''' <summary>
    ''' Form state: 1 while a new account is entered, 2 after an account is shown or Edit is
    ''' pressed, 3 once saved, which blocks another save until Add, Edit or a new lookup resets it.
    ''' </summary>
    Private Flag As Integer
    Private cVType As String
    Private VchrNo As String
    ''' <summary>
    ''' Cno of the voucher shown or being saved; empty for a new account, so the save creates a
    ''' voucher number and Cno only then.
    ''' </summary>
    Private xControlNo As String
    Private vDate As Date
    ''' <summary>
    ''' Ledger credited with the amount lent: the literal CASH code, or the Pr_Code of the chosen
    ''' bank.
    ''' </summary>
    Private BankCd As String
    Private Const AccType As String = "GIRVI ACCOUNT"

    ''' <summary>
    ''' The form always posts vouchers of this type; GetVchrNo numbers within it and every row the
    ''' save writes carries it.
    ''' </summary>
    Private Sub trnGirviRecd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cVType = "GIRVI RECEIVED"

        Call Center_Form()

        ' Opened from a ledger, the form shows the account that voucher opened; BillLedger is
        ' read once and reset, so the next opening starts a new account.
        If BillLedger = True Then
            BillLedger = False
            Call MoveFields(AccountOfVoucher(LedgerCno))
        Else
            Call cmdAdd_Click(sender, e)
        End If
    End Sub

    Public Sub Center_Form()
        Dim Width As Integer
        Dim Height As Integer

        Width = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is cut by 15% so the panel sits a little above the true centre of the
        ' working area.
        Height = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15

        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (Width - Panel1.Width) / 2
        Panel1.Top = (Height - Panel1.Height) / 2
    End Sub

    Private Sub SetParams(ByVal ParamArray Values() As Object)
        ' Parameters are positional "?" markers for OleDb, so Values must come in the same order
        ' as the markers in the SQL.
        CurrCmd.Parameters.Clear()
        For Each Value As Object In Values
            CurrCmd.Parameters.AddWithValue("?", Value)
        Next
    End Sub

    Private Sub ExecuteWith(ByVal SQL As String, ByVal ParamArray Values() As Object)
        CurrCmd.CommandText = SQL
        CurrCmd.CommandType = CommandType.Text
        Call SetParams(Values)
        ' ExecuteWith runs on whatever connection and transaction CurrCmd already holds; inside
        ' the save that is the open transaction.
        CurrCmd.ExecuteNonQuery()
        CurrCmd.Parameters.Clear()
    End Sub

    ''' <summary>Reads a dd/MM/yyyy text box; a text that is no such date gives the picker's date.</summary>
    Private Function TextDate(ByVal Text As String, ByVal Picker As Date) As Date
        Try
            ' Characters 1-2 are the day, 4-5 the month and 7-10 the year; a text of another
            ' length, or one whose parts are not a valid date, makes the Date constructor or CInt
            ' throw and falls through to the picker's value.
            If Len(Text) = 10 Then Return New Date(CInt(Mid(Text, 7, 4)), CInt(Mid(Text, 4, 2)), CInt(Mid(Text, 1, 2)))
        Catch ex As Exception
        End Try
        Return Picker.Date
    End Function

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        ' Both numbers are only proposals shown on screen; the save takes the voucher number again
        ' for a new voucher, just before posting.
        Call GetAccNo()
        Call GetVchrNo()
        xControlNo = ""

        dtpOpenDate.Value = Date.Now.Date
        txtOpenDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        cmdSave.Enabled = True
        txtCsCode.Focus()

        Flag = 1
    End Sub

    Private Sub ClearFields()
        txtAcNo.Clear()
        lblVchrNo.Text = ""
        txtOpenDate.Clear()
        txtCsCode.Clear()
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPhone.Clear()
        ItemGrid.Rows.Clear()
        txtTotPcs.Clear()
        txtTotWeight.Clear()
        txtTotFine.Clear()
        txtTotValue.Clear()
        txtMoneyPaid.Clear()
        txtInttRate.Clear()
        cboRateType.Text = "Monthly"
        txtPeriod.Clear()
        cmbCB.Text = "Cash"
        cboBankName.Text = ""
        txtChqNo.Clear()
        txtRemark.Clear()
    End Sub

    Private Sub GetAccNo()
        Dim x As Integer = 0
        ' The maximum is taken over every row of BankAccount_Mas whatever its Trn_Type, so girvi
        ' accounts share one number series with the other account types kept there.
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("SELECT Max(AccountNo) as id from BankAccount_Mas", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.Read Then x = Val(CurrDr.Item("id").ToString)
            CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetAccNo.")
        End Try
        ' An empty table gives a null maximum, read as 0; so a maximum of 41 gives "000042", and a
        ' failed query gives "000001".
        txtAcNo.Text = Strings.Right("000000" & (x + 1).ToString, 6)
    End Sub

    Private Sub GetVchrNo()
        Dim x As Integer = 0
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' Voucher numbers restart in each financial year: only rows of this voucher type and
            ' FinYear are counted.
            CurrCmd = New OleDb.OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType=? And Fin_Yr=?", CurrConn)
            Call SetParams(cVType, FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.Read Then x = Val(CurrDr.Item("id").ToString)
            CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
        VchrNo = Strings.Right("000000" & (x + 1).ToString, 6)
        lblVchrNo.Text = VchrNo
    End Sub

    ''' <summary>The account number a girvi voucher (its Cno) was posted against.</summary>
    Private Function AccountOfVoucher(ByVal Cno As String) As String
        AccountOfVoucher = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' A voucher's ledger rows all carry the account number, so the first row with a non-empty
        ' AccNo is enough; with none the result is empty and MoveFields reports that no account is
        ' available.
        CurrCmd = New OleDb.OleDbCommand("SELECT AccNo FROM Ledger_Trn WHERE Cno=? And AccNo<>''", CurrConn)
        Call SetParams(Cno & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then AccountOfVoucher = CurrDr.Item("AccNo").ToString
        CurrDr.Close()
    End Function

    ''' <summary>Shows the girvi account with this number, its party, its pledged items and its voucher.</summary>
    Private Sub MoveFields(ByVal AcNo As String)
        Dim Found As Boolean = False
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM BankAccount_Mas WHERE AccountNo=? And Trn_Type=?", CurrConn)
        ' The typed number is padded to six digits, so "42" finds account "000042"; rows of other
        ' account types with the same number are ignored.
        Call SetParams(Strings.Right("000000" & Trim(AcNo), 6), AccType)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then
            Found = True
            Call ClearFields()
            txtAcNo.Text = CurrDr("AccountNo").ToString
            dtpOpenDate.Value = CDate(CurrDr("AccountDate"))
            txtOpenDate.Text = Format(CDate(CurrDr("AccountDate")), "dd/MM/yyyy")
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtMoneyPaid.Text = CurrDr("MoneyPaid").ToString
            txtInttRate.Text = CurrDr("InterestRate").ToString
            If CurrDr("PeriodType").ToString <> "" Then cboRateType.Text = CurrDr("PeriodType").ToString
            txtPeriod.Text = CurrDr("Period").ToString
            txtRemark.Text = CurrDr("Remark").ToString
            txtChqNo.Text = CurrDr("ChqNo").ToString
            ' A stored bank name marks a bank payment and switches the form to Bank mode;
            ' otherwise ClearFields has already set Cash.
            If CurrDr("BankName").ToString <> "" Then
                cmbCB.Text = "Bank"
                cboBankName.Text = CurrDr("BankName").ToString
            End If
            VchrNo = CurrDr("FirstVNo").ToString
            lblVchrNo.Text = VchrNo
        End If
        CurrDr.Close()

        If Not Found Then
            MsgBox("No Girvi Account available.")
            txtAcNo.Focus()
            Exit Sub
        End If

        ' Only the party code is kept in the account, so the name, address and phone are read from
        ' Party_Mas by ShowParty.
        Call ShowParty()

        ' The voucher that opened the account: its Cno is in the account's ledger rows.
        xControlNo = ""
        ' The items are stored under the voucher's Cno, not the account number, so the Cno must be
        ' found first; if no ledger row matches, xControlNo stays empty and the grid stays empty.
        CurrCmd = New OleDb.OleDbCommand("SELECT Cno FROM Ledger_Trn WHERE AccNo=? And VType=?", CurrConn)
        Call SetParams(txtAcNo.Text, cVType)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then xControlNo = CurrDr("Cno").ToString
        CurrDr.Close()

        CurrCmd = New OleDb.OleDbCommand("SELECT Item_Trn.*, Item_Mas.Itm_Name FROM Item_Trn LEFT JOIN Item_Mas ON Item_Trn.Itm_Code = Item_Mas.Itm_Code WHERE Item_Trn.Cno=? ORDER BY Item_Trn.SlNo", CurrConn)
        Call SetParams(xControlNo)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            ' Column 8, the value, is left blank here because CalculateTotals recomputes it, and
            ' the fine weight, from weight, purity and rate.
            ItemGrid.Rows.Add(CurrDr("Itm_Code").ToString, CurrDr("Itm_Name").ToString, CurrDr("Tr_Metal").ToString, CurrDr("Tr_QRec").ToString, _
                              CurrDr("Tr_WRec").ToString, CurrDr("Tr_Purity").ToString, CurrDr("Tr_PureWRec").ToString, CurrDr("Tr_TrdCp").ToString, "", CurrDr("Tr_Remark").ToString)
        Loop
        CurrDr.Close()
        Call CalculateTotals()

        ' A shown account is read only until Edit re-enables Save.
        Flag = 2
        cmdSave.Enabled = False
    End Sub

    ''' <summary>Fills the party's name and address from Party_Mas; False when no such party.</summary>
    Private Function ShowParty() As Boolean
        ShowParty = False
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        Call SetParams(txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then
            ShowParty = True
            ' The code is written back from the table so the box holds exactly the stored code;
            ' the function also serves the save as its check that the party exists.
            txtCsCode.Text = CurrDr("Pr_Code").ToString
            txtCsName.Text = CurrDr("Pr_Name").ToString
            txtCsAddress.Text = CurrDr("Pr_Address").ToString
            txtCsCity.Text = CurrDr("City_Name").ToString
            txtCsPhone.Text = CurrDr("Pr_Phone").ToString
        Else
            txtCsName.Clear()
        End If
        CurrDr.Close()
    End Function

    Private Sub txtAcNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAcNo.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty number opens the account list; the chosen account comes back in ccCode.
            If txtAcNo.Text = "" Then
                ProcedureName = "ACHELP"
                Using frmHelp As New SelectHelp
                    frmHelp.ShowDialog()
                End Using
                ProcedureName = ""
                ' If the list is closed without a choice, ccCode is whatever it last held.
                txtAcNo.Text = ccCode
            End If
            If txtAcNo.Text <> "" Then Call MoveFields(txtAcNo.Text)
        End If
    End Sub

    Private Sub txtOpenDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOpenDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate leaves its results in the shared ReturnDate and xValidDate, which are
            ' read straight after the call.
            Call ConvertDate(txtOpenDate.Text)
            txtOpenDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpOpenDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtOpenDate.Focus()
                Exit Sub
            End If
            txtCsCode.Focus()
        End If
    End Sub

    Private Sub dtpOpenDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOpenDate.ValueChanged
        txtOpenDate.Text = Format(dtpOpenDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty code opens the party help; the chosen code comes back in LCode.
            If txtCsCode.Text = "" Then
                FilterCode = ""
                ProcedureName = "PHELP"
                Using frmMasParty As New masParty
                    frmMasParty.ShowDialog()
                End Using
                ProcedureName = ""
                FilterCode = ""
                txtCsCode.Text = LCode
            End If
            ' An unknown code keeps the focus on the code box, so the grid is reached only with a
            ' valid party.
            If ShowParty() Then
                ItemGrid.Focus()
            Else
                MsgBox("No Customer available.")
                txtCsCode.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' An item code brings the item's name and metal from Item_Mas; weight, purity and rate give the
    ''' line's fine weight and value.
    ''' </summary>
    Private Sub ItemGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemGrid.CellEndEdit
        Try
            ' Only an edit of column 0 with a code looks up Item_Mas; any other edit just
            ' recalculates the line and the totals.
            If e.ColumnIndex = 0 And ItemGrid.Item(0, e.RowIndex).Value & "" <> "" Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDb.OleDbCommand("Select * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
                Call SetParams(ItemGrid.Item(0, e.RowIndex).Value.ToString)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.Read Then
                    ItemGrid.Item(1, e.RowIndex).Value = CurrDr("Itm_Name").ToString
                    ' The metal decides the rate unit in RatePer, so a wrong or missing item
                    ' leaves column 2 as it was and the value is worked at a unit of 1.
                    ItemGrid.Item(2, e.RowIndex).Value = CurrDr("Metal_Name").ToString
                Else
                    MsgBox("No Item available.")
                End If
                CurrDr.Close()
            End If
            Call CalculateTotals()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>Gold rates are per 10 g and silver rates per 1000 g (as DailyRatesMas keeps them).</summary>
    Private Function RatePer(ByVal Metal As String) As Double
        ' Any other metal, or an empty one, returns 1 so the rate is taken per unit of weight; the
        ' comparison ignores case.
        If UCase(Metal) = "GOLD" Then Return 10
        If UCase(Metal) = "SILVER" Then Return 1000
        Return 1
    End Function

    ''' <summary>
    ''' Works out each line's fine weight (weight × purity %, the weight itself when no purity is
    ''' given) and value (fine weight × rate), and the totals of pieces, weight, fine weight and value.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim TotPcs, TotWt, TotFine, TotValue, Wt, Purity, Fine, Rate, Value As Double
        ' Grid columns used: 0 code, 1 name, 2 metal, 3 pieces, 4 weight, 5 purity %, 6 fine
        ' weight, 7 rate, 8 value, 9 remark.
        For i As Integer = 0 To ItemGrid.Rows.Count - 1
            If ItemGrid.Rows(i).IsNewRow Then Continue For
            Wt = Val(ItemGrid.Item(4, i).Value & "")
            Purity = Val(ItemGrid.Item(5, i).Value & "")
            Rate = Val(ItemGrid.Item(7, i).Value & "")
            ' Example: gold 12.5 g at purity 91.6 gives a fine weight of 11.45 g, and at a rate of
            ' 50000 per 10 g a value of 11.45 × 50000 / 10 = 57250.00; silver 100 g with no purity
            ' stays 100 g and at 70000 per 1000 g is worth 7000.00.
            If Purity > 0 Then
                Fine = Math.Round(Wt * Purity / 100, 3)
            Else
                Fine = Wt
            End If
            Value = Math.Round(Fine * Rate / RatePer(ItemGrid.Item(2, i).Value & ""), 2)
            ItemGrid.Item(6, i).Value = Fine
            ItemGrid.Item(8, i).Value = Value
            ' Pieces are summed from column 3 but play no part in the value; blank or non-numeric
            ' cells count as 0 through Val.
            TotPcs = TotPcs + Val(ItemGrid.Item(3, i).Value & "")
            TotWt = TotWt + Wt
            TotFine = TotFine + Fine
            TotValue = TotValue + Value
        Next
        txtTotPcs.Text = TotPcs
        txtTotWeight.Text = Math.Round(TotWt, 3)
        txtTotFine.Text = Math.Round(TotFine, 3)
        txtTotValue.Text = Math.Round(TotValue, 2)
    End Sub

    Private Sub cmbCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCB.SelectedIndexChanged, cmbCB.TextChanged
        ' Both events are handled so that typing "Bank" and ClearFields setting "Cash" also show
        ' or hide the bank group.
        GrpBank.Visible = (cmbCB.Text = "Bank")
    End Sub

    Private Sub cboBankName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBankName.GotFocus
        ' The list is rebuilt each time the box gets focus, so it is cleared first to keep names
        ' from appearing twice; it lists the Pr_Name of each Party_Detail row in the fixed group
        ' code.
        cboBankName.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Detail WHERE Grp_Code='002'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            cboBankName.Items.Add(CurrDr("Pr_Name"))
        Loop
        CurrDr.Close()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Edit applies only to a voucher that has been shown or saved, since a new account has no
        ' Cno yet.
        If xControlNo = "" Then Exit Sub
        Flag = 2
        cmdSave.Enabled = True
    End Sub

    ''' <summary>The group of a ledger, read inside the save's transaction.</summary>
    Private Function LedgerGroup(ByVal Code As String) As String
        ' CurrCmd holds the save's transaction at this point, so the read sees the transaction's
        ' state; this function must therefore be called only inside cmdSave_Click. An unknown code
        ' gives an empty group.
        CurrCmd.CommandText = "SELECT Grp_Code FROM Party_Mas WHERE Pr_Code=?"
        Call SetParams(Code)
        Dim v As Object = CurrCmd.ExecuteScalar()
        CurrCmd.Parameters.Clear()
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return v.ToString
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        ' Checks first that the party exists and that the amount lent is positive; nothing is
        ' written until both pass.
        If Not ShowParty() Then
            MsgBox("No Customer available.")
            txtCsCode.Focus()
            Exit Sub
        End If
        If Val(txtMoneyPaid.Text) <= 0 Then
            MsgBox("Please enter the amount lent.")
            txtMoneyPaid.Focus()
            Exit Sub
        End If
        ' The totals are recomputed so that the stored weight, pieces and value match the grid
        ' even if the last cell edit did not end.
        Call CalculateTotals()

        vDate = TextDate(txtOpenDate.Text, dtpOpenDate.Value)
        BankCd = "CASH"
        If cmbCB.Text = "Bank" Then
            BankCd = ""
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' The bank is found by its name in Party_Mas; a name typed but not found leaves BankCd
            ' empty and stops the save.
            CurrCmd = New OleDb.OleDbCommand("Select * from Party_Mas Where Pr_Name=?", CurrConn)
            Call SetParams(cboBankName.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.Read Then BankCd = CurrDr("Pr_Code").ToString
            CurrDr.Close()
            If BankCd = "" Then
                MsgBox("Please select the bank.")
                cboBankName.Focus()
                Exit Sub
            End If
        End If

        If xControlNo = "" Then
            Call GetVchrNo()
            ' The Cno joins company, financial year and voucher number with a fixed suffix, which
            ' separates these vouchers from other voucher types that have the same number.
            xControlNo = Trim(CompCode) & Trim(FinYear) & Trim(VchrNo) & "GIRVIRECD"
        End If
        If txtAcNo.Text = "" Then Call GetAccNo()
        ' An account number typed without its leading zeros is padded so the lookups and inserts
        ' below use the six-digit form.
        txtAcNo.Text = Strings.Right("000000" & Trim(txtAcNo.Text), 6)

        Dim Ledgers As New List(Of String)
        Dim Narr As String = "GIRVI LOAN PAID AGAINST ACCOUNT NO " & txtAcNo.Text
        If cmbCB.Text = "Bank" Then Narr = "CHEQUE NO : " & txtChqNo.Text & " OF RUPEES " & txtMoneyPaid.Text & " PAID AGAINST GIRVI ACCOUNT NO " & txtAcNo.Text
        Dim Amt As Double = Val(txtMoneyPaid.Text)
        Dim Found As Boolean

        ' The shared connection is reopened before the transaction so that no earlier reader or
        ' command is left on it; every command below is built on CurrTrans.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd = New OleDb.OleDbCommand("", CurrConn, CurrTrans)

        Try
            ' An edited voucher loses its old rows first; its old ledgers are corrected as well.
            CurrCmd.CommandText = "SELECT Pr_Code FROM Ledger_Trn WHERE Cno=?"
            Call SetParams(xControlNo)
            CurrDr = CurrCmd.ExecuteReader
            Do While CurrDr.Read
                Ledgers.Add(CurrDr("Pr_Code").ToString)
            Loop
            CurrDr.Close()
            ' Ledger and item rows are deleted and inserted again rather than updated, so a line
            ' removed from the grid disappears from the voucher; for a new voucher the deletes
            ' match nothing.
            Call ExecuteWith("DELETE FROM Ledger_Trn WHERE Cno=?", xControlNo)
            Call ExecuteWith("DELETE FROM Item_Trn WHERE Cno=?", xControlNo)

            ' The account
            CurrCmd.CommandText = "SELECT AccountNo FROM BankAccount_Mas WHERE AccountNo=? And Trn_Type=?"
            Call SetParams(txtAcNo.Text, AccType)
            CurrDr = CurrCmd.ExecuteReader
            Found = CurrDr.HasRows
            CurrDr.Close()
            ' The account row is updated in place when it exists, which keeps its Status as it is;
            ' only a new row gets Status OPEN.
            If Found Then
                Call ExecuteWith("UPDATE BankAccount_Mas SET AccountDate=?,Pr_Code=?,MoneyPaid=?,NoOfPcs=?,Weight=?,ValueOfMetal=?,InterestRate=?,Period=?,PeriodType=?,FirstVNo=?,ChqNo=?,BankName=?,Remark=?,Company_Code=? WHERE AccountNo=? And Trn_Type=?", _
                                 vDate, txtCsCode.Text, Amt, Val(txtTotPcs.Text), Val(txtTotWeight.Text), Val(txtTotValue.Text), Val(txtInttRate.Text), Val(txtPeriod.Text), cboRateType.Text, VchrNo, _
                                 txtChqNo.Text, IIf(cmbCB.Text = "Bank", cboBankName.Text, ""), txtRemark.Text, CompCode, txtAcNo.Text, AccType)
            Else
                Call ExecuteWith("INSERT INTO BankAccount_Mas (AccountNo,AccountDate,Pr_Code,MoneyPaid,NoOfPcs,Weight,ValueOfMetal,InterestRate,Period,PeriodType,Status,FirstVNo,Trn_Type,ChqNo,BankName,Remark,Company_Code) VALUES (?,?,?,?,?,?,?,?,?,?,'OPEN',?,?,?,?,?,?)", _
                                 txtAcNo.Text, vDate, txtCsCode.Text, Amt, Val(txtTotPcs.Text), Val(txtTotWeight.Text), Val(txtTotValue.Text), Val(txtInttRate.Text), Val(txtPeriod.Text), cboRateType.Text, VchrNo, AccType, _
                                 txtChqNo.Text, IIf(cmbCB.Text = "Bank", cboBankName.Text, ""), txtRemark.Text, CompCode)
            End If

            ' The voucher
            CurrCmd.CommandText = "SELECT Cno FROM Consolidate_Trn WHERE Cno=?"
            Call SetParams(xControlNo)
            CurrDr = CurrCmd.ExecuteReader
            Found = CurrDr.HasRows
            CurrDr.Close()
            If Found Then
                ' Cn_Gross takes the metal value of the pledge and Cn_Net the amount lent; the
                ' remark goes into Cn_Narr, and Cdt is always the current day, even on an edit.
                Call ExecuteWith("UPDATE Consolidate_Trn SET Cdt=?,VType=?,VchrNo=?,VchrDt=?,Fin_Yr=?,Pr_Code=?,Cn_Gross=?,Cn_Net=?,Cn_Paymd=?,Cn_ChqNo=?,Cn_Narr=?,Cn_Canc='N',Company_Code=? WHERE Cno=?", _
                                 Date.Now.Date, cVType, VchrNo, vDate, FinYear, txtCsCode.Text, Val(txtTotValue.Text), Amt, cmbCB.Text, txtChqNo.Text, txtRemark.Text, CompCode, xControlNo)
            Else
                Call ExecuteWith("INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Gross,Cn_Net,Cn_Paymd,Cn_ChqNo,Cn_Narr,Cn_Canc,Company_Code) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,'N',?)", _
                                 xControlNo, Date.Now.Date, cVType, VchrNo, vDate, FinYear, txtCsCode.Text, Val(txtTotValue.Text), Amt, cmbCB.Text, txtChqNo.Text, txtRemark.Text, CompCode)
            End If

            ' The pledged items, received
            Dim SlNo As Integer = 0
            For i As Integer = 0 To ItemGrid.Rows.Count - 1
                If ItemGrid.Rows(i).IsNewRow Then Continue For
                ' Rows without an item code are skipped, and SlNo counts only the lines written,
                ' so the serial numbers run 1, 2, 3 with no gaps.
                If ItemGrid.Item(0, i).Value & "" = "" Then Continue For
                SlNo = SlNo + 1
                Dim Metal As String = ItemGrid.Item(2, i).Value & ""
                ' Issue quantities are written as zero because a pledge only receives items;
                ' Tr_RatePer stores the unit the rate was given in.
                Call ExecuteWith("INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_Metal,Tr_QRec,Tr_WRec,Tr_Purity,Tr_PureWRec,Tr_TrdCp,Tr_RatePer,Tr_Remark,Tr_QIss,Tr_WIss,Tr_PureWIss,Tr_Canc,SlNo,SrlNo) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,0,0,'N',?,?)", _
                                 CompCode, xControlNo, Date.Now.Date, cVType, txtCsCode.Text, VchrNo, vDate, ItemGrid.Item(0, i).Value.ToString, Metal, _
                                 Val(ItemGrid.Item(3, i).Value & ""), Val(ItemGrid.Item(4, i).Value & ""), Val(ItemGrid.Item(5, i).Value & ""), Val(ItemGrid.Item(6, i).Value & ""), _
                                 Val(ItemGrid.Item(7, i).Value & ""), RatePer(Metal), ItemGrid.Item(9, i).Value & "", SlNo, SlNo)
            Next

            ' The amount lent: the party is debited, cash or the bank credited.
            Call ExecuteWith("INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Fin_Yr,Ld_ChqNo) VALUES (?,?,?,?,?,?,?,?,?,0,1,?,?,?,?,?)", _
                             CompCode, xControlNo, Date.Now.Date, cVType, LedgerGroup(txtCsCode.Text), txtCsCode.Text, VchrNo, vDate, Amt, BankCd, Narr, txtAcNo.Text, FinYear, txtChqNo.Text)
            ' The two rows balance: Sr_No 1 debits the party and names BankCd as its other side,
            ' Sr_No 2 credits cash or the bank by the same amount and names the party. LedgerGroup
            ' runs as an argument before ExecuteWith sets the insert's SQL, so the reuse of
            ' CurrCmd does no harm.
            Call ExecuteWith("INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Fin_Yr,Ld_ChqNo) VALUES (?,?,?,?,?,?,?,?,0,?,2,?,?,?,?,?)", _
                             CompCode, xControlNo, Date.Now.Date, cVType, LedgerGroup(BankCd), BankCd, VchrNo, vDate, Amt, txtCsCode.Text, Narr, txtAcNo.Text, FinYear, txtChqNo.Text)

            CurrTrans.Commit()
            CurrConn.Close()
        Catch ex As Exception
            ' Any failure undoes every delete and insert of this save; Flag is left unchanged, so
            ' the user can correct the entry and save again.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' Balances of every ledger the voucher touches, now and before an edit.
        Ledgers.Add(txtCsCode.Text)
        Ledgers.Add(BankCd)
        ' CorrectLedgerBalance runs after the commit, once for each distinct code; a party that
        ' also appears among the old ledgers is corrected only once.
        For Each Code As String In Ledgers.Distinct().ToList()
            Call CorrectLedgerBalance(Code)
        Next

        ' The Flag from before the save chooses the message: 1 means a new account, 2 a change to
        ' one that was shown.
        Dim Saved As Integer = Flag
        Flag = 3
        cmdSave.Enabled = False
        If Saved = 1 Then
            MsgBox("The GIRVI ACCOUNT has been opened.")
        Else
            MsgBox("The GIRVI ACCOUNT has been saved.")
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
