Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Public Class trnLoanAcc

    ''' <summary>
    ''' Flag holds the form's mode. cmdAdd sets it to 1 for a new account. Loading a loan account or
    ''' pressing Edit sets it to 2. A completed save sets it to 3. cmdSave reads it to decide
    ''' whether to take a new voucher number, whether to delete earlier postings first, or whether
    ''' to refuse a repeat save.
    ''' </summary>
    Dim Flag As Integer
    Dim dr1 As OleDbDataReader
    Dim x As Integer
    ''' <summary>
    ''' cVType is the voucher type written into Consolidate_Trn and Ledger_Trn, and it also filters
    ''' the voucher-number, delete and control-number queries. xControlNo is the control number
    ''' (Cno) that ties the account's Consolidate_Trn row to its Ledger_Trn rows.
    ''' </summary>
    Dim cVType, xControlNo, xCsCr As String
    Dim cRow, cCol As Integer
    Dim i As Integer
    Private vType As String
    Dim tGross, tPayable, tPaid, TaxPer, Karat, PurityPer, GoldRate, SilverRate, GoldGm, SilverGm As Double
    ''' <summary>
    ''' VchrNo is the six-digit voucher number. GetVchrNo supplies it for a new account, and
    ''' MoveFields copies it from the stored FirstVNo when an existing account is loaded.
    ''' </summary>
    Dim MetalName, VchrNo As String
    Dim ds As New DataSet
    ''' <summary>
    ''' FillDataInGrid replaces this BindingSource on every call and makes it the grid's data
    ''' source.
    ''' </summary>
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' This is the Pr_Code of the party whose name is in cboBankName, looked up at the start of
    ''' cmdSave. If no party matches, it keeps whatever value it had before.
    ''' </summary>
    Dim BankCd As String
    ''' <summary>
    ''' vDate is the opening date formatted month first, so it can be embedded as a date literal in
    ''' the SQL text built by cmdSave and SaveLedgers.
    ''' </summary>
    Dim vDate As String
    Private openFile As OpenFileDialog
    Private saveJPEGFile As New SaveFileDialog
    Dim inFileName, outFileName As String

    ''' <summary>
    ''' The form sets the voucher type, centres the panel and fills the grid, which already loads
    ''' the first grid row through GridToText. It then either opens the account named by the shared
    ''' LedgerBillNo (when BillLedger is set) or clears the form for a new account through
    ''' cmdAdd_Click.
    ''' </summary>
    Private Sub trnGirviLoanAcc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vType = "PAYMENT"
        cVType = "GIRVI LOAN"

        Call Center_Form()

        ' The column order matters here. FillDataInGrid labels and sizes columns by position 0 to
        ' 6, and GridToText reads the account number from column 0.
        strSQL = "Select AccountNo,AccountDate,Pr_Name,Pr_Address,MoneyPaid,Trn_Type,Pr_Phone,City_Name,City_Pin,NoOfPcs,Weight,ValueOfMetal,Pr_Code From BankAccountMas_Detail Order By Pr_Name"
        Call FillDataInGrid()

        If BillLedger = True Then
            txtAcNo.Text = LedgerBillNo
            ' The caller's VchrType replaces the default, so the Consolidate_Trn lookup at the end
            ' of MoveFields searches under that voucher type.
            cVType = VchrType
            Call MoveFields()
        Else
            Call cmdAdd_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The form is maximised and Panel1 is centred horizontally in the working area and vertically
    ''' in its top 85%. For a 1366x768 area: Height = 768 - 115.2, stored as 653. A 1000x500 panel
    ''' then gets Left = 366/2 = 183 and Top = 76.5, which rounds to even as 76.
    ''' </summary>
    Public Sub Center_Form()
        Dim Width As Integer
        Dim Height As Integer

        Width = Screen.PrimaryScreen.WorkingArea.Size.Width
        Height = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15

        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (Width - Panel1.Width) / 2
        Panel1.Top = (Height - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Any earlier parameters on CurrCmd are replaced by one positional "?" parameter per value.
    ''' OleDb binds these by position, not by name, so the values must follow the order of the ?
    ''' markers in whatever CommandText CurrCmd holds at the time.
    ''' </summary>
    Private Sub SetParams(ByVal ParamArray Values() As Object)
        CurrCmd.Parameters.Clear()
        For Each Value As Object In Values
            CurrCmd.Parameters.AddWithValue("?", Value)
        Next
    End Sub

    ''' <summary>
    ''' The values are bound, CurrCmd is run as a non-query, and the parameters are cleared again so
    ''' the next command text set on CurrCmd starts with none.
    ''' </summary>
    Private Sub ExecuteWith(ByVal ParamArray Values() As Object)
        Call SetParams(Values)
        CurrCmd.ExecuteNonQuery()
        CurrCmd.Parameters.Clear()
    End Sub

    ''' <summary>
    ''' The caller must set strSQL before calling. The query runs into a new local DataSet (the ds
    ''' field is not touched), is bound to the grid through a new BindingSource, and the current row
    ''' is then loaded into the fields. SearchValue, when given, fills the single ? in strSQL.
    ''' </summary>
    Private Sub FillDataInGrid(Optional ByVal SearchValue As String = Nothing)

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        Dim da As New OleDbDataAdapter(strSQL, CurrConn)
        If SearchValue IsNot Nothing Then
            da.SelectCommand.Parameters.AddWithValue("?", SearchValue)
        End If
        Dim ds As New DataSet
        Dim pcb As New OleDbCommandBuilder(da)

        ds.Clear()

        ' FillSchema runs before Fill so the DataTable takes its column types and key from the
        ' source table.
        da.FillSchema(ds, SchemaType.Source, "BankAccountMas_Detail")
        da.Fill(ds, "BankAccountMas_Detail")

        bnd = New BindingSource
        bnd.DataMember = "BankAccountMas_Detail"
        bnd.DataSource = ds

        Grid.DataSource = bnd

        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        Grid.DefaultCellStyle.NullValue = "NA"

        ' Headers and widths are set by index, which needs at least seven columns. Every strSQL
        ' assigned in this form selects thirteen.
        Grid.Columns(0).HeaderText = "Account No"
        Grid.Columns(1).HeaderText = "A/c Date"
        Grid.Columns(2).HeaderText = "Name"
        Grid.Columns(3).HeaderText = "Address"
        Grid.Columns(4).HeaderText = "Amount Paid"
        Grid.Columns(5).HeaderText = "Acc Type"
        Grid.Columns(6).HeaderText = "Phone"

        Grid.Columns(0).Width = 90
        Grid.Columns(1).Width = 80
        Grid.Columns(2).Width = 180
        Grid.Columns(3).Width = 200
        Grid.Columns(4).Width = 100

        Grid.ReadOnly = True

        Call GridToText()
    End Sub

    ''' <summary>
    ''' The account number is read from column 0 of the current grid row ("-" if it is null) and
    ''' loaded through MoveFields. With an empty grid, CurrentRow is Nothing, the exception is
    ''' swallowed and the fields keep their previous values. Errors raised inside MoveFields are
    ''' swallowed here as well.
    ''' </summary>
    Private Sub GridToText()
        Try
            Flag = 2
            Dim currentRow As Integer = Grid.CurrentRow.Index

            txtAcNo.Text = IIf(Not IsDBNull(Grid.Item(0, currentRow).Value), Grid.Item(0, currentRow).Value, "-")

            Call MoveFields()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The form is reset for a new account: fields cleared, next account number, today's dates.
    ''' Flag = 1 makes cmdSave draw a fresh voucher number and control number.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        Call GetAccNo()

        txtOpenDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        dtpOpenDate.Value = Date.Now.Date
        dtpChqDt.Value = Date.Now.Date
        txtCsCode.Focus()

        Flag = 1
        cmdSave.Enabled = True
    End Sub

    Private Sub ClearFields()
        txtAcNo.Clear()
        txtOpenDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtFileChg.Clear()
        txtRemark.Clear()

        txtMoneyPaid.Clear()
        txtInstt.Clear()
        txtInstAmt.Clear()
        txtTotalAmt.Clear()
    End Sub

    ''' <summary>
    ''' The next account number is the highest AccountNo plus one, padded to six digits. For
    ''' example, max "000041" converts to 41, becomes 42 and then "000042". An empty table returns a
    ''' null max, so x = 0 and the result is "000001". A max that cannot convert to Integer is
    ''' caught and also gives "000001". Above 999999, digits are cut off: 1000000 becomes "000000".
    ''' </summary>
    Private Sub GetAccNo()
        Try
            x = 0

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            CurrCmd = New OleDbCommand("SELECT Max(AccountNo) as id from BankAccountMas_Detail ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows = True Then
                Do While CurrDr.Read
                    Try
                        x = IIf(Not IsDBNull(CurrDr.Item("id")), CurrDr.Item("id"), 0)
                    Catch ex As Exception
                        x = 0
                    End Try
                Loop
                CurrDr.Close()

            End If

            x = x + 1
            txtAcNo.Text = x.ToString
            txtAcNo.Text = Strings.Right("000000" & Trim(txtAcNo.Text), 6)

        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetAccNo.")
        End Try
    End Sub


    ''' <summary>
    ''' Pressing Enter walks through the entry fields in this order: money paid, cash/bank choice,
    ''' instalment count, instalment amount, remark, file charges, then the bank fields or Save.
    ''' </summary>
    Private Sub txtMoneyPaid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMoneyPaid.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbCB.Focus()
        End If
    End Sub

    Private Sub cmbCB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCB.KeyPress
        If e.KeyChar = Chr(13) Then
            txtInstt.Focus()
        End If
    End Sub

    Private Sub txtInstt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstt.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The total is instalment amount times count, for example 1500 × 12 = 18000. It is not
            ' rounded here, unlike in txtInstAmt_TextChanged.
            txtTotalAmt.Text = Val(txtInstAmt.Text) * Val(txtInstt.Text)
            txtInstAmt.Focus()

        End If
    End Sub

    Private Sub txtInstAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstAmt.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTotalAmt.Text = Val(txtInstAmt.Text) * Val(txtInstt.Text)
            txtRemark.Focus()

        End If
    End Sub

    Private Sub txtInstAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInstAmt.TextChanged
        ' The total is rounded to a whole number, for example 1234.56 × 3 = 3703.68, shown as
        ' 3704. It is recomputed on every edit of the amount, but a change to the count only
        ' updates it when Enter is pressed there.
        txtTotalAmt.Text = Math.Round(Val(txtInstAmt.Text) * Val(txtInstt.Text), 0)
    End Sub

    ''' <summary>
    ''' The save runs in this order: resolve the bank code; refuse if already saved; build the
    ''' voucher and control numbers for a new account; reopen the connection and begin a
    ''' transaction; delete earlier postings when editing; insert or update the account row; post
    ''' the consolidate and ledger rows; commit; refresh balances and the grid.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        BillLedger = False

        vDate = Format(dtpOpenDate.Value, "MM/dd/yyyy")

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' The bank lookup runs on the current connection before the transaction begins. It only
        ' reads Party_Mas.
        CurrCmd = New OleDbCommand("Select * from Party_Mas Where Pr_Name=? ", CurrConn)
        Call SetParams(cboBankName.Text)
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows = True Then
            CurrDr.Read()
            BankCd = CurrDr("Pr_Code").ToString
        End If
        CurrDr.Close()

        ' Flag = 3 is reached only after a successful save. Add or Edit must reset it before
        ' another save can run.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If

        CurrDate = Format(Date.Now.Date, "MM/dd/yyyy")

        If Flag = 1 Then
            Call GetVchrNo()
            ' The control number joins company code, financial year, voucher number, customer code
            ' and "LOAN". For example, C1, F1, 000007 and P100 give "C1F1000007P100LOAN".
            xControlNo = Trim(CompCode) & Trim(FinYear) & Trim(VchrNo) & Trim(txtCsCode.Text) & "LOAN"
        End If

        ' When editing, xControlNo comes from the Consolidate_Trn lookup in MoveFields. If that
        ' lookup found nothing, it is rebuilt here from the stored voucher number.
        If xControlNo = "" Then
            xControlNo = Trim(CompCode) & Trim(FinYear) & Trim(VchrNo) & Trim(txtCsCode.Text) & "LOAN"
        End If

        ' The connection is reopened from CurrString so the transaction starts on a fresh
        ' connection. Every later command in this save, including those in DeleteEntries and
        ' SaveLedgers, is attached to CurrTrans.
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If

        CurrConn.ConnectionString = CurrString
        CurrConn.Open()

        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)

        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            ' Before reposting, the earlier ledger and item rows under this control number are
            ' removed, so saving an edited account does not leave a second set of entries.
            If Flag = 2 Then
                Call DeleteEntries()
            End If

            ' A match on AccountNo chooses between update and insert. The reader must be closed
            ' before ExecuteWith reuses CurrCmd for the write.
            CurrCmd.CommandText = "Select AccountNo FROM  BankAccountMas_Detail Where AccountNo=? "
            CurrCmd.CommandType = CommandType.Text
            Call SetParams(txtAcNo.Text)
            CurrCmd.ExecuteNonQuery()

            CurrDr = CurrCmd.ExecuteReader
            Dim AccValues() As Object
            If CurrDr.HasRows = True Then
                ' Parameters bind in marker order: AccountNo, Pr_Code, PicPath (the image path in
                ' txtItemId), ChqNo, BankName, Remark, then AccountNo again for the WHERE clause.
                ' Numeric fields pass through Val, so blank text is written as 0.
                CurrCmd.CommandText = "Update BankAccountMas_Detail Set AccountNo=?,AccountDate='" & vDate & "',Pr_Code=?" & _
                ",MoneyPaid=" & Val(txtMoneyPaid.Text) & ",InttAmount=" & Val(txtInstAmt.Text) & ",NoOfInst=" & Val(txtInstt.Text) & ",PicPath=?,Company_Code='" & CompCode & "',Trn_Type='LOAN ACCOUNT'" & _
                ",Status='OPEN',FirstVNo='" & VchrNo & "',ChqNo=?,ChqDate='" & dtpChqDt.Value & "',BankName=?,FileCharges=" & Val(txtFileChg.Text) & ",Remark=? WHERE AccountNo=?"
                AccValues = New Object() {txtAcNo.Text, txtCsCode.Text, txtItemId.Text, txtChqNo.Text, cboBankName.Text, txtRemark.Text, txtAcNo.Text}
            Else
                ' Parameters bind in the order AccountNo, Pr_Code, PicPath, ChqNo, BankName,
                ' Remark. Trn_Type is fixed to 'LOAN ACCOUNT', which is the value MoveFields
                ' filters on, and Status starts as 'OPEN'.
                CurrCmd.CommandText = "INSERT INTO BankAccountMas_Detail (AccountNo,AccountDate,Pr_Code,MoneyPaid,InttAmount,NoOfInst,PicPath,Company_Code,Trn_Type,FirstVNo,Status,ChqNo,ChqDate,BankName,Remark,FileCharges) VALUES (?,'" & vDate & "',?" & "," & Val(txtMoneyPaid.Text) & "," & Val(txtInstAmt.Text) & "," & Val(txtInstt.Text) & ",? ,'" & CompCode & "','LOAN ACCOUNT','" & VchrNo & "','OPEN',?,'" & dtpChqDt.Value.Date & "',?,?," & Val(txtFileChg.Text) & ") "
                AccValues = New Object() {txtAcNo.Text, txtCsCode.Text, txtItemId.Text, txtChqNo.Text, cboBankName.Text, txtRemark.Text}
            End If

            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If

            CurrCmd.CommandType = CommandType.Text
            Call ExecuteWith(AccValues)

            Call SaveLedgers()

            Flag = 3
            CurrTrans.Commit()
            ' After commit, balances are recalculated for every ledger code this posting can
            ' touch: the customer, CASH, the bank code, INTT and FC.
            For Each xCode As String In New String() {txtCsCode.Text, "CASH", BankCd, "INTT", "FC"}
                Call CorrectLedgerBalance(xCode)
            Next

            MsgBox("The NEW ACCOUNT has been opened.")

            ' Refilling the grid loads its first row through GridToText. Keeping the saved account
            ' number and calling MoveFields again leaves the account just saved on screen.
            Dim SavedAcNo As String = txtAcNo.Text
            strSQL = "Select AccountNo,AccountDate,Pr_Name,Pr_Address,MoneyPaid,Trn_Type,Pr_Phone,City_Name,City_Pin,Pr_Code,NoOfPcs,Weight,ValueOfMetal From BankAccountMas_Detail Order By Pr_Name"
            Call FillDataInGrid()
            txtAcNo.Text = SavedAcNo
            Call MoveFields()
            Flag = 3

            CurrConn.Close()
            cmdPrint.Focus()

        Catch ex As Exception
            ' Any error before the commit rolls back the deletes and writes made under CurrTrans,
            ' closes the connection and shows the message. Flag keeps its earlier value.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This runs inside cmdSave's transaction and reuses CurrCmd. It inserts or updates the single
    ''' Consolidate_Trn row keyed on xControlNo, with Cn_Net set to the total amount, and then
    ''' writes paired debit and credit rows to Ledger_Trn. The consolidate row is written only when
    ''' cmbCB reads "Cash" or "Bank".
    ''' </summary>
    Private Sub SaveLedgers()

        ''''''''''''''''''''''''''''''''''''CONSOLIDATE
        CurrCmd.CommandText = "Select Cno FROM Consolidate_Trn Where CNo=? "
        CurrCmd.CommandType = CommandType.Text
        Call SetParams(xControlNo)
        CurrCmd.ExecuteNonQuery()

        CurrDr = CurrCmd.ExecuteReader
        Dim ConsValues() As Object
        If CurrDr.HasRows = True Then
            CurrCmd.CommandText = "Update Consolidate_Trn Set Cno=?,VType='" & cVType & "',VchrNo='" & VchrNo & "',VchrDt='" & vDate & "',Fin_Yr='" & FinYear & "',Pr_Code=?,Cn_Net=" & Val(txtTotalAmt.Text) & ",Company_Code='" & CompCode & "' WHERE Cno=?"
            ConsValues = New Object() {xControlNo, txtCsCode.Text, xControlNo}
        Else
            CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Cno,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Net,COMPANY_CODE) VALUES (?,'" & cVType & "','" & VchrNo & "','" & vDate & "', '" & FinYear & "',?," & Val(txtTotalAmt.Text) & ",'" & CompCode & "') "
            ConsValues = New Object() {xControlNo, txtCsCode.Text}
        End If

        If CurrDr.IsClosed = False Then
            CurrDr.Close()
        End If

        Dim Narr As String
        Dim RowSr As Integer
        Dim Amt1, Amt2 As Double

        ' Cash example: money paid 10000 and 10 instalments of 1100 give a total of 11000. The
        ' customer is debited 11000, CASH is credited 10000 and INTT is credited 1000, so debits
        ' equal credits, with Sr_No running 1 to 3.
        If cmbCB.Text = "Cash" Then

            CurrCmd.CommandType = CommandType.Text
            Call ExecuteWith(ConsValues)

            Narr = "CASH PAID AGAINST ACCOUNT NO " & txtAcNo.Text
            RowSr = 1
            Amt1 = 0
            Amt2 = 0

            If Val(txtMoneyPaid.Text) <> 0 Then

                ' The total text is converted implicitly to Double here, so it must hold a number.
                ' It is always filled from the instalment fields.
                Amt1 = txtTotalAmt.Text
                Amt2 = 0

                ' The ledger balance is corrected before each insert as well as after commit in
                ' cmdSave.
                Call CorrectLedgerBalance(txtCsCode.Text)
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', ?, '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ",'CASH',?,?)"
                CurrCmd.CommandType = CommandType.Text
                Call ExecuteWith(xControlNo, txtCsCode.Text, Narr, txtAcNo.Text)
                RowSr = RowSr + 1

                Amt1 = 0
                Amt2 = txtMoneyPaid.Text

                Call CorrectLedgerBalance("CASH")
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'CASH', '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ", ?,?,?)"
                CurrCmd.CommandType = CommandType.Text
                Call ExecuteWith(xControlNo, txtCsCode.Text, Narr, txtAcNo.Text)
                RowSr = RowSr + 1

                Amt1 = 0
                Amt2 = Val(txtTotalAmt.Text) - Val(txtMoneyPaid.Text)

                Call CorrectLedgerBalance("INTT")
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'INTT', '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ", ?,?,?)"
                CurrCmd.CommandType = CommandType.Text
                Call ExecuteWith(xControlNo, txtCsCode.Text, Narr, txtAcNo.Text)
                RowSr = RowSr + 1

            End If
        End If

        ' The bank branch mirrors the cash branch, with the bank code in place of CASH, and the
        ' cheque number and date are carried on every row.
        If cmbCB.Text = "Bank" Then
            CurrCmd.CommandType = CommandType.Text
            Call ExecuteWith(ConsValues)

            Narr = "CHEQUE NO : " & txtChqNo.Text & " OF RUPEES " & txtMoneyPaid.Text & " PAID TO ACCOUNT NO " & txtAcNo.Text
            RowSr = 1
            Amt1 = 0
            Amt2 = 0

            If Val(txtMoneyPaid.Text) <> 0 Then

                Amt1 = txtTotalAmt.Text
                Amt2 = 0

                Call CorrectLedgerBalance(txtCsCode.Text)
                ' The ? markers bind Cno, Pr_Code (customer), LD_NRTN, AccNo and Ld_ChqNo, while
                ' Ld_From is written literally as the bank code.
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Ld_ChqNo,Ld_ChqDt) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', ?, '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ",'" & BankCd & "',?,?,?,'" & dtpChqDt.Value & "')"
                CurrCmd.CommandType = CommandType.Text
                Call ExecuteWith(xControlNo, txtCsCode.Text, Narr, txtAcNo.Text, txtChqNo.Text)
                RowSr = RowSr + 1

                Amt1 = 0
                Amt2 = txtMoneyPaid.Text

                Call CorrectLedgerBalance(BankCd)
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Ld_ChqNo,Ld_ChqDt) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', ?, '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ", ?,?,?,?,'" & dtpChqDt.Value & "')"
                CurrCmd.CommandType = CommandType.Text
                ' This insert has six markers: Cno, Pr_Code (bank code), Ld_From (customer code),
                ' narration, AccNo and cheque number, in that order.
                Call ExecuteWith(xControlNo, BankCd, txtCsCode.Text, Narr, txtAcNo.Text, txtChqNo.Text)
                RowSr = RowSr + 1

                Amt1 = 0
                Amt2 = Val(txtTotalAmt.Text) - Val(txtMoneyPaid.Text)

                Call CorrectLedgerBalance("INTT")
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Ld_ChqNo,Ld_ChqDt) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'INTT', '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ", ?,?,?,?,'" & dtpChqDt.Value & "')"
                CurrCmd.CommandType = CommandType.Text
                Call ExecuteWith(xControlNo, txtCsCode.Text, Narr, txtAcNo.Text, txtChqNo.Text)
                RowSr = RowSr + 1
            End If

        End If

        ' File charges are posted only when the charge is above zero and money paid is nonzero: FC
        ' is credited and CASH is debited by the charge in both cash and bank modes. For example,
        ' a charge of 250 after a three-row cash posting goes in as Sr_No 4 (FC) and Sr_No 5
        ' (CASH).
        If Val(txtFileChg.Text) > 0 Then
            CurrCmd.CommandType = CommandType.Text

            Narr = "File Charges Received of Rupees " & txtFileChg.Text & " by ACCOUNT NO " & txtAcNo.Text
            ' RowSr is still 0 only when neither Cash nor Bank was chosen, so numbering then
            ' starts at 1.
            If RowSr = 0 Then RowSr = 1
            Amt1 = 0
            Amt2 = 0

            If Val(txtMoneyPaid.Text) <> 0 Then

                Amt1 = 0
                Amt2 = txtFileChg.Text

                Call CorrectLedgerBalance("FC")
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Ld_ChqNo,Ld_ChqDt) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'FC', '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ",?,?,?,?,'" & dtpChqDt.Value & "')"
                CurrCmd.CommandType = CommandType.Text
                Call ExecuteWith(xControlNo, txtCsCode.Text, Narr, txtAcNo.Text, txtChqNo.Text)
                RowSr = RowSr + 1

                Amt1 = txtFileChg.Text
                Amt2 = 0

                Call CorrectLedgerBalance("CASH")
                CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Ld_ChqNo,Ld_ChqDt) VALUES ('" & CompCode & "', ?, '" & CurrDate & "', '" & cVType & "', '" & GroupCode & "', 'CASH', '" & VchrNo & "', '" & vDate & "', " & Amt1 & ", " & Amt2 & "," & RowSr & ", ?,?,?,?,'" & dtpChqDt.Value & "')"
                CurrCmd.CommandType = CommandType.Text
                Call ExecuteWith(xControlNo, txtCsCode.Text, Narr, txtAcNo.Text, txtChqNo.Text)
                RowSr = RowSr + 1
            End If

        End If

    End Sub

    ''' <summary>
    ''' The next voucher number is the highest VchrNo for the same voucher type and financial year
    ''' plus one, padded to six digits, so each type and year counts from 000001. It runs before
    ''' cmdSave opens its transaction, and a null max yields "000001".
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            x = 0
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            CurrCmd = New OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType='" & cVType & "' And Fin_Yr='" & FinYear & "'", CurrConn)
            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows = True Then
                Do While CurrDr.Read
                    Try
                        x = IIf(Not IsDBNull(CurrDr.Item("id")), CurrDr.Item("id"), 0)
                    Catch ex As Exception
                        x = 0
                    End Try
                Loop
                CurrDr.Close()

            End If

            x = x + 1
            VchrNo = x.ToString
            VchrNo = Strings.Right("000000" & Trim(VchrNo), 6)

        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub

    ''' <summary>
    ''' Ledger_Trn rows matching the control number and voucher type, and Item_Trn rows matching the
    ''' control number, are deleted inside CurrTrans, so a failed save brings them back. The
    ''' Consolidate_Trn row is not deleted here; SaveLedgers updates it in place.
    ''' </summary>
    Private Sub DeleteEntries()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("DELETE FROM Ledger_Trn WHERE Cno=? And VType='" & cVType & "' ", CurrConn, CurrTrans)
        Call SetParams(xControlNo)
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("DELETE FROM Item_Trn WHERE Cno=?", CurrConn, CurrTrans)
        Call SetParams(xControlNo)
        CurrCmd.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' The account number is padded, then three reads run in turn: the loan account row, the
    ''' customer's Party_Mas details, and the Consolidate_Trn row that supplies xControlNo. If no
    ''' loan account matches, the fields and Flag keep their previous values, but the party and
    ''' control-number lookups still run with the current customer code.
    ''' </summary>
    Private Sub MoveFields()

        txtAcNo.Text = Strings.Right("000000" & Trim(txtAcNo.Text), 6)

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("SELECT * FROM BankAccountMas_Detail WHERE AccountNo=? And Trn_Type='LOAN ACCOUNT' ", CurrConn)
        Call SetParams(txtAcNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()

            ' Finding an account puts the form in edit mode with Save disabled. cmdEdit enables
            ' Save again.
            Flag = 2

            txtAcNo.Text = CurrDr("AccountNo").ToString
            txtOpenDate.Text = Format(CurrDr("AccountDate"), "dd/MM/yyyy")
            dtpOpenDate.Value = CDate(CurrDr("AccountDate"))
            txtCsCode.Text = CurrDr("Pr_Code").ToString


            txtMoneyPaid.Text = CurrDr("MoneyPaid").ToString

            txtInstAmt.Text = CurrDr("InttAmount").ToString
            txtInstt.Text = CurrDr("NoOfInst").ToString

            ' The total is not read from the account row; it is recomputed from the stored
            ' instalment amount and count.
            txtTotalAmt.Text = Math.Round(Val(txtInstAmt.Text) * Val(txtInstt.Text), 0)

            VchrNo = CurrDr("FirstVNo").ToString

            txtRemark.Text = CurrDr("Remark").ToString
            txtChqNo.Text = CurrDr("ChqNo").ToString
            txtChqDt.Text = Format(CurrDr("ChqDate"), "dd/MM/yyyy")
            ' The date picker is only set when a cheque date is stored, because it cannot take a
            ' null value.
            If Not IsDBNull(CurrDr("ChqDate")) Then dtpChqDt.Value = CDate(CurrDr("ChqDate"))

            txtFileChg.Text = CurrDr("FileCharges").ToString

            cboBankName.Text = CurrDr("BankName").ToString

            cmdSave.Enabled = False

        End If
        CurrDr.Close()

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=? ", CurrConn)
        Call SetParams(txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()

            txtCsName.Text = CurrDr("Pr_Name").ToString
            txtCsAddress.Text = CurrDr("Pr_Address").ToString
            txtCsCity.Text = CurrDr("City_Name").ToString
            txtCsPin.Text = CurrDr("City_Pin").ToString

            txtCsPhone.Text = CurrDr("Pr_Phone").ToString
        Else
            CurrDr.Close()
            MsgBox("No Customer available.")
            txtCsCode.Focus()
            Exit Sub
        End If
        CurrDr.Close()


        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' The voucher number, customer and voucher type together identify the consolidate row. Its
        ' Cno is the control number that cmdSave deletes under and updates when the account is
        ' saved again.
        CurrCmd = New OleDbCommand("Select * FROM Consolidate_Trn WHERE VchrNo='" & VchrNo & "' And Pr_Code=? And VType='" & cVType & "'  ", CurrConn)
        Call SetParams(txtCsCode.Text)
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows = True Then
            CurrDr.Read()
            xControlNo = CurrDr("Cno")
        End If

        CurrDr.Close()

    End Sub


    ''' <summary>
    ''' ReportName and the shared strSQL are set to this loan account (apostrophes doubled to keep
    ''' the value inside its quotes), then rptViewer is opened as a child of the same MDI parent.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportName = "LOAN ACCOUNT"

        strSQL = "SELECT * FROM BankAccountMas_Detail WHERE AccountNo='" & Replace(txtAcNo.Text, "'", "''") & "' And Trn_Type='LOAN ACCOUNT' "
        Dim RptView As New rptViewer
        RptView.MdiParent = Me.MdiParent
        RptView.Show()
    End Sub

    ''' <summary>
    ''' With Flag = 2, the next save keeps the loaded voucher and control numbers and replaces the
    ''' existing postings instead of creating new ones.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' The first row by AccountNo is taken across all account types. MoveFields then only loads it
    ''' if its Trn_Type is 'LOAN ACCOUNT'; otherwise the fields stay as they were.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("SELECT * FROM BankAccountMas_Detail  ORDER BY AccountNo", CurrConn)

        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtAcNo.Text = CurrDr("AccountNo").ToString

        End If
        CurrDr.Close()

        Call MoveFields()

    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Navigation steps by arithmetic on the number: "000042" gives 41 and then "000041". From
        ' "000001" the result is "000000", and numbers with no loan account leave the fields
        ' unchanged.
        txtAcNo.Text = (Val(txtAcNo.Text) - 1).ToString
        txtAcNo.Text = Strings.Right("000000" & Trim(txtAcNo.Text), 6)
        Call MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtAcNo.Text = (Val(txtAcNo.Text) + 1).ToString
        txtAcNo.Text = Strings.Right("000000" & Trim(txtAcNo.Text), 6)
        Call MoveFields()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' Descending order makes the first row read the highest account number.
        CurrCmd = New OleDbCommand("SELECT * FROM BankAccountMas_Detail  ORDER BY [AccountNo]Desc", CurrConn)

        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtAcNo.Text = CurrDr("AccountNo").ToString

        End If
        CurrDr.Close()
        Call MoveFields()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The chosen file's path goes into txtItemId, which cmdSave stores as PicPath. The image is
    ''' copied into a new Bitmap so the file stream can close without keeping the file locked, and
    ''' the previous image is disposed only after it has been replaced.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        openFile = New OpenFileDialog()
        openFile.Filter = "All Files|*.*|Bitmap Files (*)|*.bmp;*.gif;*.jpg"
        If openFile.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        inFileName = openFile.FileName
        txtItemId.Text = openFile.FileName
        Dim OldImage As Image = picItem.Image
        Using fs As New FileStream(openFile.FileName, FileMode.Open, FileAccess.Read), img As Image = Image.FromStream(fs)
            picItem.Image = New Bitmap(img)
        End Using
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = Chr(13) Then

            ' A blank code opens the masParty picker, with FilterCode and ProcedureName set
            ' beforehand, and takes the chosen code back from LCode.
            If txtCsCode.Text = "" Then
                FilterCode = "005"
                ProcedureName = "PHELP"
                Using frmMasParty As New masParty
                    frmMasParty.ShowDialog()
                End Using

                txtCsCode.Text = LCode
            End If

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            ' The code is checked against Party_Mas. On a match the contact fields are filled and
            ' focus moves to money paid; otherwise focus stays on the code.
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            Call SetParams(txtCsCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()

                txtCsName.Text = CurrDr("Pr_Name")
                txtCsAddress.Text = CurrDr("Pr_Address").ToString
                txtCsCity.Text = CurrDr("City_Name").ToString
                txtCsPin.Text = CurrDr("City_Pin").ToString

                txtCsPhone.Text = CurrDr("Pr_Phone").ToString

                txtMoneyPaid.Focus()

            Else
                CurrDr.Close()
                MsgBox("No Customer available.")
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()
        End If
    End Sub

    ''' <summary>
    ''' A non-empty search is uppercased, wrapped in % wildcards and bound to the Like marker, so
    ''' "ram" becomes "%RAM%". Clearing the box reloads every account. Errors are swallowed.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim Wildcard As String
        Wildcard = "%"


        Try
            If txtSearch.Text = "" Then
                strSQL = "Select AccountNo,AccountDate,Pr_Name,Pr_Address,MoneyPaid,Trn_Type,Pr_Phone,City_Name,City_Pin,Pr_Code,NoOfPcs,Weight,ValueOfMetal From BankAccountMas_Detail Order By Pr_Name"
                Call FillDataInGrid()
            Else
                strSQL = "Select AccountNo,AccountDate,Pr_Name,Pr_Address,MoneyPaid,Trn_Type,Pr_Phone,City_Name,City_Pin,Pr_Code,NoOfPcs,Weight,ValueOfMetal From BankAccountMas_Detail Where Pr_Name Like ? Order By Pr_Name"
                Call FillDataInGrid(Wildcard & UCase(txtSearch.Text) & Wildcard)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub dtpOpenDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOpenDate.ValueChanged
        txtOpenDate.Text = Format(dtpOpenDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' Any choice other than "Cash" shows the bank group, and that visibility also decides where
    ''' Enter moves from file charges.
    ''' </summary>
    Private Sub cmbCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCB.SelectedIndexChanged
        If cmbCB.Text = "Cash" Then
            GrpBank.Visible = False
        Else
            GrpBank.Visible = True
        End If
    End Sub
    Private Sub cboBankName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBankName.GotFocus

        BankBind()

    End Sub

    ''' <summary>
    ''' The list is rebuilt from Party_Detail rows with group code '002' every time the combo gains
    ''' focus. cmdSave later resolves the chosen name to a code through Party_Mas.
    ''' </summary>
    Private Sub BankBind()
        cboBankName.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Grp_Code='002'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then

            Do While CurrDr.Read
                cboBankName.Items.Add(CurrDr("Pr_Name"))
            Loop
        End If
        CurrDr.Close()
    End Sub


    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If e.KeyChar = Chr(13) Then
            txtFileChg.Focus()
        End If
    End Sub
    Private Sub txtFileChg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFileChg.KeyPress
        If e.KeyChar = Chr(13) Then
            If GrpBank.Visible = True Then
                cboBankName.Focus()
            Else
                cmdSave.Focus()
            End If
        End If
    End Sub

    Private Sub cboBankName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBankName.KeyPress
        If e.KeyChar = Chr(13) Then
            txtChqNo.Focus()
        End If
    End Sub

    Private Sub txtChqNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChqNo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtChqDt.Focus()
        End If
    End Sub

    Private Sub dtpChqDt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpChqDt.ValueChanged
        txtChqDt.Text = Format(dtpChqDt.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtOpenDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOpenDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate sets the shared ReturnDate and xValidDate. The text box shows
            ' ReturnDate, and the picker changes only when xValidDate is a valid date; otherwise
            ' focus stays on the field.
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

    Private Sub txtChqDt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChqDt.KeyPress
        If e.KeyChar = Chr(13) Then
            ' This works the same way as the opening date, except that a valid cheque date moves
            ' focus back to the customer code.
            Call ConvertDate(txtChqDt.Text)
            txtChqDt.Text = ReturnDate

            If IsDate(xValidDate) Then
                dtpChqDt.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtChqDt.Focus()
                Exit Sub
            End If

            txtCsCode.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Enter loads the typed account number through MoveFields, which pads it to six digits, and
    ''' then moves focus to the opening date.
    ''' </summary>
    Private Sub txtAcNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAcNo.KeyPress
        If e.KeyChar = Chr(13) Then
            Call MoveFields()
            txtOpenDate.Focus()
        End If
    End Sub
End Class
