' Builds ledger statements for a group of parties over a date range and hands them to a report
' viewer through the Tempfile table. The user enters the two dates and picks a group. The group's
' parties then fill Grid, each with a checkbox, and cmdView can narrow the list to a range of
' names. cmdOk turns the dates into SQL literals held in shared globals, clears Tempfile, and
' calls LedgerDetail for each ticked party. LedgerDetail builds opening, period and totals rows in
' dgv and inserts them into Tempfile. The date strings and the Led* fields must be set by cmdOk
' before LedgerDetail runs, because its queries and inserts read them.
Imports System.Data.OleDb
Public Class frmGroupLedgerPrinting
    ''' <summary>
    ''' Report name copied from the global ReportName at load. cmdOk fills Tempfile only when it
    ''' equals "AnnexPrint".
    ''' </summary>
    Dim RName As String
    ''' <summary>
    ''' Code and name of the party being printed. cmdOk sets them from the grid row before calling
    ''' LedgerDetail, which writes them into every Tempfile row of that party.
    ''' </summary>
    Dim LedCode, LedName As String
    ''' <summary>
    ''' Balance magnitude in LedgerDetail; whether it is debit or credit is kept apart in LBalType.
    ''' </summary>
    Dim nBalance As Double
    Dim i As Integer
    ''' <summary>
    ''' Day, month and year pieces cut from a dd/MM/yyyy text box and reassembled in NewDt by cmdOk.
    ''' </summary>
    Dim d1, d2, d3 As String, NewDt As String
    ''' <summary>
    ''' LedAddress is "address, city" from grid columns 3 and 4; phone and Pan come from columns 6
    ''' and 7.
    ''' </summary>
    Dim LedPan, LedPhone, LedAddress As String

    Private Sub frmGroupLedgerPrinting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFromDate.Focus()
        RName = ReportName
        ' The options start on continuous sheet and non-zero balances only.
        rbtContSheet.Checked = True
        rbtNonZero.Checked = True
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' Keeps the box in dd/MM/yyyy, the layout that cmdOk slices by character position.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate fills ReturnDate, which is written back to the box, and xValidDate,
            ' which decides whether the entry is accepted. Setting the picker raises
            ' dtpFromDate_ValueChanged when the value changes, and that handler rewrites the box
            ' in dd/MM/yyyy.
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            ' A date outside FinStart to FinEnd keeps focus here, although the picker already
            ' holds the new value.
            If dtpFromDate.Value < FinStart Or dtpFromDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Same checks as the from-date box; on success, focus moves to the group code.
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            If dtpToDate.Value < FinStart Or dtpToDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            txtGrpCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the group code looks up the group and lists all of its parties in Grid, each one
    ''' ticked for printing.
    ''' </summary>
    Private Sub txtGrpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrpCode.KeyPress
        Dim k As Integer, LCode As String, Lname As String
        If e.KeyChar = Chr(13) Then
            ' An empty box opens SelectHelp in "GROUP" mode and takes the chosen code from ccCode.
            If txtGrpCode.Text = "" Then
                Using objHelp As New SelectHelp
                    ProcedureName = "GROUP"
                    objHelp.ShowDialog()
                End Using
                txtGrpCode.Text = ccCode
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Group_Mas WHERE Grp_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Grp_Code", txtGrpCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtGrpCode.Text = CurrDr.Item("Grp_Code")
                txtGrpName.Text = CurrDr.Item("Grp_Name")
                ' The group reader is closed before the party query reuses CurrDr on the same
                ' connection.
                If CurrDr.IsClosed = False Then CurrDr.Close()
                k = 0
                ' Grid is rebuilt from row 0, so k always indexes the row just added.
                Grid.Rows.Clear()
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select Pr_Code,Pr_Name,Pr_Address,City_Name,Pr_CAmtDr,Pr_CAmtCr,Pr_Phone,Pr_Panno FROM Party_Mas WHERE Grp_Code=? Order By Pr_Name", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Grp_Code", txtGrpCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows = True Then
                    While CurrDr.Read

                        Dim LPhone As String
                        Dim LPan As String
                        Dim LAddress As String
                        Dim LCity As String
                        Dim LBal As Double = 0.0

                        LCode = CurrDr.Item("Pr_Code").ToString
                        ' Apostrophes are stripped from the text fields before they reach the
                        ' grid.
                        Lname = Replace(CurrDr.Item("Pr_Name").ToString, "'", "")
                        ' Current debit minus credit; Val turns an empty or non-numeric field into
                        ' 0. For example, Dr 1500 and Cr 400 give 1100, and a larger credit gives
                        ' a negative value.
                        LBal = Val(CurrDr.Item("Pr_CAmtDr").ToString) - Val(CurrDr.Item("Pr_CAmtCr").ToString)
                        LAddress = Replace(CurrDr.Item("Pr_Address").ToString, "'", "")
                        LCity = Replace(CurrDr.Item("City_Name").ToString, "'", "")
                        LPhone = Replace(CurrDr.Item("Pr_Phone").ToString, "'", "")
                        LPan = Replace(CurrDr.Item("Pr_PanNo").ToString, "'", "")

                        'Note :- Population
                        Grid.Rows.Add()
                        ' Column 0 is the print tick; cmdOk processes only rows where it is True.
                        Grid(0, k).Value = True
                        Grid(1, k).Value = LCode
                        Grid(2, k).Value = Lname
                        Grid(3, k).Value = LAddress
                        Grid(4, k).Value = LCity
                        Grid(5, k).Value = LBal.ToString
                        Grid(6, k).Value = LPhone
                        Grid(7, k).Value = LPan

                        k = k + 1
                    End While
                End If
                'Note :- Go To Grid
                cmdOk.Focus()
            Else
                ' No such group: the box is cleared, so pressing Enter again brings up the dialog.
                If CurrDr.IsClosed = False Then CurrDr.Close()
                MessageBox.Show("No Code Exist")
                txtGrpCode.Clear()
                txtGrpCode.Focus()
            End If
        End If
    End Sub

    Private Sub txtFromCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromCode.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty box opens the party dialog filtered to the current group, and LCode as left
            ' after the dialog is taken as the code. ProcedureName and FilterCode are reset to
            ' empty afterwards.
            If txtFromCode.Text = "" Then
                ProcedureName = "PHELP"
                FilterCode = txtGrpCode.Text
                Using objHelp As New masParty
                    objHelp.ShowDialog()
                End Using
                txtFromCode.Text = LCode
                ProcedureName = ""
                FilterCode = ""
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtFromCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            ' Label5 receives the party name, which cmdView matches by name, not by code. An
            ' unknown code leaves focus in this box.
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                Label5.Text = CurrDr.Item("Pr_Name").ToString
                txtToCode.Focus()
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
        End If
    End Sub

    Private Sub txtToCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToCode.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Works like the from code; the name goes to Label6 and marks where cmdView stops.
            If txtToCode.Text = "" Then
                ProcedureName = "PHELP"
                FilterCode = txtGrpCode.Text
                Using objHelp As New masParty
                    objHelp.ShowDialog()
                End Using
                txtToCode.Text = LCode
                ProcedureName = ""
                FilterCode = ""
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtToCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                Label6.Text = CurrDr.Item("Pr_Name").ToString
                cmdView.Focus()
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Grid with the group's parties in name order, limited to the run from the party
    ''' named in Label5 to the one named in Label6.
    ''' </summary>
    Private Sub cmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdView.Click
        Dim LCode, LName As String
        Dim LAddress, LCity, LPhone, LPan As String
        Dim LBal As Double
        Dim k As Integer

        Grid.Rows.Clear()
        k = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select Pr_Code,Pr_Name,Pr_Address,City_Name,Pr_CAmtDr,Pr_CAmtCr,Pr_Phone,Pr_Panno FROM Party_Mas WHERE Grp_Code=? Order By Pr_Name", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Grp_Code", txtGrpCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        ' loopno starts at 0. Rows are skipped until a name equals Label5, or none are skipped
        ' when there is no from code; after that, rows are kept. Meeting the name in Label6 sets
        ' 10, so that row is added and the scan ends. For example, with names A, B, C, D, a from
        ' of B and a to of C, rows B and C are listed.
        Dim loopno As Integer
        While CurrDr.Read
            If (txtFromCode.Text <> "") Then
                If Label5.Text = CurrDr.Item("Pr_Name") Then loopno = 1
            Else
                loopno = 1
            End If
            If (txtToCode.Text <> "") Then
                If Label6.Text = CurrDr.Item("Pr_Name") Then loopno = 10
            End If
            If loopno > 0 Then
                LBal = 0.0
                LCode = CurrDr.Item("Pr_Code").ToString
                LName = Replace(CurrDr.Item("Pr_Name").ToString, "'", "")
                LBal = Val(CurrDr.Item("Pr_CAmtDr").ToString) - Val(CurrDr.Item("Pr_CAmtCr").ToString)
                LAddress = Replace(CurrDr.Item("Pr_Address").ToString, "'", "")
                LCity = Replace(CurrDr.Item("City_Name").ToString, "'", "")
                LPhone = Replace(CurrDr.Item("Pr_Phone").ToString, "'", "")
                LPan = Replace(CurrDr.Item("Pr_PanNo").ToString, "'", "")
                'Note:- Adding Rows
                Grid.Rows.Add()
                Grid(0, k).Value = True
                Grid(1, k).Value = LCode
                Grid(2, k).Value = LName
                Grid(3, k).Value = LAddress
                Grid(4, k).Value = LCity
                Grid(5, k).Value = LBal.ToString
                Grid(6, k).Value = LPhone
                Grid(7, k).Value = LPan
                k = k + 1
            End If
            ' Only the to-party sets 10, so the reader is closed and the handler leaves right
            ' after that row is added.
            If loopno > 9 Then
                If CurrDr.IsClosed = False Then CurrDr.Close()
                cmdOk.Focus()
                Exit Sub
            End If
        End While
        ' With no to code, or when its name is never met, the scan runs to the end of the group.
        If CurrDr.IsClosed = False Then CurrDr.Close()
        cmdOk.Focus()
    End Sub

    ''' <summary>
    ''' Checks the date boxes, builds the date strings for the ledger queries, fills Tempfile for
    ''' every ticked party and opens the report viewer, either once per party or once at the end.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Only the length is checked here; the day, month and year are sliced by position below.
        If txtFromDate.Text.Length <> 10 Then
            MsgBox("Please Enter the Correct Date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        If txtToDate.Text.Length <> 10 Then
            MsgBox("Please Enter the Correct Date.")
            txtToDate.Focus()
            Exit Sub
        End If
        DateTimeEvent()
        ' Characters 1-2 are the day, 4-5 the month and 7-10 the year. When SysDateFormate is "A",
        ' they are reordered month first before DateValue parses them.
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
        ' FromDateString and ToDateString are spliced as literals into LedgerDetail's SQL. SQL
        ' databases get a quoted MM/dd/yyyy string; otherwise the text is a DateValue('...') call
        ' around the system-formatted date.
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
        ' FromDate and ToDate end up in MM/dd/yyyy on either branch; only the *String forms carry
        ' branch-specific text.
        FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
        ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        DirectPrint = False
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Tempfile is emptied once before the loop. With continuous sheet, every ticked party's
        ' rows therefore build up in it for a single viewer.
        TCmd = New OleDbCommand("Delete from Tempfile", TCn)
        TCmd.ExecuteNonQuery()
        For i = 0 To Grid.Rows.Count - 1
            ' Only ticked rows are handled. The Led* fields are set first because LedgerDetail
            ' writes them into each row it inserts.
            If Grid(0, i).Value = True Then
                LedCode = IIf(Not IsDBNull(Grid(1, i).Value), Grid(1, i).Value, "")
                LedName = IIf(Not IsDBNull(Grid(2, i).Value), Grid(2, i).Value, "")
                LedAddress = Grid(3, i).Value + ", " + Grid(4, i).Value
                LedPhone = Grid(6, i).Value
                LedPan = Grid(7, i).Value

                DirectPrint = False
                'Note:-Fecthing Data
                If RName = "AnnexPrint" Then
                    DirectPrint = True
                    If rbtNewSheet.Checked Then
                        If TCn.State = ConnectionState.Closed Then TCn.Open()
                        TCmd = New OleDbCommand("Delete from Tempfile", TCn)
                        TCmd.ExecuteNonQuery()
                    End If
                    LedgerDetail(LedCode)
                End If

                ' NoBalance is whatever the last LedgerDetail call left. "Y" means dgv had fewer
                ' than two rows; when non-zero is also selected, no viewer is opened for that
                ' party.
                If rbtNonZero.Checked And NoBalance = "Y" Then
                    'do nothing
                Else
                    ' New sheet opens one viewer per party, as a child of MainForm when
                    ' ScreenResOK is set.
                    If rbtNewSheet.Checked Then
                        Dim objPrint As New rptViewer
                        If ScreenResOK Then
                            objPrint.MdiParent = MainForm
                        End If
                        objPrint.Show()
                    End If
                End If
            End If
        Next
        ' Continuous sheet opens a single viewer after the loop, over all the accumulated Tempfile
        ' rows.
        If rbtContSheet.Checked Then
            Dim objPrint As New rptViewer
            If ScreenResOK Then
                objPrint.MdiParent = MainForm
            End If
            objPrint.Show()
        End If

        MsgBox("Printout complete..")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one party's ledger in dgv: the opening balance, the period entries with a running
    ''' balance, and totals. It then copies the rows into Tempfile. It reads FromDateString,
    ''' ToDateString and the Led* fields set by cmdOk, and sets NoBalance for cmdOk.
    ''' </summary>
    Private Sub LedgerDetail(ByVal LedCode As String)
        Dim LDrAmt As Double, LCrAmt As Double, LBalType As String
        Dim LBal1 As Double, LBal2 As Double, LAddress As String
        Dim DtStr As String
        Dim LAddress1 As String, LPhone As String, LPan As String, FromParty As String
        Dim TtlDr As Double, TtlCr As Double
        Dim LName As String
        Dim k As Integer
        Dim nSno As Integer

        LAddress = ""
        LAddress1 = ""
        LPhone = ""
        LPan = ""
        ' NoBalance starts as "N" and becomes "Y" only after the rows are written and dgv holds
        ' fewer than two rows.
        NoBalance = "N"
        TtlDr = 0.0 : TtlCr = 0.0 : LBalType = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            dgv.Rows.Clear()
            k = 0
            nBalance = 0.0
            LBal1 = 0.0 : LBal2 = 0.0 : LDrAmt = 0.0 : LCrAmt = 0.0
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas Where  Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", LedCode)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                LAddress = Replace(CurrDr.Item("Pr_Address").ToString, "'", "")
                LAddress1 = Replace(CurrDr.Item("City_Name").ToString, "'", "")
                LPan = Replace(CurrDr.Item("Pr_PanNo").ToString, "'", "")
                LPhone = Replace(CurrDr.Item("Pr_Phone").ToString, "'", "")
                ' Only one opening side is taken: a positive Pr_OBalDr, otherwise a non-zero
                ' Pr_OBalCr.
                If Val(CurrDr.Item("Pr_OBalDr").ToString) > 0.0 Then
                    LBal1 = LBal1 + Val(CurrDr.Item("Pr_ObalDr").ToString)
                Else
                    If Val(CurrDr.Item("Pr_OBalCr").ToString) <> 0.0 Then LBal2 = LBal2 + Val(CurrDr.Item("Pr_ObalCr").ToString)
                End If
                ' nBalance keeps the magnitude and LBalType the side; a zero balance counts as CR.
                nBalance = LBal1 - LBal2
                If nBalance > 0.0 Then
                    LBalType = "DR"
                Else
                    LBalType = "CR"
                    nBalance = 0.0 - nBalance
                End If
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            'Note:- Fetching Data
            strSQL = "Select * from Party_Ledger Where Pr_Code =?" & _
                " " & " And Vchrdt < " & FromDateString & ""
            ' Entries dated before the period start are only summed into LBal1 and LBal2, which
            ' carry on from the opening amounts. The period's running balance therefore starts
            ' from their total.
            strSQL = strSQL & " ORDER BY VchrDt,VType,VchrNo"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", LedCode)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                While CurrDr.Read
                    LDrAmt = Val(CurrDr.Item("Ld_Amtdr").ToString)
                    LCrAmt = Val(CurrDr.Item("Ld_Amtcr").ToString)
                    LBal1 = LBal1 + LDrAmt
                    LBal2 = LBal2 + LCrAmt
                End While
                ' The balance before the period is the opening balance plus every earlier entry.
                ' For example, OBalDr 500 with earlier Dr 200 and Cr 900 gives -200, shown as 200
                ' CR.
                nBalance = Math.Round(LBal1 - LBal2, 2)
                If nBalance > 0.0 Then
                    LBalType = "DR"
                Else
                    LBalType = "CR"
                    nBalance = 0.0 - nBalance
                End If
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()
            ' The opening amount, from the master alone or with earlier entries, goes into TtlDr
            ' or TtlCr so the period totals include it.
            If LBalType = "DR" Then TtlDr = TtlDr + nBalance Else TtlCr = TtlCr + nBalance
            ' The opening row is added only when the opening balance is not zero.
            If nBalance <> 0.0 Then
                ' Opening row: the label goes in column 2, the amount and side in columns 5 and 6,
                ' and the party details in 16 to 19, as on every row.
                dgv.Rows.Add()
                dgv(2, k).Value = "OPENING BALANCE"
                dgv(5, k).Value = nBalance.ToString
                dgv(6, k).Value = LBalType
                dgv(16, k).Value = LAddress
                dgv(17, k).Value = LAddress1
                dgv(18, k).Value = LPan
                dgv(19, k).Value = LPhone
                k = k + 1
            End If
            'Note :- Period
            strSQL = "Select * from Party_Ledger Where Pr_Code =?" & _
                " " & " And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")"
            ' Fetches period entries from FromDateString to ToDateString inclusive, ordered by
            ' date, voucher type and number; the running balance follows that order.
            strSQL = strSQL & " ORDER BY VchrDt,VType,VchrNo"

            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", LedCode)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                While CurrDr.Read
                    dgv.Rows.Add()

                    LDrAmt = Val(CurrDr.Item("Ld_Amtdr").ToString)
                    LCrAmt = Val(CurrDr.Item("Ld_Amtcr").ToString)
                    TtlDr = TtlDr + LDrAmt
                    TtlCr = TtlCr + LCrAmt
                    ' LBal1 and LBal2 already include the opening amounts and earlier entries. For
                    ' example, an opening of 200 CR (LBal1 700, LBal2 900) followed by a debit of
                    ' 500 gives 1200 - 900 = 300 DR.
                    LBal1 = LBal1 + LDrAmt
                    LBal2 = LBal2 + LCrAmt

                    nBalance = Math.Round(LBal1 - LBal2, 2)
                    If nBalance > 0.0 Then
                        LBalType = "DR"
                    Else
                        LBalType = "CR"
                        nBalance = 0.0 - nBalance
                    End If

                    ' Columns 0 to 8 hold the date, voucher number, type, debit, credit, balance,
                    ' side, from-party and narration.
                    dgv(0, k).Value = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
                    dgv(1, k).Value = CurrDr.Item("Vchrno").ToString
                    dgv(2, k).Value = CurrDr.Item("Vtype").ToString
                    dgv(3, k).Value = Format(LDrAmt, "0.00")
                    dgv(4, k).Value = Format(LCrAmt, "0.00")
                    dgv(5, k).Value = Format(nBalance, "0.00")
                    dgv(6, k).Value = LBalType
                    FromParty = CurrDr.Item("FromParty").ToString
                    dgv(7, k).Value = Replace(FromParty, "'", "")
                    dgv(8, k).Value = Replace(CurrDr.Item("Ld_Nrtn").ToString, "'", "")
                    ' Cheque number, cheque date and bank date (columns 9, 10 and 12) are filled
                    ' only for the two cheque voucher types; an empty date stays empty.
                    If CurrDr.Item("VType") = "CHEQUE PAYMENT" Or CurrDr.Item("VType") = "CHEQUE RECEIVED" Then
                        dgv(9, k).Value = CurrDr.Item("Ld_ChqNo").ToString
                        DtStr = CurrDr.Item("Ld_Chqdt").ToString
                        If DtStr <> "" Then DtStr = Format(DateValue(CurrDr.Item("Ld_chqdt")), "dd/MM/yyyy")
                        dgv(10, k).Value = DtStr

                        DtStr = CurrDr.Item("Ld_Bankdt").ToString
                        If DtStr <> "" Then DtStr = Format(DateValue(CurrDr.Item("Ld_Bankdt")), "dd/MM/yyyy")
                        dgv(12, k).Value = DtStr
                    End If
                    dgv(13, k).Value = CurrDr.Item("Ld_Cq").ToString
                    dgv(14, k).Value = CurrDr.Item("Invoice_Type").ToString
                    dgv(15, k).Value = CurrDr.Item("User_Id").ToString
                    dgv(16, k).Value = LAddress
                    dgv(17, k).Value = LAddress1
                    dgv(18, k).Value = LPan
                    dgv(19, k).Value = LPhone

                    k = k + 1
                End While
                If CurrDr.IsClosed = False Then CurrDr.Close()
                ' The totals row holds only the debit and credit totals, which include the opening
                ' amount. It is added only when the period had entries.
                dgv.Rows.Add()
                dgv(3, k).Value = Format(TtlDr, "0.00")
                dgv(4, k).Value = Format(TtlCr, "0.00")
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()

            'Note :- Updation In History
            For nSno = 0 To dgv.Rows.Count - 1
                ' A row is written only when its balance cell has text and dgv has more than one
                ' row. The totals row, whose balance cell is never set, is therefore not stored.
                If dgv(5, nSno).Value <> "" And dgv.RowCount > 1 Then
                    LName = dgv(7, nSno).Value
                    ' The from-party name is stored upper-cased and without apostrophes.
                    LName = UCase(Replace(LName, "'", ""))
                    'Note :- Updation For Printing 
                    TCmd = New OleDbCommand("insert Into TempFile (Company_Name,TFLD0,TFLD1,TFLD2," & _
                        "TFLD3,TFLD4,TFLD5,TN1,TN2,TN3,TFLD6,TFLD7,TFLD8,TFLD9,TFLD10,TFLD11,TFLD12,TFLD13," & _
                        "TFLD14,TFLD15,TN30) " & _
                        "Values " & _
                        "(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", TCn)
                    ' Company details fill the first four columns of every row. The selected
                    ' party's name, code, address, phone and Pan go in TFLD11 to TFLD15.
                    TCmd.Parameters.AddWithValue("@Company_Name", CompName)
                    TCmd.Parameters.AddWithValue("@TFLD0", CompAddress)
                    TCmd.Parameters.AddWithValue("@TFLD1", CompDlNo)
                    TCmd.Parameters.AddWithValue("@TFLD2", CompTin)
                    TCmd.Parameters.AddWithValue("@TFLD3", Convert.ToString(dgv(0, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TFLD4", Convert.ToString(dgv(1, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TFLD5", Convert.ToString(dgv(2, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TN1", Val(dgv(3, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TN2", Val(dgv(4, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TN3", Val(dgv(5, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TFLD6", Convert.ToString(dgv(6, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TFLD7", LName)
                    ' TFLD8 joins the narration, cheque number and cheque date with spaces; the
                    ' cheque parts are also stored on their own in TFLD9 and TFLD10.
                    TCmd.Parameters.AddWithValue("@TFLD8", Convert.ToString(dgv(8, nSno).Value + " " + dgv(9, nSno).Value + " " + _
                        dgv(10, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TFLD9", Convert.ToString(dgv(9, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TFLD10", Convert.ToString(dgv(10, nSno).Value))
                    TCmd.Parameters.AddWithValue("@TFLD11", Replace(LedName, "'", ""))
                    TCmd.Parameters.AddWithValue("@TFLD12", LedCode)
                    TCmd.Parameters.AddWithValue("@TFLD13", LedAddress)
                    TCmd.Parameters.AddWithValue("@TFLD14", LedPhone & "")
                    TCmd.Parameters.AddWithValue("@TFLD15", LedPan & "")
                    ' TN30 records the dgv row index of each stored row.
                    TCmd.Parameters.AddWithValue("@TN30", nSno.ToString)
                    TCmd.ExecuteNonQuery()
                End If
            Next
            ' Fewer than two rows means there were no period entries, so at most the opening row
            ' was added.
            If dgv.RowCount < 2 Then NoBalance = "Y"
        Catch ex As Exception
            ' Any error shows its message and leaves NoBalance as set so far; cmdOk then carries
            ' on with the next party.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Closes the form without writing anything to Tempfile.
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler and the ones below are empty: key presses, key releases and cell clicks in
    ''' Grid, and painting of Panel1, run no code of this form.
    ''' </summary>
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
    End Sub

    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
