' Runs a service-bill entry form: it numbers, loads, saves, deletes and prints bills for services,
' each made of item rows typed into a grid. A bill is stored as a header row in Consolidate_Trn,
' one Item_Trn row per grid line, and a pair of equal and opposite Ledger_Trn postings between the
' parties 'CS' and 'S005'. Flag holds the form's mode: 1 for a new bill, 2 for one loaded for
' editing, 3 once saved. CmdAdd_Click resets to mode 1, MoveFields switches to mode 2, and
' cmdSave_Click sets 3. All database work goes through the shared CurrConn, CurrCmd, CurrDr and
' CurrTrans objects, so each method reassigns or reuses them instead of keeping its own.
Imports System.Math
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine

Public Class trnServices
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' Form mode: 1 new bill, 2 existing bill being edited, 3 just saved; cmdSave_Click refuses to
    ''' save again while it is 3.
    ''' </summary>
    Dim Flag As Integer
    Private SaveFlag As String
    ''' <summary>
    ''' Working voucher number in GetVchrNo: the highest stored number for the year and company,
    ''' then one more.
    ''' </summary>
    Dim x As Long
    Dim intTopRow As Integer
    ''' <summary>
    ''' Grid position of the current cell, kept by Grid_CellEnter for the key handlers; GridValue
    ''' also uses cRow as its row counter while filling the grid.
    ''' </summary>
    Dim cRow As Integer, cCol As Integer

    Private Sub trnServices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a suitable screen the panel is centred in a maximised window; otherwise the form
        ' scrolls and sizes itself to its content.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        Grid.AllowUserToAddRows = False
        Grid.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)

        Flag = 1
        ' Calling CmdAdd_Click opens the form in add mode, with a fresh voucher number and the
        ' service tax percentage already filled in.
        Clear()
        Call CmdAdd_Click(sender, e)
    End Sub

    Public Sub Center_Form()
        Dim theScreen As Screen
        Dim lngWidth, lngHeight As Integer
        theScreen = Screen.PrimaryScreen
        lngWidth = theScreen.WorkingArea.Size.Width
        ' The height is cut by a tenth, so the panel centres in the top 90% of the working area.
        ' For example, a height of 1000 and a panel 500 high give a height of 900 and a Top of
        ' 200.
        lngHeight = theScreen.WorkingArea.Size.Height - (theScreen.WorkingArea.Size.Height * 0.1)
        Me.WindowState = FormWindowState.Maximized

        Panel1.Left = CInt((lngWidth - Panel1.Width) / 2)
        Panel1.Top = CInt((lngHeight - Panel1.Height) / 2)
    End Sub

    Private Sub Clear()
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtTotalAmount.Clear()
        txtCno.Clear()
        txtCashCode.Clear()
        txtCashName.Clear()
    End Sub

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        ' Add mode starts from an empty header and grid; GetVchrNo then proposes the next number,
        ' which the user may still overwrite because the box is made editable.
        Flag = 1
        Clear()
        Grid.Rows.Clear()
        GetVchrNo()
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
        txtVoucherDate.Text = (Now.ToString("dd/MM/yyyy"))
        txtVoucherNo.ReadOnly = False
        txtVoucherNo.Focus()
    End Sub

    ''' <summary>
    ''' Proposes the next voucher number and loads the service tax percentage from ParamFile; any
    ''' error is only shown in a message, and the form carries on.
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            x = 1
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            ' Val inside the query compares numbers, not text, so zero-padded numbers such as
            ' '000041' and '000100' compare correctly.
            CurrCmd = New OleDbCommand("SELECT Max(Val(VchrNo)) as id from Consolidate_Trn WHERE VType='SERVICES' And Fin_Yr=? And Company_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
            CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                While CurrDr.Read
                    Try
                        ' A year with no services bills returns a single NULL row, which is read
                        ' as 0, so the first bill becomes 000001.
                        x = IIf(Not IsDBNull(CurrDr("id")), CurrDr("id"), 0)
                    Catch ex As Exception
                        x = 0
                    End Try
                End While
                CurrDr.Close()
            End If
            ' For example, a stored maximum of 41 gives 42, which the next line pads to six digits
            ' as '000042'.
            x = x + 1

            txtVoucherNo.Text = x.ToString
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & txtVoucherNo.Text, 6)

            ' The first ParamFile row for the company and year supplies the percentage later used
            ' by CalculateTotals.
            CurrCmd = New OleDbCommand("Select * FROM ParamFile WHERE Company_Code=? And Financial_Year=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
            CurrDr = CurrCmd.ExecuteReader()
            CurrDr.Read()
            txtServTaxPer.Text = CurrDr("ServiceTaxPer").ToString
            CurrDr.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message + " Error in GetVchrNo.")
        End Try
    End Sub

    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        Try
            Dim i As Integer = 0
            ' On Enter the typed number is zero-padded to six digits, so '42' and '000042' find
            ' the same bill.
            If e.KeyChar = Chr(13) Then
                txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & txtVoucherNo.Text, 6)
                If txtVoucherNo.Text = "" Then
                    MessageBox.Show("Click Add Button")
                    txtVoucherNo.Focus()
                    Exit Sub
                End If
                Grid.Rows.Clear()
                ' MoveFields loads the bill if one exists; otherwise the number is kept and entry
                ' goes on to the date.
                Call MoveFields()
            End If
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                ' ConvertDate fills the shared ReturnDate and xValidDate; the box shows
                ' ReturnDate, and only a valid xValidDate is copied to the date picker.
                Call ConvertDate(txtVoucherDate.Text)
                txtVoucherDate.Text = ReturnDate
                If IsDate(xValidDate) Then
                    dtpVoucherDate.Value = xValidDate
                Else
                    MsgBox("Eh? Error in date.")
                    txtVoucherDate.Focus()
                    Exit Sub
                End If
                ' A date outside FinStart to FinEnd is only reported; the picker keeps the new
                ' value and focus stays on the date box.
                If (dtpVoucherDate.Value < FinStart) Or (dtpVoucherDate.Value > FinEnd) Then
                    MsgBox("Crossing Financial Year Limitations. Please Check?")
                    Exit Sub
                End If
            End If
            If e.KeyChar = Chr(27) Then
                txtVoucherNo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtCustName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustName.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty name is stored as '-'. Enter then adds a grid row and puts the cursor in
            ' the first cell of row 0.
            If txtCustName.Text = "" Then txtCustName.Text = "-"
            Grid.Rows.Add()
            Grid.Focus()
            Grid.CurrentCell = Grid.Item(0, 0)
            Grid.Rows.Item(0).Cells(0).Selected = True
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Edit mode makes cmdSave_Click delete the bill's old rows and postings before writing
        ' them again; the voucher number is locked so the bill being replaced stays the same.
        Flag = 2
        txtVoucherNo.ReadOnly = True
        txtVoucherDate.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim i As Integer, CName As String
        Dim t, ttime As String
        Dim TAmount As Double

        If Flag = 3 Then
            MsgBox("This sale is already been saved.")
            CmdAdd.Focus()
            Exit Sub
        End If

        CName = "CASH"
        TAmount = Val(txtTotalAmount.Text)

        ' Today goes into the CDT columns of every row written below.
        Today = DateValue(CStr(System.DateTime.Now))

        ' Totals are recomputed from the grid first, so the header, item rows and postings all use
        ' the same amount.
        Call CalculateTotals()

        ' For a new bill the number is fetched again at save time, so it reflects bills saved
        ' since the form opened.
        If Flag = 1 Then Call GetVchrNo()
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If

        ' The connection is closed and reopened before BeginTransaction, which also closes any
        ' reader left open by a failed GetVchrNo.
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            ' In edit mode the old rows and ledger postings are deleted on this transaction, so a
            ' failed save brings them back.
            If Flag = 2 Then            '   EDIT MODE
                Call DeleteEntries()
                Call DeleteLedgerEntries()
            End If
            If Flag = 1 Then
                ' A new bill's Cno joins year, company, voucher number and 'SERV'. For example,
                ' voucher 000042 gives FinYear & CompCode & '000042SERV'.
                If txtCno.Text = "" Then txtCno.Text = FinYear & CompCode & txtVoucherNo.Text & "SERV"
            End If
            t = Date.Now.TimeOfDay.ToString
            t = t.Substring(0, 5)

            ' Whether a header with this Cno already exists for the company and year decides
            ' between UPDATE and INSERT below.
            CurrCmd.CommandText = "Select Cno FROM  Consolidate_Trn Where Cno=? And Company_Code=? And Fin_Yr=?"
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
            CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()

            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows Then
                CurrCmd.CommandText = "Update Consolidate_Trn Set COMPANY_CODE=?,CNO=?,CDT='" & Today & "',FIN_YR=?,VTYPE='SERVICES',PR_CODE='CS',VCHRNO=?,VCHRDT='" & dtpVoucherDate.Value.Date & "',CN_GROSS=" & Val(txtTotalAmount.Text) & ",CN_NET=" & Val(txtTotalAmount.Text) & ",CN_DBCR='DR' ,CN_CANC='N',Cn_Person=? WHERE Cno=? And Company_Code=? And Fin_Yr=?"
                CurrCmd.Parameters.Clear()
                ' OleDb ignores parameter names and fills each '?' in the order the values are
                ' added, so this order must follow the placeholders in the SQL text.
                CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
                CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
                CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
                CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("@Person", txtCustName.Text)
                CurrCmd.Parameters.AddWithValue("@WhereCno", txtCno.Text)
                CurrCmd.Parameters.AddWithValue("@WhereCompCode", CompCode)
                CurrCmd.Parameters.AddWithValue("@WhereFinYr", FinYear)
            Else
                CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (COMPANY_CODE,CNO,CDT,FIN_YR,VTYPE,PR_CODE,VCHRNO,VCHRDT,CN_GROSS,CN_NET,CN_DBCR,CN_CANC,Cn_Person) VALUES (?,?,'" & Today & "',?, 'SERVICES',?,?,'" & dtpVoucherDate.Value.Date & "', " & Val(txtTotalAmount.Text) & ", " & Val(txtTotalAmount.Text) & ", 'DR', 'N',?)"
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
                CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
                CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
                CurrCmd.Parameters.AddWithValue("@PrCode", txtCashCode.Text)
                CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
                CurrCmd.Parameters.AddWithValue("@Person", txtCustName.Text)
            End If
            CurrDr.Close()
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            Dim TrdCp, Qty As Double
            '           ACCESS ITEMTRN FILE
            For i = 0 To Grid.Rows.Count - 1
                ' Rows with an empty or '*' code are skipped, and rows with zero quantity are not
                ' written, so blank lines left in the grid do not become items.
                If Grid.Item(0, i).Value = "" Or Grid.Item(0, i).Value = "*" Then Continue For
                ' Column 2 is the rate and column 3 the quantity; Val reads any non-numeric text
                ' as 0.
                TrdCp = Val(Grid.Item(2, i).Value)
                Qty = Val(Grid.Item(3, i).Value)
                If Qty > 0 Then
                    ' Item rows are written with VType 'SERVICE', while the header and ledger use
                    ' 'SERVICES'.
                    CurrCmd.CommandText = "INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,VTYPE,PR_CODE,ITM_PACK,VCHRNO,VCHRDT,ITM_CODE,TR_QISS,TR_TRDCP,Tr_Nrr) VALUES (?, ?, '" & Today & "', 'SERVICE', ?, '1', ?,'" & dtpVoucherDate.Value.Date & "', ?, '" & Qty & "', " & TrdCp & ", ?)"
                    CurrCmd.Parameters.Clear()
                    CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
                    CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
                    CurrCmd.Parameters.AddWithValue("@PrCode", txtCashCode.Text)
                    CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
                    CurrCmd.Parameters.AddWithValue("@ItmCode", CStr(Grid.Item(0, i).Value))
                    CurrCmd.Parameters.AddWithValue("@Nrr", CStr(Grid.Item(1, i).Value))
                    CurrDr.Close()
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            '           ACCESS LEDGERTRN FILE
            CurrCmd.CommandText = "Select Grp_Code from Party_mas Where Pr_Code=?"       'GET GROUPCODE
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@PrCode", "CS")
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                GroupCode = CurrDr("Grp_Code")
            End If
            CurrDr.Close()
            ' Debit posting: party 'CS' is debited with the total and LD_FROM names 'S005' as the
            ' other side. The amount is txtTotalAmount, the sum before service tax, not txtGTotal.
            CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_BANKDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE) Values (?, ?, '" & Today & "', 'SERVICES', ?, 'CS', ?, '" & dtpVoucherDate.Value.Date & "', " & Val(txtTotalAmount.Text) & ", '0', 'S005', '-', ?,'-','-','" & dtpVoucherDate.Value.Date & "','" & dtpVoucherDate.Value.Date & "','-','" & dtpVoucherDate.Value.Date & "','0','0','" & dtpVoucherDate.Value.Date & "','N')"
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
            CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
            CurrCmd.Parameters.AddWithValue("@GrpCode", GroupCode)
            CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
            CurrCmd.ExecuteNonQuery()

            ' The credit posting takes its group code from the 'SERVICE' party's record; if none
            ' is found, GroupCode keeps the value from the debit lookup.
            CurrCmd.CommandText = "Select Grp_Code from Party_mas Where Pr_Code='SERVICE'"       'GET GROUPCODE
            CurrCmd.Parameters.Clear()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                GroupCode = CurrDr("Grp_Code")
                CurrDr.Close()
            Else : CurrDr.Close()
            End If

            ' Credit posting: 'S005' is credited with the same amount and LD_FROM names 'CS', so
            ' the two postings balance.
            CurrCmd.CommandText = "insert Into Ledger_Trn(COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,LD_NRTN,FIN_YR,LD_CQ,LD_CHQDEP,LD_DEPDT,LD_BANKDT,LD_CHQNO,LD_CHQDT,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE) Values (?, ?, '" & Today & "', 'SERVICES', ?, 'S005', ?, '" & dtpVoucherDate.Value.Date & "', '0', " & Val(txtTotalAmount.Text) & ", 'CS', '-', ?,'-','-','" & dtpVoucherDate.Value.Date & "','" & dtpVoucherDate.Value.Date & "','-','" & dtpVoucherDate.Value.Date & "','0','0','" & dtpVoucherDate.Value.Date & "','N')"
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
            CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
            CurrCmd.Parameters.AddWithValue("@GrpCode", GroupCode)
            CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
            CurrCmd.ExecuteNonQuery()
            ' Header, items and both postings are committed together; an error at any step before
            ' this goes to the Catch and rolls all of them back.
            CurrTrans.Commit()
            ' The two ledgers' balances are corrected once their postings are saved.
            CorrectLedgerBalance("CS")   'correct ledger party bal
            CorrectLedgerBalance("S005")   'correct ledger party bal
            Console.WriteLine("The records has been saved.")

            CurrConn.Close()
            ' Mode 3 blocks a second save of the same bill until Add is pressed.
            Flag = 3

            ' With DirectPrint cleared, cmdPrint_Click leaves the report window open after the
            ' save.
            DirectPrint = False
            PrintYN = False
            Call cmdPrint_Click(sender, e)
            CmdAdd.Enabled = True

        Catch ex As Exception
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CalculateTotals()
        Dim i As Integer
        ' Each row's amount in column 4 is rate times quantity, and the total is their sum. For
        ' example, rows of 150 x 2 and 100 x 1 total 400.
        txtTotalAmount.Text = 0
        For i = 0 To Grid.Rows.Count - 1
            Grid.Item(4, i).Value = Val(Grid.Item(2, i).Value) * Val(Grid.Item(3, i).Value)
            txtTotalAmount.Text = Val(txtTotalAmount.Text) + Val(Grid.Item(4, i).Value)
            Grid.Rows.Item(i).HeaderCell.Value = (i + 1).ToString
            Grid.Rows.Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
        Next
        ' Tax is the total times the percentage over 100, and the grand total is rounded to two
        ' places. For example, 400 at 10% gives a tax of 40 and a grand total of 440.
        txtServTaxAmt.Text = Val(txtTotalAmount.Text) * Val(txtServTaxPer.Text) / 100
        txtGTotal.Text = Math.Round(Val(txtTotalAmount.Text) + Val(txtServTaxAmt.Text), 2).ToString
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' The bill's rows and postings are deleted on one transaction, so an error part way undoes
        ' the delete and is shown instead of the success message.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        Try
            Call DeleteEntries()
            Call DeleteLedgerEntries()
            CurrTrans.Commit()
        Catch ex As Exception
            CurrTrans.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' The two ledgers' balances are corrected again now that their postings are gone.
        CorrectLedgerBalance("CS")
        CorrectLedgerBalance("S005")
        MsgBox("Service Bill Deleted.")
        ' After a delete the form goes back to add mode with the next free number.
        Call CmdAdd_Click(sender, e)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' The grand total is converted by NtoC, and amount then takes AcptAmt.
        Dim amount As String = NtoC(Val(txtGTotal.Text))
        amount = AcptAmt
        Dim MsgData As String = ""

        MsgData = "SERVICE CHARGES"

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' The UPDATE has no WHERE clause, so Message2 is set to 'SERVICE CHARGES' on every
        ' Sale_Message row before the report opens.
        CurrCmd = New OleDbCommand("UPDATE Sale_Message SET Message2='" & MsgData & "'", CurrConn)
        CurrCmd.ExecuteNonQuery()
        CmdAdd.Enabled = True

        ' These shared values tell the report which voucher type, bill number and Cno to show.
        ReportName = "SERVICE CHARGES"
        VchrType = "SERVICES"
        InvoiceType = VchrType
        TextVoucherNo = txtVoucherNo.Text
        LedgerBillNo = txtVoucherNo.Text
        LedgerCno = txtCno.Text
        Dim rpt As rptViewer
        rpt = New rptViewer
        rpt.MdiParent = MainForm
        rpt.Show()
        ' The report is shown as a child of MainForm and closed straight away when FormClose or
        ' DirectPrint is set.
        If FormClose = True Or DirectPrint = True Then
            rpt.Close()
        End If

    End Sub

    ''' <summary>
    ''' Deletes the bill's header and item rows inside CurrTrans, so callers must begin the
    ''' transaction before calling.
    ''' </summary>
    Private Sub DeleteEntries()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' The header is matched on Cno, voucher number, 'SERVICES', year and company.
        CurrCmd = New OleDbCommand("Delete from Consolidate_Trn WHERE Cno=? And Vchrno=? And VType='SERVICES' And Fin_Yr=? And Company_Code=?", CurrConn, CurrTrans)
        CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
        CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
        CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
        CurrCmd.ExecuteNonQuery()
        ' Item rows are matched on Cno, voucher number, 'SERVICE' and company, with no year
        ' condition.
        CurrCmd = New OleDbCommand("Delete from Item_Trn WHERE Cno=? And Vchrno=? And VType='SERVICE' And Company_Code=?", CurrConn, CurrTrans)
        CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
        CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
        CurrCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Each posting's party balance is corrected through CorrectLedgerBalance before all ledger
    ''' rows for this Cno and company are deleted. An error is shown and passed on to the caller,
    ''' which rolls back.
    ''' </summary>
    Private Sub DeleteLedgerEntries()
        Dim PrCode As String
        Dim LdAmtdr, LdAmtCr As Double
        Try
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDbCommand("Select * FROM Ledger_trn Where Cno=? and Company_Code=?", CurrConn, CurrTrans)
            CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
            CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
            ' The reader is opened on the transaction, so it sees rows written earlier in the same
            ' save.
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                While CurrDr.Read
                    PrCode = CurrDr("Pr_Code").ToString
                    LdAmtdr = Val(CurrDr("Ld_Amtdr").ToString)
                    LdAmtCr = Val(CurrDr("Ld_Amtcr").ToString)
                    CorrectLedgerBalance(PrCode)    'correct bal
                End While
                ' All of the Cno's ledger rows for the company go in one delete, including both
                ' postings written by cmdSave_Click.
                CurrCmd = New OleDbCommand("Delete FROM Ledger_Trn Where Cno=? and Company_Code=?", CurrConn, CurrTrans)
                CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
                CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
                CurrCmd.ExecuteNonQuery()
                CurrDr.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message + " Error in Delete Ledger")
            Throw
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads an existing bill by voucher number from Cons_Party. If found, the form switches to
    ''' edit mode and fills the header and grid; if not, the form stays as it was.
    ''' </summary>
    Private Sub MoveFields()
        Dim rsSale As OleDbDataReader

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & txtVoucherNo.Text, 6)

        CurrCmd = New OleDbCommand("SELECT *  from Cons_Party WHERE VType='SERVICES' And Vchrno=? And Fin_Yr=? And Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
        CurrCmd.Parameters.AddWithValue("@CompCode", CompCode)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' Mode 2 makes a later save replace this bill instead of adding a new one.
            Flag = 2
            txtVoucherNo.ReadOnly = True
            txtVoucherDate.Focus()
            txtVoucherNo.Text = CurrDr("Vchrno").ToString
            dtpVoucherDate.Value = CurrDr("Vchrdt")
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            txtCno.Text = CurrDr("Cno").ToString
            txtTotalAmount.Text = CurrDr("Cn_Net").ToString
            ' The party code from the stored bill fills txtCashCode, which the INSERT branch of
            ' cmdSave_Click writes as PR_CODE.
            txtCashCode.Text = CurrDr("Pr_Code").ToString           'Customer Code
            txtCustName.Text = CurrDr("Cn_Person").ToString
            CurrDr.Close()
            ' The grid rows are read by Cno, so txtCno must be filled before GridValue runs.
            Call GridValue()
        Else
            CurrDr.Close()
            txtVoucherDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Refills the grid from Print_File rows for the bill's Cno, one grid row per record, and
    ''' recomputes each amount as rate times quantity.
    ''' </summary>
    Private Sub GridValue()
        cRow = 0
        Grid.Rows.Clear()

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        CurrCmd = New OleDbCommand("SELECT *  from Print_File WHERE Cno=? And  VType='SERVICES'", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", txtCno.Text)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            Grid.Rows.Add()
            Grid.Item(0, cRow).Value = CurrDr("Itm_Code").ToString
            Grid.Item(1, cRow).Value = CurrDr("Tr_Nrr").ToString
            Grid.Item(2, cRow).Value = CurrDr("TR_TRDCP").ToString
            Grid.Item(3, cRow).Value = CurrDr("TR_QISS").ToString
            Grid.Item(4, cRow).Value = Val(Grid.Item(2, cRow).Value) * Val(Grid.Item(3, cRow).Value)
            cRow = cRow + 1
        End While
        CurrDr.Close()
    End Sub

    Private Sub txtServTaxPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtServTaxPer.KeyPress
        ' Tax and grand total are recalculated from the percentage box on each key press, without
        ' recomputing row amounts.
        txtServTaxAmt.Text = Val(txtTotalAmount.Text) * Val(txtServTaxPer.Text) / 100
        txtGTotal.Text = Math.Round(Val(txtTotalAmount.Text) + Val(txtServTaxAmt.Text), 2).ToString
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Remembers the cell just entered, so the key handlers act on the right row and column.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        Try
            If e.KeyChar = ChrW(Keys.Enter) Then
                ' Enter in the name column looks up the service. An empty code first opens the
                ' masServices dialog in 'SHELP' mode, which returns its pick through ccCode and
                ' ccName; otherwise the typed code is used.
                If cCol = 1 Then
                    If Grid.Item(0, cRow).Value = "" Then
                        ProcedureName = "SHELP"
                        Using frm As New masServices
                            frm.ShowDialog()
                        End Using
                        Grid.Item(0, cRow).Value = ccCode
                        Grid.Item(1, cRow).Value = ccName
                    Else
                        ccCode = Grid.Item(0, cRow).Value
                    End If
                    If CurrConn.State = ConnectionState.Closed Then
                        CurrConn.Open()
                    End If

                    CurrCmd = New OleDbCommand("SELECT * FROM Service_Mas WHERE Code=?", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Code", ccCode)
                    CurrDr = CurrCmd.ExecuteReader
                    ' A known code fills code, name and rate, with '-' or '0' for NULL fields, and
                    ' moves to the rate cell; an unknown code sends the cursor back to the code
                    ' cell.
                    If CurrDr.HasRows Then
                        CurrDr.Read()
                        Grid.Item(0, cRow).Value = IIf(Not IsDBNull(CurrDr("Code")), CurrDr("Code"), "-")     'code
                        Grid.Item(1, cRow).Value = IIf(Not IsDBNull(CurrDr("Services")), CurrDr("Services"), "-")
                        Grid.Item(2, cRow).Value = IIf(Not IsDBNull(CurrDr("Rate")), CurrDr("Rate"), "0")    'rate
                        Grid.CurrentCell = Grid.Item(2, cRow)
                        Grid.Rows.Item(cRow).Cells(2).Selected = True
                    Else
                        Grid.CurrentCell = Grid.Item(0, cRow)
                        Grid.Rows.Item(cRow).Cells(0).Selected = True
                    End If
                    CurrDr.Close()
                End If
                ' Enter in the amount column updates the totals and opens a new row, with the
                ' cursor in its code cell.
                If cCol = 4 Then
                    CalculateTotals()
                    Grid.Rows.Add()
                    Grid.CurrentCell = Grid.Item(0, cRow + 1)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message + " Error Grid Keypress.")
        End Try
    End Sub

    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        ' Delete in the code or name column blanks both, so cmdSave_Click skips that row.
        If e.KeyData = Keys.Delete And (cCol = 0 Or cCol = 1) Then
            Grid.Item(0, cRow).Value = ""
            Grid.Item(1, cRow).Value = ""
        End If

        ' The End key recalculates the totals and saves the bill.
        If e.KeyData = Keys.End Then
            CalculateTotals()
            Call cmdSave_Click(sender, e)
        End If
        If cCol = 4 And e.KeyData = Keys.Return Then
            CalculateTotals()
            Grid.Rows.Add()
            Grid.CurrentCell = Grid.Item(0, cRow + 1)
        End If
    End Sub

    Private Sub cboDoctor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter moves the cursor on to the customer name.
        If e.KeyChar = Chr(13) Then txtCustName.Focus()
    End Sub
End Class
