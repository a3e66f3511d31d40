' Builds the data for a trial balance report and opens the report viewer. The form loads the group
' list and starts with the financial-year start date and today's date. On OK, cmdOk_Click checks
' both dates and empties TempFile. For a party-level report it totals each party's ledger entries;
' for a group-level report it uses SUM queries per group. Each party or group becomes one TempFile
' row. With "non-zero" selected, rows whose amounts sum to zero are deleted before rptViewer is
' opened as an MDI child. The date text boxes and pickers are kept in step through ConvertDate,
' whose results come back in ReturnDate and xValidDate.
Imports System.Data.OleDb
Public Class frmTrial
    ''' <summary>
    ''' dr1 holds the ledger reader for one party at a time and is closed before the next party's
    ''' command runs; dr2 and the form-level ds are not used here, since cmdOk_Click declares its
    ''' own local ds.
    ''' </summary>
    Dim dr1 As OleDbDataReader, dr2 As OleDbDataReader
    Dim ds As New DataSet
    ''' <summary>
    ''' Scratch pieces for turning a "dd/MM/yyyy" text into a string DateValue can parse; they are
    ''' reused by Load and cmdOk_Click.
    ''' </summary>
    Dim d1 As String, d2 As String, d3 As String, NewDt As String
    Dim nD1 As Date, Inicio As Date, RepName As String

    Private Sub frmTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddGroups()
        ' ReportName is saved here so cmdOk_Click can put it back just before opening the viewer.
        RepName = ReportName
        rbtAll.Checked = True
        ' dFromDate and dToDate start as the financial-year bounds, but cmdOk_Click replaces them
        ' with the picker values before any query runs.
        dFromDate = FinStart
        dToDate = FinEnd

        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        ' The text is always "dd/MM/yyyy", so characters 1-2 are the day, 4-5 the month and 7-10
        ' the year; they are pulled out by position so they can be put back together in the order
        ' the system date setting expects.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        ' When SysDateFormate is "A" the string is rebuilt month-first (MM/dd/yyyy) before
        ' DateValue reads it; otherwise it stays day-first.
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpToDate.Value = DateValue(NewDt)
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' Keeps the text box in step with the picker, so cmdOk_Click can always re-read the date
        ' from the text box.
        Dim ipDate As Date = dtpFromDate.Value
        txtFromDate.Text = Format(ipDate, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        Dim ipDate As Date = dtpToDate.Value
        txtToDate.Text = Format(ipDate, "dd/MM/yyyy")
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        ' Enter runs the typed text through ConvertDate, which puts the normalised text in
        ' ReturnDate and the parsed value in xValidDate; on a bad date the focus stays here and
        ' the picker is left as it was.
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            ' Enter moves focus from date to date, then group, then the All option, then OK.
            txtToDate.Focus()
        End If
    End Sub

    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmbGroup.Focus()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Call Me.Close()
    End Sub

    Private Sub AddGroups()
        cmbGroup.Items.Clear()
        ' The blank first entry means "all groups"; cmdOk_Click leaves out the Grp_Name filter
        ' when cmbGroup.Text is empty.
        cmbGroup.Items.Add("")

        ' The shared connection is opened only if it is closed, and it stays open for later
        ' queries.
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select Grp_Name FROM Group_Mas ORDER BY Grp_Name", Currconn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            cmbGroup.Items.Add(CurrDr.Item("Grp_Name"))
        Loop
        CurrDr.Close()
    End Sub

    Private Sub cmbGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbGroup.KeyPress
        If e.KeyChar = Chr(13) Then rbtAll.Focus()
    End Sub

    Private Sub rbtAll_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rbtAll.KeyPress
        If e.KeyChar = Chr(13) Then cmdOk.Focus()
    End Sub

    Private Sub rbtNonZero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rbtNonZero.KeyPress
        If e.KeyChar = Chr(13) Then cmdOk.Focus()
    End Sub

    ''' <summary>
    ''' OLE DB binds "?" placeholders by position, not by name, so values must be passed in the same
    ''' order as the "?" marks in the SQL; a Nothing value is bound as an empty string.
    ''' </summary>
    Private Sub AddParameters(ByVal cmd As OleDbCommand, ByVal ParamArray values() As Object)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", If(value, ""))
        Next
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim Reccnt As Integer
        Dim GCode As String, GName As String, GrName As String = ""
        Dim PCode As String, PName As String, Add1 As String, City As String, PrType As String, GrType As String
        Dim PrOBDr As Double, PrOBCr As Double, PrAmtDr As Double, PrAmtCr As Double, LAmtDr As Double, LAmtCr As Double
        Dim CAmtDr As Double, CAmtCr As Double, PCAmtDr As Double, PCAmtCr As Double, LOp As Double, Lcl As Double, TotDr As Double, TotCr As Double
        Dim PrResultCl As Double, PrTotDr As Double, PrTotCr As Double, PrBalCl As Double
        Dim Vchdat As String

        ' Date process
        ConvertDate(txtFromDate.Text)
        ' Both dates are checked again here because the user may have typed into a box without
        ' pressing Enter.
        If Not IsDate(xValidDate) Then MsgBox("Eh? Error in date.") : txtFromDate.Focus() : Exit Sub
        txtFromDate.Text = Format(CDate(xValidDate), "dd/MM/yyyy")
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpFromDate.Value = DateValue(NewDt)

        ConvertDate(txtToDate.Text)
        If Not IsDate(xValidDate) Then MsgBox("Eh? Error in date.") : txtToDate.Focus() : Exit Sub
        txtToDate.Text = Format(CDate(xValidDate), "dd/MM/yyyy")
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpToDate.Value = DateValue(NewDt)

        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value
        ' FromDate and ToDate are month-first text used as date literals in the SQL/SQLEXPRESS
        ' queries; the other database branch puts dFromDate/dToDate inside DateValue() instead.
        FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
        ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")

        FORMULA = "" : FORMULA1 = "" : FORMULA2 = ""
        Reccnt = 0

        If (TCn.State = ConnectionState.Closed) Then TCn.Open()
        ' TempFile is emptied first, so the viewer shows only the rows written by this run.
        CurrCmd = New OleDbCommand("Delete From TempFile", TCn)
        CurrCmd.ExecuteNonQuery()

        ' Start Trial details report  *************************************************************************************
        If ReportName = "LTRIALDETAIL" Or ReportName = "LTRIALSUMMARY" Then

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If Not cmbGroup.Text = "" Then
                strSQL = "SELECT Pr_Code,Pr_Name,Pr_Address,City_Name,Pr_ObalDr,Pr_OBalCr,Pr_AmtDr,Pr_AmtCr,Pr_CAmtDr,Pr_CAmtCr,Grp_Name,Grp_Type,Grp_Code" & _
                " FROM Party_Detail WHERE Grp_Name=? ORDER BY Grp_Name,Pr_Name"
            Else
                strSQL = "SELECT Pr_Code,Pr_Name,Pr_Address,City_Name,Pr_ObalDr,Pr_OBalCr,Pr_AmtDr,Pr_AmtCr,Pr_CAmtDr,Pr_CAmtCr,Grp_Name,Grp_Type,Grp_Code" & _
                " FROM Party_Detail ORDER BY Grp_Name,Pr_Name"
            End If

            ' The selected group name, if any, is bound to the single "?" in the Party_Detail
            ' query.
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSQL, Currconn)
            If Not cmbGroup.Text = "" Then AddParameters(da.SelectCommand, cmbGroup.Text)
            Dim ds As DataSet = New DataSet
            Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)

            ds.Clear()
            da.Fill(ds, "Party_Detail")
            Dim bs As BindingSource = New BindingSource
            bs.DataMember = "Party_Detail"
            bs.DataSource = ds
            ' The grid is bound to the result and then used as the row source for the loop; cells
            ' are read by column index, so the index numbers below depend on the column order in
            ' the SELECT.
            dgv.DataSource = bs

            For Reccnt = 0 To dgv.RowCount - 1

                ' Every accumulator is reset for each party; in this branch PrResultCl, PrBalCl,
                ' PCAmt*, CAmt* and PrTot* are never set again, so Tn11–Tn18 are always written as
                ' zero.
                PrOBDr = 0 : PrOBCr = 0 : PrAmtDr = 0 : PrAmtCr = 0 : PCAmtDr = 0 : PCAmtCr = 0 : PrResultCl = 0 : PrTotDr = 0 : PrTotCr = 0 : Lcl = 0
                LAmtDr = 0 : LAmtCr = 0 : CAmtDr = 0 : CAmtCr = 0 : PrBalCl = 0 : TotDr = 0 : TotCr = 0

                PCode = IIf(Not IsDBNull(dgv.Item(0, Reccnt).Value), dgv.Item(0, Reccnt).Value, "-")
                PName = IIf(Not IsDBNull(dgv.Item(1, Reccnt).Value), dgv.Item(1, Reccnt).Value, "-")
                Add1 = IIf(Not IsDBNull(dgv.Item(2, Reccnt).Value), dgv.Item(2, Reccnt).Value, "-")
                City = IIf(Not IsDBNull(dgv.Item(3, Reccnt).Value), dgv.Item(3, Reccnt).Value, "-")
                ' Index 10 is Grp_Name in the SELECT, so PrType holds the group name, 11 is
                ' Grp_Type and 12 is Grp_Code.
                PrType = IIf(Not IsDBNull(dgv.Item(10, Reccnt).Value), dgv.Item(10, Reccnt).Value, "-")
                GrType = IIf(Not IsDBNull(dgv.Item(11, Reccnt).Value), dgv.Item(11, Reccnt).Value, "-")   ' Group Type
                GCode = IIf(Not IsDBNull(dgv.Item(12, Reccnt).Value), dgv.Item(12, Reccnt).Value, "-")

                ' A null opening balance becomes "0", which converts to 0 when stored in the
                ' Double.
                PrOBDr = IIf(Not IsDBNull(dgv.Item(4, Reccnt).Value), dgv.Item(4, Reccnt).Value, "0")
                PrOBCr = IIf(Not IsDBNull(dgv.Item(5, Reccnt).Value), dgv.Item(5, Reccnt).Value, "0")

                If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
                    ' All ledger entries up to the end date are fetched in one query, and the loop
                    ' below splits them into before-period and in-period totals.
                    strSQL = "Select VchrDt,Ld_AmtDr,Ld_AmtCr from Party_Ledger Where Pr_Code=?" & " And Vchrdt<='" & ToDate & "'" & " Order By Vchrdt,VchrNo"
                Else
                    strSQL = "Select VchrDt,Ld_AmtDr,Ld_AmtCr from Party_Ledger Where Pr_Code=?" & " And Vchrdt<=DateValue('" & dToDate & "')" & " Order By Vchrdt,VchrNo"
                End If
                CurrCmd = New OleDbCommand(strSQL, CurrConn)
                AddParameters(CurrCmd, PCode)
                dr1 = CurrCmd.ExecuteReader
                Do While dr1.Read
                    Vchdat = dr1.Item("Vchrdt")
                    If CDate(Vchdat) < dFromDate Then
                        ' Each ledger row counts on one side only: if its debit is positive the
                        ' debit is added, otherwise its credit is added to the credit total.
                        If Val(dr1.Item("Ld_AmtDr").ToString) > 0 Then LAmtDr = LAmtDr + Val(dr1.Item("Ld_AmtDr").ToString) Else LAmtCr = LAmtCr + Val(dr1.Item("Ld_AmtCr").ToString)
                    End If
                    If CDate(Vchdat) >= dFromDate And CDate(Vchdat) <= dToDate Then
                        If Val(dr1.Item("Ld_AmtDr").ToString) > 0 Then PrAmtDr = PrAmtDr + Val(dr1.Item("Ld_AmtDr").ToString) Else PrAmtCr = PrAmtCr + Val(dr1.Item("Ld_AmtCr").ToString)
                    End If
                Loop
                If Not dr1.IsClosed Then dr1.Close()

                ' Opening position is the party's opening balance plus all entries before the
                ' start date, netted to one side. For example, Dr 500+200=700 and Cr 300 give LOp
                ' 400, so LAmtDr becomes 400 and LAmtCr becomes 0.
                LAmtDr = LAmtDr + PrOBDr : LAmtCr = LAmtCr + PrOBCr
                LOp = LAmtDr - LAmtCr
                If LOp > 0 Then LAmtDr = LOp : LAmtCr = 0 Else LAmtDr = 0 : LAmtCr = -LOp

                TotDr = PrAmtDr + LAmtDr : TotCr = PrAmtCr + LAmtCr
                ' Closing is the opening plus the period amounts, rounded to 2 places and then
                ' moved to one side. Continuing the example, period Dr 100 and Cr 600 give TotDr
                ' 500 and TotCr 600, so Lcl is -100 and the result is TotDr 0, TotCr 100.
                Lcl = Math.Round(TotDr - TotCr, 2)
                If Lcl < 0 Then TotDr = 0 : TotCr = -Lcl Else TotDr = Lcl : TotCr = 0

                ' Reset for each party, so a Grp_Type outside A/E/I/L/T leaves the type name
                ' empty.
                GrName = ""
                If GrType = "A" Then GrName = "Assets"
                If GrType = "E" Then GrName = "Expenses"
                If GrType = "I" Then GrName = "Income"
                If GrType = "L" Then GrName = "Liabilities"
                If GrType = "T" Then GrName = "Trading"

                ' Column mapping: TFLD0–TFLD6 are code, name, address, city, group name, type name
                ' and group code; TN1–TN8 are opening Dr/Cr, netted opening Dr/Cr, period Dr/Cr
                ' and closing Dr/Cr.
                CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TFLD6,TN1,TN2,TN3,TN4,TN5,TN6,TN7,TN8,Tn11,Tn12,Tn13,Tn14,Tn15,Tn16,Tn17,Tn18)" + _
                    " VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", TCn)
                AddParameters(CurrCmd, CompName, PCode, PName, Add1, City, PrType, GrName, GCode, _
                    PrOBDr, PrOBCr, LAmtDr, LAmtCr, PrAmtDr, PrAmtCr, TotDr, TotCr, PrResultCl, PrBalCl, PCAmtDr, PCAmtCr, CAmtDr, CAmtCr, PrTotDr, PrTotCr)
                CurrCmd.ExecuteNonQuery()
            Next
        End If
        ' End Trial details report  *************************************************************************************

        ' Start Group trial report   *************************************************************************************
        If ReportName = "GTRIALDETAIL" Or ReportName = "GTRIALSUMMARY" Then

            Reccnt = 0
            If TCn.State = ConnectionState.Closed Then TCn.Open()
            CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
            CurrCmd.ExecuteNonQuery()

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If Not cmbGroup.Text = "" Then
                ' When one group is chosen, only that group is read, so no ORDER BY is needed.
                strSQL = "SELECT Grp_code,Grp_Name,Grp_Type FROM Group_Mas WHERE Grp_Name=?"
            Else
                strSQL = "SELECT Grp_code,Grp_Name,Grp_Type FROM Group_Mas ORDER BY Grp_Name"
            End If

            Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSQL, Currconn)
            If Not cmbGroup.Text = "" Then AddParameters(da.SelectCommand, cmbGroup.Text)
            Dim ds As DataSet = New DataSet
            Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)

            ds.Clear()
            da.Fill(ds, "Group_Mas")
            Dim bs As BindingSource = New BindingSource
            bs.DataMember = "Group_Mas"
            bs.DataSource = ds
            dgv.DataSource = bs

            For Reccnt = 0 To dgv.RowCount - 1

                PrOBDr = 0 : PrOBCr = 0 : PrAmtDr = 0 : PrAmtCr = 0 : PCAmtDr = 0 : PCAmtCr = 0 : PrResultCl = 0 : PrTotDr = 0 : PrTotCr = 0 : Lcl = 0
                LAmtDr = 0 : LAmtCr = 0 : CAmtDr = 0 : CAmtCr = 0 : PrBalCl = 0 : TotDr = 0 : TotCr = 0

                GCode = IIf(Not IsDBNull(dgv.Item(0, Reccnt).Value), dgv.Item(0, Reccnt).Value, "-")
                GName = IIf(Not IsDBNull(dgv.Item(1, Reccnt).Value), dgv.Item(1, Reccnt).Value, "-")
                GrType = IIf(Not IsDBNull(dgv.Item(2, Reccnt).Value), dgv.Item(2, Reccnt).Value, "-")
                ' GrName starts as the raw type code and is replaced below only if the code is A,
                ' E, I, L or T.
                GrName = IIf(Not IsDBNull(dgv.Item(2, Reccnt).Value), dgv.Item(2, Reccnt).Value, "-")

                ' Fetch opening balances
                Try
                    CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalDr) FROM Party_Detail WHERE Grp_Code=? ", CurrConn)
                    AddParameters(CurrCmd, GCode)
                    ' SUM over no matching rows returns DBNull, and converting that to Double
                    ' throws, so each Catch turns "no rows" (or any other failure) into 0.
                    PrOBDr = CurrCmd.ExecuteScalar
                    PrOBDr = Math.Round(PrOBDr, 2)
                Catch ex As Exception
                    PrOBDr = 0
                End Try
                Try
                    CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalCr) FROM Party_Detail WHERE Grp_Code=? ", CurrConn)
                    AddParameters(CurrCmd, GCode)
                    PrOBCr = CurrCmd.ExecuteScalar
                    PrOBCr = Math.Round(PrOBCr, 2)
                Catch ex As Exception
                    PrOBCr = 0
                End Try
                ' The opening balances are netted into PrResultCl (debit excess) or PrBalCl
                ' (credit excess); when they are equal, both keep the zero set at the start of the
                ' loop.
                If PrOBDr > PrOBCr Then PrResultCl = PrOBDr - PrOBCr : PrBalCl = 0 Else If PrOBCr > PrOBDr Then PrBalCl = PrOBCr - PrOBDr : PrResultCl = 0

                ' Fetch Amt Dr/Cr of all parties in the group
                Try
                    If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
                        ' Ledger debits dated strictly before the start date make up the group's
                        ' brought-forward amount.
                        strSQL = "SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt<'" & FromDate & "' "
                    Else
                        strSQL = "SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt<DateValue('" & dFromDate & "') "
                    End If
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    AddParameters(CurrCmd, GCode)
                    LAmtDr = CurrCmd.ExecuteScalar
                    LAmtDr = Math.Round(LAmtDr, 2)
                Catch ex As Exception
                    LAmtDr = 0
                End Try
                Try
                    If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
                        strSQL = "SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt<'" & FromDate & "' "
                    Else
                        strSQL = "SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt<DateValue('" & dFromDate & "') "
                    End If
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    AddParameters(CurrCmd, GCode)
                    LAmtCr = CurrCmd.ExecuteScalar
                    LAmtCr = Math.Round(LAmtCr, 2)
                Catch ex As Exception
                    LAmtCr = 0
                End Try

                ' The brought-forward totals include the parties' opening balances;
                ' PCAmtDr/PCAmtCr hold their net, and both stay 0 when they are equal.
                LAmtDr = LAmtDr + PrOBDr : LAmtCr = LAmtCr + PrOBCr
                If LAmtDr > LAmtCr Then PCAmtDr = LAmtDr - LAmtCr : PCAmtCr = 0 Else If LAmtCr > LAmtDr Then PCAmtCr = LAmtCr - LAmtDr : PCAmtDr = 0

                Try
                    If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
                        ' This sums period debits from the start date to the end date, both dates
                        ' included.
                        strSQL = "SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt>='" & FromDate & "' And Vchrdt<='" & ToDate & "' "
                    Else
                        strSQL = "SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt>=DateValue('" & dFromDate & "') And Vchrdt<=DateValue('" & dToDate & "') "
                    End If
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    AddParameters(CurrCmd, GCode)
                    PrAmtDr = CurrCmd.ExecuteScalar
                    PrAmtDr = Math.Round(PrAmtDr, 2)
                Catch ex As Exception
                    PrAmtDr = 0
                End Try
                Try
                    If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
                        strSQL = "SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt>='" & FromDate & "' And Vchrdt<='" & ToDate & "' "
                    Else
                        strSQL = "SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt>=DateValue('" & dFromDate & "') And Vchrdt<=DateValue('" & dToDate & "') "
                    End If
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    AddParameters(CurrCmd, GCode)
                    PrAmtCr = CurrCmd.ExecuteScalar
                    PrAmtCr = Math.Round(PrAmtCr, 2)
                Catch ex As Exception
                    PrAmtCr = 0
                End Try

                If PrAmtDr > PrAmtCr Then
                ElseIf PrAmtCr > PrAmtDr Then

                End If

                ' Unlike the party branch, TotDr/TotCr here are gross sums of opening and period
                ' amounts, and the netted closing figure goes into PrTotDr/PrTotCr.
                CAmtDr = PrAmtDr : CAmtCr = PrAmtCr
                TotDr = CAmtDr + LAmtDr : TotCr = CAmtCr + LAmtCr
                If TotDr > TotCr Then PrTotDr = TotDr - TotCr : PrTotCr = 0 Else If TotCr > TotDr Then PrTotCr = TotCr - TotDr : PrTotDr = 0

                If GrType = "A" Then GrName = "Assets"
                If GrType = "E" Then GrName = "Expenses"
                If GrType = "I" Then GrName = "Income"
                If GrType = "L" Then GrName = "Liabilities"
                If GrType = "T" Then GrName = "Trading"

                ' For groups, TFLD0–TFLD2 are group code, name and raw type code, and TFLD5 is the
                ' type name; Tn11–Tn18 carry the netted figures.
                CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD5,TN1,TN2,TN3,TN4,TN5,TN6,TN7,TN8,Tn11,Tn12,Tn13,Tn14,Tn15,Tn16,Tn17,Tn18)" + _
                    " VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", TCn)
                AddParameters(CurrCmd, CompName, GCode, GName, GrType, GrName, _
                    PrOBDr, PrOBCr, LAmtDr, LAmtCr, PrAmtDr, PrAmtCr, TotDr, TotCr, PrResultCl, PrBalCl, PCAmtDr, PCAmtCr, CAmtDr, CAmtCr, PrTotDr, PrTotCr)
                CurrCmd.ExecuteNonQuery()
            Next
            ' For group reports the non-zero filter first removes rows whose netted figures
            ' Tn11–Tn18 add up to zero.
            If rbtNonZero.Checked Then CurrCmd = New OleDbCommand("Delete from Tempfile WHERE (TN11+TN12+TN13+TN14+TN15+TN16+TN17+TN18)=0", TCn) : CurrCmd.ExecuteNonQuery()
        End If        ' End of Group trial report   ***************************************************************************

        ' This runs for every report type: with "non-zero" selected, rows whose TN1–TN8 amounts
        ' add up to zero are deleted.
        If rbtNonZero.Checked Then CurrCmd = New OleDbCommand("Delete from Tempfile WHERE (TN1+TN2+TN3+TN4+TN5+TN6+TN7+TN8)=0", TCn) : CurrCmd.ExecuteNonQuery()

        If ReportName = "LTRIALSUMMARY" Or ReportName = "GTRIALSUMMARY" Then
            ' Summary reports also drop rows whose closing Dr and Cr (TN7, TN8) are both zero in
            ' total.
            If rbtNonZero.Checked Then CurrCmd = New OleDbCommand("Delete from Tempfile WHERE (TN7+TN8)=0", TCn) : CurrCmd.ExecuteNonQuery()
        End If

        strSQL = "SELECT * FROM TempFile"

        ' Close is called, but the rest of this handler still runs, so the viewer opens after this
        ' form starts closing.
        Me.Close()

        ' ReportName is set back to the value saved at load before rptViewer is created and shown
        ' as a child of MainForm.
        ReportName = RepName
        Dim frmR = New rptViewer
        frmR.MdiParent = My.Forms.MainForm
        frmR.Show()

    End Sub

End Class
