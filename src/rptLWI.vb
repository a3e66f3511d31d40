' Shows one party's ledger for a date range, optionally limited to one metal. The report opens
' with a balance built from the party master's opening amounts plus every earlier Party_Ledger
' entry, then lists each entry in the range with a running DR/CR balance, received and issued
' weights, and a totals row. Load fills default dates and the metal list, txtLcode picks and
' checks the party, and cmdOk validates the dates, builds the date literals and calls
' LedgerDetail. Grid events keep CurrentRow on the focused row, which Grid_KeyPress uses to open
' that voucher's entry form, and cmdPrintRep copies the grid into Tempfile for rptViewer.
' Connection, command, reader, party and date state are shared through variables that this class
' uses but does not declare, such as CurrConn, CurrCmd, CurrDr, LCode and FromDateString.
Imports System.Data.OleDb
Public Class rptLWI

    ''' <summary>
    ''' While LedgerDetail runs, this is the index of the grid row being filled. Afterwards
    ''' Grid_CellEnter sets it to the focused row, and the key handlers read it.
    ''' </summary>
    Private CurrentRow As Integer
    ''' <summary>
    ''' Scratch parts of a dd/MM/yyyy text: d1 is the day, d2 the month and d3 the year. NewDt is
    ''' those parts put back together in the order the system date setting expects.
    ''' </summary>
    Dim d1 As String, d2 As String, d3 As String, NewDt As String
    Dim FromDate As String
    Dim ToDate As String
    Dim BillDate As String
    Dim clType As String
    Dim nD As Date
    Dim Pr_Obal As Double
    Dim nDrAmt As Double
    Dim nCrAmt As Double
    ''' <summary>
    ''' Running debit and credit totals. Together with nBalance they carry on from the opening
    ''' balance through every period entry, so each row shows the balance up to that point.
    ''' </summary>
    Dim DebitTotal As Double
    Dim CreditTotal As Double
    ''' <summary>
    ''' Always held as a non-negative figure. clType ("DR" or "CR") carries the sign.
    ''' </summary>
    Dim nBalance As Double
    Dim amtdr As Double
    Dim amtcr As Double
    Dim ObalDr, ObalCr As Double

    ''' <summary>
    ''' A second command and reader for lookups by Cno, made while CurrDr is still reading the main
    ''' ledger query.
    ''' </summary>
    Private rDr1 As OleDbDataReader
    Private Cmd1 As OleDbCommand
    Dim xCq As String
    Dim xChecked As String
    Dim cRow As Integer

    Private Sub rptLWI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On an acceptable screen the panel is centred in a maximised form. Otherwise the form
        ' scrolls and sizes itself to its contents.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' Shows the party code and name currently held in LCode and LName.
        txtLcode.Text = LCode
        LblPrName.Text = LName

        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        Grid.Font = New Font("Arial", 9, FontStyle.Bold Or FontStyle.Regular, GraphicsUnit.Point)

        ' The text is always dd/MM/yyyy here, so Mid at positions 1, 4 and 7 takes the day, month
        ' and year. For example, "07/03/" plus a year gives d1 "07" and d2 "03". With setting "A",
        ' NewDt becomes "03/07/" plus the year, so DateValue reads it as month first.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        ' Setting the picker raises dtpFromDate_ValueChanged, which writes the date back into
        ' txtFromDate in dd/MM/yyyy.
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)


        ' The header changes only for the CASH and BANK report types. For any other type it keeps
        ' its designer text.
        If ReportType = "CASH" Then
            lblHeader.Text = "CASH BOOK"
        End If
        If ReportType = "BANK" Then
            lblHeader.Text = "BANK BOOK"
        End If


        ' Columns 4 and 7 hold the received and issued weights, so they are shown to three
        ' decimals.
        Grid.Columns.Item(4).DefaultCellStyle.Format = "N3"
        Grid.Columns.Item(7).DefaultCellStyle.Format = "N3"
        txtLcode.Focus()
        Call FillMetal()
    End Sub

    Private Sub Clear()
        txtLcode.Clear()
        LblPrName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()
        Grid.Rows.Clear()
        LblNarration.Text = ""
    End Sub

    Public Sub Center_Form()
        Dim intX As Integer
        Dim intY As Integer
        intX = Screen.PrimaryScreen.WorkingArea.Size.Width
        intY = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (intX - Me.Panel1.Width) / 2
        Me.Panel1.Top = (intY - Me.Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Fills the metal list with each distinct Ld_Metal value in Party_Ledger, sorted. An empty
    ''' cmbMetal.Text later means that LedgerDetail does not filter by metal.
    ''' </summary>
    Private Sub FillMetal()
        cmbMetal.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select Distinct Ld_Metal FROM Party_Ledger Order By Ld_Metal", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            cmbMetal.Items.Add(CurrDr!Ld_Metal)
        End While
        CurrDr.Close()
        ' The connection is closed here, and the other handlers reopen it when they find it
        ' closed.
        CurrConn.Close()
    End Sub

    Private Sub txtLcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLcode.KeyPress
        Try
            ' On Enter with a blank code, the masParty lookup opens in "PHELP" mode. For cash and
            ' bank reports, FilterCode is set to "001" or "002". The chosen code is read back from
            ' LCode.
            If e.KeyChar = Chr(13) Then
                If txtLcode.Text = "" Then
                    FilterCode = ""
                    If ReportType = "CASH" Then
                        FilterCode = "001"
                    End If
                    If ReportType = "BANK" Then
                        FilterCode = "002"
                    End If
                    ProcedureName = "PHELP"
                    Using M = New masParty
                        M.ShowDialog()
                    End Using
                    txtLcode.Text = LCode
                End If
                ' Both are cleared whether or not the lookup ran, so a later masParty opening
                ' starts without this filter.
                ProcedureName = ""
                FilterCode = ""

                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' The typed or picked code must exist in Party_Mas. If it does, the box takes the
                ' stored code, the label shows the name, and focus moves to the from date. If not,
                ' the box is cleared and focus stays on it.
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtLcode.Text = CurrDr!Pr_Code.ToString
                    LblPrName.Text = CurrDr!Pr_Name.ToString
                    CurrDr.Close()

                    If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                    Dim AccNodapt As OleDbDataAdapter = New OleDbDataAdapter("SELECT Distinct AccNo FROM Ledger_Trn Where Pr_Code=? ORDER BY AccNo", CurrConn)
                    AccNodapt.SelectCommand.Parameters.AddWithValue("?", txtLcode.Text)
                    Dim AccNods As DataSet = New DataSet
                    AccNodapt.Fill(AccNods, "Ledger_Trn")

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
            ' Esc clears the shared party code and name before closing, so the next opening of
            ' this form starts blank.
            If e.KeyChar = Chr(27) Then
                LCode = ""
                LName = ""
                txtLcode.Clear()
                LblPrName.Text = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. It reads FromDateString and ToDateString, which must already
    ''' be set by cmdOk_Click, and it uses the metal filter when one is chosen. An exception is
    ''' shown in a message box, and the grid keeps whatever rows were added before the exception.
    ''' </summary>
    Private Sub LedgerDetail()
        Dim NewAmtdr As Double = 0
        Dim NewAmtcr As Double = 0
        Dim rowCno As String
        Dim VrType As String
        Dim strAdd As String = ""
        Dim strCity As String = ""

        Dim nReceivedWt As Double = 0
        Dim nIssueWt As Double = 0
        Dim nItWt As Double = 0

        Dim ldFrom As String = ""

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            ' All running values restart at zero, so running the report again does not add on to
            ' the previous totals.
            Grid.Rows.Clear()
            CurrentRow = 0
            nBalance = 0
            nDrAmt = 0
            nCrAmt = 0
            amtdr = 0 : amtcr = 0

            CurrCmd = New OleDbCommand("Select * from Party_mas Where  Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                strAdd = Replace(CurrDr!Pr_Address.ToString, "'", "''")
                strCity = Replace(CurrDr!City_Name.ToString, "'", "''")
                ' Only one master opening figure is used: Pr_OBalDr if it is positive, otherwise
                ' Pr_OBalCr if that is positive.
                If Val(CurrDr!Pr_OBalDr.ToString) > 0 Then
                    nDrAmt += Val(CurrDr!Pr_ObalDr.ToString)
                ElseIf Val(CurrDr!Pr_OBalCr.ToString) > 0 Then
                    nCrAmt += Val(CurrDr!Pr_ObalCr.ToString)
                End If
                ' The sign becomes the DR/CR label. For example, debit 0 and credit 200 gives
                ' -200, which is flipped to 200 CR. A zero balance is shown as 0 CR.
                nBalance = nDrAmt - nCrAmt
                If nBalance > 0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = -nBalance
                End If
            End If
            CurrDr.Close()

            ' Entries dated strictly before the from date form the opening balance. The date
            ' literal is pasted into the SQL text, while the code and metal are positional ?
            ' parameters, added in the same order as they appear.
            If cmbMetal.Text <> "" Then
                strSQL = "Select * from Party_Ledger Where Pr_Code=? And Vchrdt < " & FromDateString & " And Ld_Metal=? "
            Else
                strSQL = "Select * from Party_Ledger Where Pr_Code=? And Vchrdt < " & FromDateString & ""
            End If
            strSQL += " ORDER BY VchrDt,VchrNo"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)
            If cmbMetal.Text <> "" Then CurrCmd.Parameters.AddWithValue("?", cmbMetal.Text)
            CurrDr = CurrCmd.ExecuteReader
            ' Earlier movements are added onto the master opening. For example, 500 DR from the
            ' master, plus earlier debits of 300 and credits of 1000, gives 800 - 1000 = -200,
            ' shown as 200 CR. When there are no earlier rows, the master-based balance stands
            ' without rounding.
            If CurrDr.HasRows Then
                Do While CurrDr.Read()
                    amtdr = Val(CurrDr!Ld_Amtdr.ToString)
                    amtcr = Val(CurrDr!Ld_Amtcr.ToString)
                    nDrAmt += amtdr
                    nCrAmt += amtcr
                Loop
                nBalance = Math.Round(nDrAmt - nCrAmt, 2)
                If nBalance > 0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = -nBalance
                End If
            End If
            ' The opening row uses only columns 2, 9 and 10, and it is added even when the period
            ' has no entries.
            Grid.Rows.Add()
            Grid(2, CurrentRow).Value = "OPENING BALANCE"
            Grid(9, CurrentRow).Value = nBalance.ToString
            Grid(10, CurrentRow).Value = clType
            CurrentRow += 1
            CurrDr.Close()
            ' BETWEEN includes both end dates. Sr_No is added to the sort order so that lines
            ' within one voucher keep their order.
            If cmbMetal.Text <> "" Then
                strSQL = "Select * from Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Ld_Metal=?"
            Else
                strSQL = "Select * from Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")"
            End If
            strSQL += " ORDER BY VchrDt,VchrNo,Sr_No"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)
            If cmbMetal.Text <> "" Then CurrCmd.Parameters.AddWithValue("?", cmbMetal.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                Do While CurrDr.Read()
                    Dim ParCode1 As String
                    ParCode1 = CurrDr!Pr_Code.ToString
                    Dim CodeNo As String, GstNo As String, GstYes As String

                    CodeNo = CurrDr!Cno.ToString
                    GstYes = ""
                    ' GstYes is "Yes" when the party's Pr_GstNo is exactly 15 characters long,
                    ' "No" for any other length, and stays empty when Cons_Party has no row for
                    ' this Cno.
                    Cmd1 = New OleDbCommand("Select * from Cons_Party Where  Cno=?", CurrConn)
                    Cmd1.Parameters.AddWithValue("?", CodeNo)
                    rDr1 = Cmd1.ExecuteReader
                    If rDr1.HasRows Then
                        rDr1.Read()

                        GstNo = rDr1!Pr_GstNo.ToString
                        If Len(GstNo) = 15 Then
                            GstYes = "Yes"
                        Else
                            GstYes = "No"
                        End If
                    End If
                    rDr1.Close()
                    Grid.Rows.Add()
                    rowCno = CurrDr!Cno
                    amtdr = Val(CurrDr!Ld_Amtdr.ToString)
                    amtcr = Val(CurrDr!Ld_Amtcr.ToString)
                    ldFrom = CurrDr!Ld_From.ToString

                    ' NewAmtdr and NewAmtcr sum only the period entries, for the totals row.
                    ' nDrAmt and nCrAmt carry on from the opening balance. For example, an opening
                    ' of 200 CR (debits 800, credits 1000) followed by a debit of 500 gives 1300 -
                    ' 1000 = 300 DR.
                    NewAmtdr += amtdr
                    NewAmtcr += amtcr
                    nDrAmt += amtdr
                    nCrAmt += amtcr
                    nBalance = Math.Round(nDrAmt - nCrAmt, 2)

                    If nBalance > 0 Then
                        clType = "DR"
                    Else
                        clType = "CR"
                        nBalance = -nBalance
                    End If
                    ' Column layout: 0 date, 1 voucher number, 2 type, 3 debit, 4 received weight,
                    ' 5 debit metal, 6 credit, 7 issued weight, 8 credit metal, 9 balance, 10
                    ' DR/CR, 11 narration, 12 other party, 13 party code, 14 Cno.
                    Grid(0, CurrentRow).Value = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
                    Grid(1, CurrentRow).Value = CurrDr!Vchrno.ToString
                    Grid(2, CurrentRow).Value = CurrDr!Vtype.ToString
                    Grid(3, CurrentRow).Value = Format(amtdr, "0.00")
                    Grid(6, CurrentRow).Value = Format(amtcr, "0.00")
                    Grid(9, CurrentRow).Value = Format(nBalance, "0.00")
                    If amtdr > 0 Then
                        Grid(5, CurrentRow).Value = CurrDr!Ld_Metal.ToString
                    End If
                    If amtcr > 0 Then
                        Grid(8, CurrentRow).Value = CurrDr!Ld_Metal.ToString
                    End If
                    Grid(10, CurrentRow).Value = clType
                    Grid(11, CurrentRow).Value = CurrDr!Ld_Nrtn.ToString
                    Grid(12, CurrentRow).Value = CurrDr!FromParty.ToString
                    ' Receipts are drawn in dark green and payments in maroon. Other types keep
                    ' the default colour.
                    If CurrDr!VType = "CHEQUE RECEIVED" Or CurrDr!VType = "CASH RECEIVED" Then
                        Grid.Rows(CurrentRow).DefaultCellStyle.ForeColor = Color.DarkGreen
                    ElseIf CurrDr!Vtype = "CHEQUE PAYMENT" Or CurrDr!VType = "CASH PAYMENT" Then
                        Grid.Rows(CurrentRow).DefaultCellStyle.ForeColor = Color.Maroon
                    End If
                    ' Columns 13 and 14 are what Grid_KeyPress hands on to the voucher form.
                    Grid(13, CurrentRow).Value = CurrDr!Pr_Code.ToString
                    Grid(14, CurrentRow).Value = CurrDr!Cno.ToString

                    ' When the entry came from another party (Ld_From differs), its Print_File
                    ' lines are summed as received plus issued weight. For example, 10.5 and 2.25
                    ' give 12.75. The VType of the last line read decides the column: purchase
                    ' goes to column 4, sale to column 7, and any other type shows no weight.
                    If ParCode1 <> ldFrom Then
                        nItWt = 0 : VrType = ""
                        Cmd1 = New OleDbCommand("Select * from Print_File Where Cno=? ", CurrConn)
                        Cmd1.Parameters.AddWithValue("?", rowCno)
                        rDr1 = Cmd1.ExecuteReader
                        Do While rDr1.Read
                            VrType = rDr1!VType
                            nItWt = Math.Round(nItWt + Val(rDr1!Tr_Wrec.ToString) + Val(rDr1!Tr_Wiss.ToString), 3)
                        Loop
                        rDr1.Close()

                        If VrType = "PURCHASE INVOICE" Then
                            Grid(4, CurrentRow).Value = nItWt
                            nReceivedWt = Math.Round(nReceivedWt + nItWt, 3)
                        End If
                        If VrType = "SALE INVOICE" Then
                            Grid(7, CurrentRow).Value = nItWt
                            nIssueWt = Math.Round(nIssueWt + nItWt, 3)
                        End If
                    End If
                    CurrentRow += 1
                Loop
                ' The totals row is added only when the period has entries. Its balance column is
                ' left empty, which is how cmdPrintRep leaves it out.
                Grid.Rows.Add()
                Grid(3, CurrentRow).Value = Format(NewAmtdr, "0.00")
                Grid(4, CurrentRow).Value = Format(nReceivedWt, "0.000")
                Grid(6, CurrentRow).Value = Format(NewAmtcr, "0.00")
                Grid(7, CurrentRow).Value = Format(nIssueWt, "0.000")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds Tempfile from the grid, then opens the viewer once every row is inserted. Only rows
    ''' whose balance cell (column 9) is not empty are written: not the totals row.
    ''' </summary>
    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click
        Dim Vdt As String, Rct1 As String, Rct2 As String, Month1 As String

        ' PrName passes the party name on through a shared variable.
        PrName = LblPrName.Text
        Try
            If TCn.State = ConnectionState.Closed Then TCn.Open()
            ' Tempfile is emptied first, so it holds only the rows from this run.
            CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
            CurrCmd.ExecuteNonQuery()
            Dim nRow As Integer
            For nRow = 0 To Grid.Rows.Count - 1
                If Grid.Item(9, nRow).Value <> "" Then
                    Vdt = Grid.Item(0, nRow).Value
                    Rct1 = Mid(Vdt, 7, 4)
                    Rct2 = Mid(Vdt, 4, 2)
                    Month1 = ReturnMonthName(Val(Rct2))
                    Vdt = Mid(Vdt, 4, 2) & "/" & Mid(Vdt, 1, 2) & "/" & Mid(Vdt, 7, 4)

                    ' TN30 holds the 1-based grid row, and TN1, TN2, TN3 are columns 3, 6, 9
                    ' (debit, credit, balance) passed through Val. The ? marks take, in order:
                    ' company name, date, type, narration with the other party, voucher number,
                    ' DR/CR, party code, party name.
                    CurrCmd = New OleDbCommand("insert Into TempFile (Company_Name,TN30,TFLD3,TFLD5,TFLD8,TFLD4,TN1,TN2,TN3,TFLD6,TFLD11,TFLD12) Values (?,'" & nRow + 1 & "',?,?,?,?," & Val(Grid.Item(3, nRow).Value) & "," & Val(Grid.Item(6, nRow).Value) & "," & Val(Grid.Item(9, nRow).Value) & ",?,?,?)", TCn)
                    ' OleDb binds ? parameters by position, not by name, so these calls must stay
                    ' in the same order as the ? marks.
                    CurrCmd.Parameters.AddWithValue("?", CompName & "")
                    CurrCmd.Parameters.AddWithValue("?", Grid.Item(0, nRow).Value & "")
                    CurrCmd.Parameters.AddWithValue("?", Grid.Item(2, nRow).Value & "")
                    CurrCmd.Parameters.AddWithValue("?", Grid.Item(11, nRow).Value & "  " & Grid.Item(12, nRow).Value)
                    CurrCmd.Parameters.AddWithValue("?", Grid.Item(1, nRow).Value & "")
                    CurrCmd.Parameters.AddWithValue("?", Grid.Item(10, nRow).Value & "")
                    CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)
                    CurrCmd.Parameters.AddWithValue("?", LblPrName.Text)
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            ' CASH and BANK keep whatever ReportName already holds. Every other report type is set
            ' to "PARTY LEDGER".
            If ReportType = "CASH" Or ReportType = "BANK" Then
            Else
                ReportName = "PARTY LEDGER"
            End If

            ' The viewer opens as a child window of MainForm, after all rows have been inserted.
            Dim Rpt As rptViewer
            Rpt = New rptViewer
            Rpt.MdiParent = MainForm
            Rpt.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Grid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        Try
            ' The shared voucher fields are cleared on every key press, so a key other than Enter
            ' leaves them empty.
            LedgerBillNo = ""
            LedgerCno = ""
            VchrType = ""
            LedgerSeries = ""
            ' Enter sets BillLedger and passes the focused row's voucher number, type, party code
            ' and Cno through shared variables. It then opens the entry form that matches the
            ' voucher type, as a child of MainForm.
            If e.KeyChar = Chr(13) Then
                BillLedger = True
                LedgerBillNo = Grid(1, CurrentRow).Value
                VchrType = Grid(2, CurrentRow).Value
                LedgerParty = Grid(13, CurrentRow).Value
                LedgerCno = Grid(14, CurrentRow).Value

                ' "OPENING STOCK" rows only give a message. Types not listed open nothing.
                If VchrType = "OPENING STOCK" Then
                    MsgBox("You Can't See Opening Balance")
                ElseIf VchrType = "SALE INVOICE" Or VchrType = "SALE CHALLAN" Then
                    Dim Fm As trnSaleBarcode
                    Fm = New trnSaleBarcode
                    Fm.MdiParent = MainForm
                    Fm.Show()
                ElseIf VchrType = "PURCHASE INVOICE" Or VchrType = "PURCHASE CHALLAN" Then
                    Dim Fm As trnPurchase
                    Fm = New trnPurchase
                    Fm.MdiParent = MainForm
                    Fm.Show()
                ElseIf VchrType = "PURCHASE INVOICE" Or VchrType = "PURCHASE CHALLAN" Then
                    ProcedureName = "EXPENSES"
                    Dim Fm As trnSaleIncomeExps
                    Fm = New trnSaleIncomeExps
                    Fm.MdiParent = MainForm
                    Fm.Show()
                ElseIf VchrType = "GIRVI RECEIVED" Then
                    Dim Fm As trnGirviRecd
                    Fm = New trnGirviRecd
                    Fm.MdiParent = MainForm
                    Fm.Show()

                ElseIf VchrType = "GIRVI LOAN" Then
                    Dim Fm As trnLoanAcc
                    Fm = New trnLoanAcc
                    Fm.MdiParent = MainForm
                    Fm.Show()

                ElseIf VchrType = "GIRVI TRANSFER" Then
                    Dim Fm As trnGirviTfr
                    Fm = New trnGirviTfr
                    Fm.MdiParent = MainForm
                    Fm.Show()

                ElseIf VchrType = "JOURNAL VOUCHER" Then
                    Dim Fm As trnJournalVoucher
                    Fm = New trnJournalVoucher
                    Fm.MdiParent = MainForm
                    Fm.Show()

                ElseIf VchrType = "CHEQUE PAYMENT" Or VchrType = "CHEQUE RECEIVED" Then
                    Dim Fm As trnBankVoucher
                    Fm = New trnBankVoucher
                    Fm.MdiParent = MainForm
                    Fm.Show()
                ElseIf VchrType = "CASH PAYMENT" Or VchrType = "CASH RECEIVED" Then
                    Dim Fm As trnCashVoucher
                    Fm = New trnCashVoucher
                    Fm.MdiParent = MainForm
                    Fm.Show()
                Else
                    If CurrentRow > 0 Then CurrentRow = CurrentRow
                End If
            End If
            ' Esc closes the report.
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps CurrentRow on the row of the cell just entered, which the key handlers use.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        EnterKey = False
        CurrentRow = e.RowIndex
    End Sub

    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        ' Shows the narration (column 11) of CurrentRow. On KeyDown this is still the row before
        ' the key moves the focus.
        LblNarration.Text = IIf(IsDBNull(Grid.Item(11, CurrentRow).Value) = False, Grid.Item(11, CurrentRow).Value, "")
        ' DataGridView moves down a row on Enter by default. Setting the current cell to itself
        ' and marking the key handled keeps focus on the row that Grid_KeyPress then opens.
        If e.KeyCode = Keys.Enter Then
            Dim nColumn As Integer = Grid.ColumnCount
            Dim nRow As Integer = Grid.RowCount
            Dim currentCell As DataGridViewCell = Grid.CurrentCell
            Dim columnIndex As Integer = currentCell.ColumnIndex
            Dim rowIndex As Integer = currentCell.RowIndex
            Grid.CurrentCell = Grid(columnIndex, rowIndex)
            e.Handled = True
        End If
    End Sub

    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        ' Runs after the focus has moved, so the label shows the narration of the newly entered
        ' row.
        LblNarration.Text = IIf(IsDBNull(Grid.Item(11, CurrentRow).Value) = False, Grid.Item(11, CurrentRow).Value, "")
    End Sub

    ''' <summary>
    ''' Checks that a party code is present and that both dates are 10 characters long and form a
    ''' real date in the system order. It then builds the database-specific date literals and runs
    ''' LedgerDetail.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtLcode.Text = "" Then
            MsgBox("Select Party")
            txtLcode.Focus()
            Exit Sub
        End If
        If Len(txtFromDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        If Len(txtToDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            txtToDate.Focus()
            Exit Sub
        End If
        ' Uses the same day/month split as in Load. The date is also checked with IsDate first,
        ' because here it comes from typed text.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        If Not IsDate(NewDt) Then
            MsgBox("Enter correct date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        If Not IsDate(NewDt) Then
            MsgBox("Enter correct date.")
            txtToDate.Focus()
            Exit Sub
        End If
        dtpToDate.Value = DateValue(NewDt)

        ' SQL Server types get quoted MM/dd/yyyy literals. Any other database type gets
        ' DateValue('...') wrapping the date's text in the system's short-date form. LedgerDetail
        ' pastes these strings directly into its queries.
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
        ' The chosen range is also shared as Date values through dFromDate and dToDate.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        ' Cleared here and set again by Grid_KeyPress, so it is True only after a row has been
        ' opened from this grid.
        BillLedger = False

        Call LedgerDetail()
        Grid.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' Keeps the text box in dd/MM/yyyy whenever the picker changes, whether through code or by
        ' the user.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                ' ConvertDate reports back through ReturnDate, the normalised text put into the
                ' box, and xValidDate, which is checked before the picker takes it.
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
            ' Esc clears the box and steps back to the party code.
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
            If e.KeyChar = Chr(13) Then
                ' Uses the same conversion as the from date. On success, focus moves on to the OK
                ' button.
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
            ' Esc clears the box and steps back to the from date.
            If e.KeyChar = Chr(27) Then
                txtToDate.Clear()
                txtFromDate.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the default range, from FinStart to today, and re-parses it into the pickers the
    ''' same way Load does. The party label is left as it was.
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
    ''' Draws the 1-based row number in the row header. For example, row index 99 is drawn as "100".
    ''' The header is widened to the text width plus 20 when needed and is never narrowed, and the
    ''' number is drawn 15 pixels in and centred vertically.
    ''' </summary>
    Private Sub Grid_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles Grid.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim numSize As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
        If Grid.RowHeadersWidth < Convert.ToInt32(numSize.Width + 20) Then
            Grid.RowHeadersWidth = Convert.ToInt32(numSize.Width + 20)
        End If
        Dim b As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - numSize.Height) / 2))
    End Sub

End Class
