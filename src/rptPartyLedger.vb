' Builds a party's account ledger in a grid for a chosen date range, lets the user open the
' voucher behind any row, and sends the grid to a printed report. The opening balance comes from
' the party master plus every entry dated before the range. Each entry inside the range is then
' listed with a running balance, its side (DR or CR) and a final totals row. The form talks to
' other forms only through shared module-level values such as LCode, ReportType, FilterCode,
' ProcedureName, FromDateString, BillLedger and the Ledger* fields. The intended order is: pick a
' party with Enter in the code box, set the dates, press OK (which calls LedgerDetail), then
' print, drill down or bookmark.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource


Public Class RptPartyLedger
    ''' <summary>
    ''' Row index with two roles. LedgerDetail uses it as the next row to write. After that,
    ''' Grid_CellEnter sets it to the row the user is on, and the drill-down, narration and bookmark
    ''' handlers read it.
    ''' </summary>
    Dim CurrentRow As Integer
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year pieces cut from a dd/MM/yyyy text box. NewDt is
    ''' the rebuilt string handed to DateValue. All of them are reused by every date-splitting block
    ''' in the form.
    ''' </summary>
    Dim d1, d2, d3, NewDt, FromDate, ToDate, BillDate As String
    Dim clType As String
    Dim nD As Date
    Dim Pr_Obal As Double
    ''' <summary>
    ''' Running debit and credit sums in LedgerDetail. They start from the party master's opening
    ''' balance, take in every entry before the range, then every entry inside it.
    ''' </summary>
    Dim nDrAmt, nCrAmt As Double
    Dim DebitTotal, CreditTotal As Double
    ''' <summary>
    ''' Always stored as a non-negative amount; whether it is a debit or credit balance is kept
    ''' separately in clType.
    ''' </summary>
    Dim nBalance As Double
    Dim amtdr, amtcr As Double
    Dim ObalDr, ObalCr As Double
    ''' <summary>
    ''' Each flag uses "Y" for checked, and "", "-" or Nothing for unchecked. xCq is read per grid
    ''' row; xChecked is for the whole party and lives only in this form.
    ''' </summary>
    Dim xCq, xChecked As String
    Dim cRow As Integer
    Dim InvType As String
    Private Sub RptPartyLedger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a screen judged large enough the form is maximized with its panel centred; otherwise
        ' the form scrolls and sizes itself to its contents.
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' LCode and LName are shared values left by whichever form opened this one. The default
        ' range runs from the financial-year start (FinStart) to today.
        txtLcode.Text = LCode
        LblPrName.Text = LName
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        Grid.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)

        ' The text is dd/MM/yyyy, so characters 1-2 are the day, 4-5 the month and 7-10 the year.
        ' When SysDateFormate is "A", the pieces are reordered month-first so DateValue reads them
        ' as the system expects.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        ' Setting the picker fires dtpFromDate_ValueChanged, which rewrites txtFromDate from the
        ' parsed date.
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)

        ' ReportType is set by the caller. It changes the heading here, the lookup filter in
        ' txtLcode_KeyPress and the report name in cmdPrintRep_Click.
        If ReportType = "CASH" Then
            lblHeader.Text = "CASH BOOK"
        End If

        If ReportType = "BANK" Then
            lblHeader.Text = "BANK BOOK"
        End If
        txtLcode.Focus()
    End Sub
    ''' <summary>
    ''' Empties the party, the dates, the grid and the narration label.
    ''' </summary>
    Private Sub Clear()
        txtLcode.Clear()
        LblPrName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()
        Grid.Rows.Clear()
        LblNarration.Text = ""
    End Sub
    ''' <summary>
    ''' Maximizes the form and centres Panel1 across the full working-area width and the top 85% of
    ''' its height. For example, with a 1366x768 area and an 800x500 panel, ScreenY is 768 - 115.2,
    ''' stored as 653. The panel then sits at Left 283 and Top (653-500)/2 = 76.5, which is stored
    ''' as 76.
    ''' </summary>
    Sub Center_Form()
        Dim sSize As Size
        Dim ScreenX, ScreenY As Integer
        sSize = Screen.PrimaryScreen.WorkingArea.Size
        ScreenX = sSize.Width
        ScreenY = sSize.Height - sSize.Height * 0.15
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (ScreenX - Me.Panel1.Width) / 2
        Me.Panel1.Top = (ScreenY - Me.Panel1.Height) / 2
    End Sub
    Private Sub txtLcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLcode.KeyPress
        Try
            ' Enter on an empty code opens the masParty lookup as a modal dialog. FilterCode is
            ' "001" for the cash book and "002" for the bank book, and ProcedureName "PHELP"
            ' selects lookup mode. The chosen code comes back through the shared LCode.
            If e.KeyChar = vbCr Then
                If txtLcode.Text = "" Then
                    FilterCode = ""
                    If ReportType = "CASH" Then
                        FilterCode = "001"
                    End If
                    If ReportType = "BANK" Then
                        FilterCode = "002"
                    End If
                    ProcedureName = "PHELP"
                    Using frm As New masParty
                        frm.ShowDialog()
                    End Using
                    txtLcode.Text = LCode
                End If
                ' Both shared values are cleared so later forms that read them are not left in
                ' lookup mode.
                ProcedureName = ""
                FilterCode = ""
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' Confirms the code exists and replaces the typed text with the stored code and
                ' name. On failure the box is emptied and focus stays on it.
                CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtLcode.Text = CurrDr!Pr_Code.ToString
                    LblPrName.Text = CurrDr!Pr_Name.ToString
                    CurrDr.Close()
                    txtFromDate.Focus()
                Else
                    CurrDr.Close()
                    MessageBox.Show("No Code Exist")
                    txtLcode.Clear()
                    txtLcode.Focus()
                    Exit Sub
                End If
                txtFromDate.Focus()
                txtFromDate.SelectAll()
            End If
            ' Escape clears the shared party selection as well as the controls before closing, so
            ' the next form that reads LCode and LName starts empty.
            If e.KeyChar = Chr(27) Then
                LCode = ""
                LName = ""
                txtLcode.Clear()
                LblPrName.Text = ""
                Me.Close()
            End If
            ' Brings the button caption and label in line with the party checked flag as this form
            ' last set it.
            If xChecked = "Y" Then
                btnBookMarkLedger.Text = "Uncheck Ledg&er"
                lblChecked.Text = "This ledger is checked."
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid in three passes on the shared CurrConn, each closing CurrDr before the next
    ''' query. First the master's opening balance, then entries before FromDateString (summed, not
    ''' shown), then entries in the range (one row each, with a running balance). Worked example:
    ''' master debit 1000 and earlier entries of 200 Dr and 500 Cr give 1200 - 500 = 700 DR. A later
    ''' row of 900 Cr gives 1200 - 1400 = -200, shown as 200 CR.
    ''' </summary>
    Private Sub LedgerDetail()
        Dim amttotal, amtTotal1 As Double
        Dim amttotaldr, amttotalcr As Double
        amttotal = 0
        amtTotal1 = 0
        Dim InvDate, InvNo As String
        Dim inputString, newdate, tdate As String
        Dim VType, InvoiceType As String
        Dim xBillNo, CityName, Address As String
        InvDate = ""
        xBillNo = ""
        CityName = ""
        Address = ""
        InvoiceType = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            Grid.Rows.Clear()
            CurrentRow = 0
            nBalance = 0.0
            nDrAmt = 0.0
            nCrAmt = 0.0
            amtdr = 0.0
            amtcr = 0.0
            CurrCmd = New OleDb.OleDbCommand("Select * from Party_mas Where  Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                Address = Replace(CurrDr!Pr_Address.ToString, "'", "''")
                CityName = Replace(CurrDr!City_Name.ToString, "'", "''")
                ' Only one side of the master opening balance is taken. The debit figure wins when
                ' it is positive; the credit figure is used only when the debit is not positive.
                If Val(CurrDr!Pr_OBalDr.ToString) > 0 Then
                    nDrAmt = nDrAmt + Val(CurrDr!Pr_ObalDr.ToString)
                ElseIf Val(CurrDr!Pr_OBalCr.ToString) > 0 Then
                    nCrAmt = nCrAmt + Val(CurrDr!Pr_ObalCr.ToString)
                End If

                nBalance = nDrAmt - nCrAmt
                ' A balance of exactly zero is labelled CR. A negative balance is flipped
                ' positive, with the side carried in clType.
                If nBalance > 0.0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = -nBalance
                End If
            End If
            CurrDr.Close()
            ' FromDateString and ToDateString are literal SQL date text built by cmdOk_Click, so
            ' that method must run first. The party code is passed as a positional OleDb
            ' parameter.
            strSQL = "Select * from Party_Ledger Where Pr_Code=? And Vchrdt < " & FromDateString & ""
            strSQL = strSQL & " ORDER BY VchrDt,VchrNo"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                ' These entries are only added into the running sums, so the opening row reflects
                ' everything dated before the range.
                While CurrDr.Read
                    amtdr = Val(CurrDr!Ld_Amtdr.ToString)
                    amtcr = Val(CurrDr!Ld_Amtcr.ToString)
                    nDrAmt = nDrAmt + amtdr
                    nCrAmt = nCrAmt + amtcr
                End While
                nBalance = Math.Round(nDrAmt - nCrAmt, 2)
                If nBalance > 0.0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = -nBalance
                End If
            End If
            ' The opening row uses column 2 for the label, column 5 for the unformatted balance
            ' and column 6 for the side. It is always written, even when the party or earlier
            ' entries are missing.
            Grid.Rows.Add()
            Grid.Item(2, CurrentRow).Value = "OPENING BALANCE"
            Grid.Item(5, CurrentRow).Value = nBalance.ToString
            Grid.Item(6, CurrentRow).Value = clType
            CurrentRow = CurrentRow + 1
            CurrDr.Close()
            strSQL = "Select * from Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")"
            strSQL = strSQL & " ORDER BY VchrDt,VchrNo"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                While CurrDr.Read()
                    Grid.Rows.Add()
                    amtdr = Val(CurrDr!Ld_Amtdr.ToString)
                    amtcr = Val(CurrDr!Ld_Amtcr.ToString)
                    ' amttotaldr and amttotalcr cover only the in-range entries, for the totals
                    ' row. nDrAmt and nCrAmt also carry the opening amounts, for the running
                    ' balance.
                    amttotaldr = amttotaldr + amtdr
                    amttotalcr = amttotalcr + amtcr
                    nDrAmt = nDrAmt + amtdr
                    nCrAmt = nCrAmt + amtcr
                    nBalance = Math.Round(nDrAmt - nCrAmt, 2)
                    If nBalance > 0 Then
                        clType = "DR"
                    Else
                        clType = "CR"
                        nBalance = -nBalance
                    End If
                    ' The columns are: 0 date, 1 voucher number, 2 voucher type, 3 debit, 4
                    ' credit, 5 balance, 6 side, 7 narration, 8 other party, 9 party code, 10 Cno,
                    ' 11 metal, 12 invoice type, 13 cheque mark. Columns 1, 2 and 9-13 feed
                    ' Grid_KeyPress and the entry bookmark.
                    Grid.Item(0, CurrentRow).Value = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
                    Grid.Item(1, CurrentRow).Value = CurrDr!Vchrno.ToString
                    Grid.Item(2, CurrentRow).Value = CurrDr!Vtype.ToString
                    Grid.Item(3, CurrentRow).Value = Format(amtdr, "0.00")
                    Grid.Item(4, CurrentRow).Value = Format(amtcr, "0.00")
                    Grid.Item(5, CurrentRow).Value = Format(nBalance, "0.00")
                    Grid.Item(6, CurrentRow).Value = clType
                    ' Single quotes are stored doubled in the grid. cmdPrintRep_Click turns them
                    ' back to single quotes when copying to the report table.
                    Grid.Item(7, CurrentRow).Value = Replace(CurrDr!Ld_Nrtn.ToString, "'", "''")
                    Grid.Item(8, CurrentRow).Value = Replace(CurrDr!FromParty.ToString, "'", "''")
                    ' Receipts are drawn dark green and payments maroon; other voucher types keep
                    ' the default colour.
                    If CurrDr!VType = "CHEQUE RECEIVED" Or CurrDr!VType = "CASH RECEIVED" Then
                        Grid.Rows(CurrentRow).DefaultCellStyle.ForeColor = Color.DarkGreen
                    ElseIf CurrDr!Vtype = "CHEQUE PAYMENT" Or CurrDr!VType = "CASH PAYMENT" Then
                        Grid.Rows(CurrentRow).DefaultCellStyle.ForeColor = Color.Maroon
                    End If

                    Grid.Item(9, CurrentRow).Value = CurrDr!Pr_Code.ToString
                    Grid.Item(10, CurrentRow).Value = CurrDr!Cno.ToString   '  cno for chq payment received, challan no, 
                    Grid.Item(11, CurrentRow).Value = CurrDr!Ld_Metal.ToString
                    Grid.Item(12, CurrentRow).Value = CurrDr!Invoice_Type.ToString
                    Grid.Item(13, CurrentRow).Value = CurrDr!Ld_CQ.ToString
                    CurrentRow = CurrentRow + 1
                End While
                ' The totals row is added only when the range has entries. It fills just the debit
                ' and credit columns and leaves the balance cell empty, so printing skips it.
                Grid.Rows.Add()
                Grid.Item(3, CurrentRow).Value = Format(amttotaldr, "0.00")
                Grid.Item(4, CurrentRow).Value = Format(amttotalcr, "0.00")
            End If
            CurrDr.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the report table TempFile on the TCn connection from the grid, then opens rptViewer
    ''' as an MDI child of MainForm.
    ''' </summary>
    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click
        Dim InvDate, nY, nM As String
        PrName = LblPrName.Text
        Try
            If TCn.State = ConnectionState.Closed Then TCn.Open()
            ' Every earlier row is deleted first, so the report shows only the current grid.
            CurrCmd = New OleDb.OleDbCommand("Delete from Tempfile", TCn)
            CurrCmd.ExecuteNonQuery()
            For i As Integer = 0 To Grid.Rows.Count - 1
                ' A row is copied only when its balance cell has text. Rows with an empty or
                ' Nothing balance cell, such as the totals row, are left out.
                If Grid.Item(5, i).Value <> "" Then
                    InvDate = Grid.Item(0, i).Value
                    nY = Mid(InvDate, 7, 4)
                    nM = Mid(InvDate, 4, 2)
                    Dim nMonth As String = ReturnMonthName(Val(nM))

                    InvDate = Mid(InvDate, 4, 2) & "/" & Mid(InvDate, 1, 2) & "/" & Mid(InvDate, 7, 4)
                    ' TN30 gets the grid position plus one to keep row order. Debit, credit and
                    ' balance are written into the SQL text through Val, so an empty cell becomes
                    ' 0. The text columns go in as positional parameters in the order they are
                    ' added below.
                    CurrCmd = New OleDb.OleDbCommand("insert Into TempFile (Company_Name,TN30,TFLD3,TFLD5,TFLD8,TFLD4,TN1,TN2,TN3,TFLD6,TFLD11,TFLD12) Values " & "(?,'" & i + 1 & "',?,?,?,?," & _
                                                     Val(Grid.Item(3, i).Value) & "," & Val(Grid.Item(4, i).Value) & "," & Val(Grid.Item(5, i).Value) & ",?,?,?)", TCn)
                    CurrCmd.Parameters.AddWithValue("@Company_Name", CompName & "")
                    CurrCmd.Parameters.AddWithValue("@TFLD3", Grid.Item(0, i).Value & "")
                    CurrCmd.Parameters.AddWithValue("@TFLD5", Grid.Item(2, i).Value & "")
                    ' Narration and other-party text are joined with two spaces, and doubled
                    ' quotes are turned back into single ones.
                    CurrCmd.Parameters.AddWithValue("@TFLD8", Replace(CStr(Grid.Item(7, i).Value + "  " + Grid.Item(8, i).Value), "''", "'") & "")
                    CurrCmd.Parameters.AddWithValue("@TFLD4", Grid.Item(1, i).Value & "")
                    CurrCmd.Parameters.AddWithValue("@TFLD6", Grid.Item(6, i).Value & "")
                    CurrCmd.Parameters.AddWithValue("@TFLD11", txtLcode.Text)
                    CurrCmd.Parameters.AddWithValue("@TFLD12", LblPrName.Text)
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            ' For the cash and bank books ReportName keeps whatever value was already set; every
            ' other ledger uses "PARTY LEDGER".
            If ReportType = "CASH" Or ReportType = "BANK" Then
            Else
                ReportName = "PARTY LEDGER"
            End If
            Dim frm As rptViewer
            frm = New rptViewer
            frm.MdiParent = MainForm
            frm.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the shared voucher selectors on every key. On Enter, it publishes the current row's
    ''' number, type, party, Cno and invoice type, then opens the matching voucher form. BillLedger
    ''' = True lets that form know it was opened from the ledger.
    ''' </summary>
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        Try
            LedgerBillNo = ""
            LedgerCno = ""
            VchrType = ""
            LedgerSeries = ""
            InvType = ""
            If e.KeyChar = vbCr Then
                BillLedger = True
                LedgerBillNo = Grid.Item(1, CurrentRow).Value
                VchrType = Grid.Item(2, CurrentRow).Value
                LedgerParty = Grid.Item(9, CurrentRow).Value
                LedgerCno = Grid.Item(10, CurrentRow).Value
                InvType = Grid.Item(12, CurrentRow).Value
                If VchrType = "OPENING STOCK" Then
                    MsgBox("You Can't See Opening Balance")
                    Exit Sub
                ElseIf (VchrType = "SALE INVOICE" Or VchrType = "SALE CHALLAN") And InvType <> "EXP" Then
                    Dim frm As trnSaleBarcode
                    frm = New trnSaleBarcode
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf (VchrType = "SALE INVOICE" Or VchrType = "SALE CHALLAN") And InvType = "EXP" Then
                    Dim frm As trnSaleIncomeExps
                    frm = New trnSaleIncomeExps
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf (VchrType = "PURCHASE INVOICE" Or VchrType = "PURCHASE CHALLAN") And InvType <> "EXP" Then
                    Dim frm As trnPurchase
                    frm = New trnPurchase
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf (VchrType = "PURCHASE INVOICE" Or VchrType = "PURCHASE CHALLAN") And InvType = "EXP" Then
                    ' For expense purchases, ProcedureName "EXPENSES" is set before the shared
                    ' income/expense form opens; sales reach the same form without it.
                    ProcedureName = "EXPENSES"
                    Dim frm As trnSaleIncomeExps
                    frm = New trnSaleIncomeExps
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf VchrType = "GIRVI RECEIVED" Then
                    Dim frm As trnGirviRecd
                    frm = New trnGirviRecd
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf VchrType = "GIRVI LOAN" Then
                    Dim frm As trnLoanAcc
                    frm = New trnLoanAcc
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf VchrType = "GIRVI TRANSFER" Then
                    Dim frm As trnGirviTfr
                    frm = New trnGirviTfr
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf VchrType = "JOURNAL VOUCHER" Then
                    Dim frm As trnJournalVoucher
                    frm = New trnJournalVoucher
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf VchrType = "CHEQUE PAYMENT" Or VchrType = "CHEQUE RECEIVED" Then
                    Dim frm As trnBankVoucher
                    frm = New trnBankVoucher
                    frm.MdiParent = MainForm
                    frm.Show()
                ElseIf VchrType = "CASH PAYMENT" Or VchrType = "CASH RECEIVED" Then
                    Dim frm As trnCashVoucher
                    frm = New trnCashVoucher
                    frm.MdiParent = MainForm
                    frm.Show()
                Else
                    If CurrentRow > 0 Then CurrentRow = CurrentRow
                End If
            End If
            ' Escape closes the ledger from the grid.
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps CurrentRow on the row the cursor enters, so the key and bookmark handlers act on the
    ''' visible selection.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        EnterKey = False
        CurrentRow = e.RowIndex
    End Sub
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        ' Shows the other-party text (column 8) of the current row under the grid.
        LblNarration.Text = IIf(Not IsDBNull(Grid.Item(8, CurrentRow).Value), Grid.Item(8, CurrentRow).Value, "")
        ' Setting the current cell to itself and marking the key handled stops the grid's default
        ' move to the next row on Enter. Grid_KeyPress then still sees the row the user pressed
        ' Enter on.
        If e.KeyCode = Keys.Return Then
            Dim columnCount As Integer = Grid.ColumnCount
            Dim RowCount As Integer = Grid.RowCount
            Dim Current_Cell As DataGridViewCell
            Current_Cell = Grid.CurrentCell
            Grid.CurrentCell = Grid.Item(Current_Cell.ColumnIndex, Current_Cell.RowIndex)
            e.Handled = True

        End If
    End Sub
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        ' Repeats the label update after arrow keys, once CellEnter has moved CurrentRow.
        LblNarration.Text = IIf(Not IsDBNull(Grid.Item(8, CurrentRow).Value), Grid.Item(8, CurrentRow).Value, "")
    End Sub
    ''' <summary>
    ''' Checks the inputs, parses both dates, builds the shared SQL date literals and then calls
    ''' LedgerDetail.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtLcode.Text = "" Then
            MsgBox("Select Party")
            txtLcode.Focus()
            Exit Sub
        End If

        ' Len returns an Integer, so "10" is compared as the number 10. Only text of exactly ten
        ' characters, as in dd/MM/yyyy, gets through.
        If Not Len(txtFromDate.Text) = "10" Then
            MsgBox("Enter correct date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        If Not Len(txtToDate.Text) = "10" Then
            MsgBox("Enter correct date.")
            txtToDate.Focus()
            Exit Sub
        End If
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        ' SQL Server gets a quoted month-first literal. Any other database gets a DateValue('...')
        ' call built from the date converted to text with the current culture. Both forms are
        ' spliced straight into LedgerDetail's SQL.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            FromDateString = "'" & FromDate & "'"
            ToDateString = "'" & ToDate & "'"
        Else
            FromDate = DateValue(dtpFromDate.Value)
            ToDate = DateValue(dtpToDate.Value)
            FromDateString = "DateValue('" & FromDate & "')"
            ToDateString = "DateValue('" & ToDate & "')"
        End If
        ' dFromDate, dToDate and BillLedger are shared values. They are left set for forms opened
        ' later from this ledger.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value
        BillLedger = False

        LedgerDetail()
        Grid.Focus()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Keeps the text box in dd/MM/yyyy whenever the picker changes, including when code sets the
    ''' picker.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        Try
            If e.KeyChar = vbCr Then
                ' ConvertDate fills the shared ReturnDate (the normalized text) and xValidDate.
                ' The picker is updated only when xValidDate parses as a date; otherwise focus
                ' stays on the box.
                ConvertDate(txtFromDate.Text)
                txtFromDate.Text = ReturnDate
                If IsDate(xValidDate) Then
                    dtpFromDate.Value = xValidDate
                Else
                    MsgBox("Eh? Error in date.")
                    txtFromDate.Focus()
                    Exit Sub
                End If
                txtToDate.Focus()
            End If
            ' Escape clears this date and steps back to the party code.
            If e.KeyChar = Chr(27) Then
                txtFromDate.Clear()
                txtLcode.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        Try
            If e.KeyChar = vbCr Then
                ConvertDate(txtToDate.Text)
                txtToDate.Text = ReturnDate
                If IsDate(xValidDate) Then
                    dtpToDate.Value = xValidDate
                Else
                    MsgBox("Eh? Error in date.")
                    txtToDate.Focus()
                    Exit Sub
                End If
                cmdOk.Focus()
            End If
            ' Escape clears the end date and steps back to the start date.
            If e.KeyChar = Chr(27) Then
                txtToDate.Clear()
                txtFromDate.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Restores the defaults used on load: empty party and grid, with the range from the
    ''' financial-year start to today.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtLcode.Clear()
        txtFromDate.Clear()
        txtToDate.Clear()
        Grid.Rows.Clear()
        txtLcode.Focus()

        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
    End Sub
    ''' <summary>
    ''' Toggles the cheque mark for the current row. "" or "-" becomes "Y" and the row turns coral;
    ''' anything else becomes "-", the grid cell is emptied and the row turns white.
    ''' </summary>
    Private Sub btnBookMarkEntry_Click(sender As Object, e As EventArgs) Handles btnBookMarkEntry.Click
        Dim xCno As String
        Dim xPrCode As String
        xCno = Grid.Item(10, CurrentRow).Value
        xCq = Grid.Item(13, CurrentRow).Value
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If xCq = "" Or xCq = "-" Then
            ' The update matches on party code and Cno (column 10), so it reaches every Ledger_Trn
            ' record of this party that shares that Cno.
            CurrCmd = New OleDb.OleDbCommand("UPDATE Ledger_Trn SET Ld_CQ = 'Y' WHERE Pr_Code=? And Cno = ?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno & "")
            CurrCmd.ExecuteNonQuery()
            Grid.Item(13, CurrentRow).Value = "Y"
            Grid.Rows(CurrentRow).DefaultCellStyle.BackColor = Color.Coral
        Else
            CurrCmd = New OleDb.OleDbCommand("UPDATE Ledger_Trn SET Ld_CQ = '-' WHERE Pr_Code=? And Cno = ?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
            CurrCmd.Parameters.AddWithValue("@Cno", xCno & "")
            CurrCmd.ExecuteNonQuery()
            Grid.Item(13, CurrentRow).Value = ""
            Grid.Rows(CurrentRow).DefaultCellStyle.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' Toggles the party checked flag. xChecked starts as Nothing, which compares equal to "", so
    ''' the first click sets "Y". The button caption, label and xChecked follow the value written.
    ''' </summary>
    Private Sub btnBookMarkLedger_Click(sender As Object, e As EventArgs) Handles btnBookMarkLedger.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If xChecked = "" Or xChecked = "-" Then
            CurrCmd = New OleDb.OleDbCommand("UPDATE Party_Mas SET Checked = 'Y' WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
            CurrCmd.ExecuteNonQuery()
            btnBookMarkLedger.Text = "Uncheck Ledg&er"
            lblChecked.Text = "This ledger is checked."
            xChecked = "Y"
        Else
            CurrCmd = New OleDb.OleDbCommand("UPDATE Party_Mas SET Checked = '-' WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLcode.Text)
            CurrCmd.ExecuteNonQuery()
            btnBookMarkLedger.Text = "Bookmark &Ledger"
            lblChecked.Text = ""
            xChecked = "-"
        End If
    End Sub
    ''' <summary>
    ''' Draws the 1-based row number in the row header. The header widens whenever the number's
    ''' measured width plus 20 pixels exceeds it. For example, the row at index 9 shows "10", drawn
    ''' 15 pixels in and centred vertically.
    ''' </summary>
    Private Sub Grid_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Grid.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Font)
        If Grid.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            Grid.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If
        Dim b As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(strRowNumber, Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub
End Class
