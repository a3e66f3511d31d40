' Builds the figures for a trading account, profit and loss account or balance sheet over a chosen
' date range, then opens the report viewer. On load, the form fills the date boxes from the
' financial year. It also sums opening stock from party opening balances and closing stock from
' batch rows. Leaving a date box can recompute either stock figure from item transactions. OK
' empties Tempfile on TCn, sets the shared date strings that the SQL embeds, and runs
' CalTradingAc, Cal_PnL or Bal_Sh according to the report kind captured at load. Those methods
' read party, group and ledger rows through CurrConn, write report rows into Tempfile, and take
' opening and closing stock from the two stock text boxes, so the boxes and the date strings must
' be set before any calculation runs.
Imports System.Data.OleDb

Public Class rptGPCalc
    Dim dr1, dr2 As OleDbDataReader
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year slices of a dd/MM/yyyy string during load. rName
    ''' keeps the report kind read at load, so OK can branch on it and write it back to ReportName.
    ''' </summary>
    Dim d1, d2, d3, NewDt, rName As String
    ''' <summary>
    ''' Opening and closing stock values. The text boxes show them rounded to two places, and the
    ''' account calculations read the boxes rather than these fields.
    ''' </summary>
    Dim nOS, nCS As Double

    Private Sub rptGPCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The header keeps its designer text when the report name matches none of the three kinds.
        rName = ReportName
        If rName = "PNL" Then
            lblHeader.Text = "Profit & Loss A/c"
        ElseIf rName = "TRADING" Then
            lblHeader.Text = "Trading Account"
        ElseIf rName = "BALSHEET" Then
            lblHeader.Text = "Balance Sheet"
        End If
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(FinEnd, "dd/MM/yyyy")
        nOS = 0.0
        nCS = 0.0
        ' The text is dd/MM/yyyy, so characters 1-2, 4-5 and 7-10 are the day, month and year.
        ' With the "A" setting, day and month swap before DateValue parses the text, so a day part
        ' 05 and month part 11 become "11/05/..." instead of "05/11/...".
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = (d1 + "/" + d2 + "/" + d3)
        If SysDateFormate = "A" Then
            NewDt = (d2 + "/" + d1 + "/" + d3)
        End If
        ' Setting the picker raises ValueChanged, which rewrites the text box in dd/MM/yyyy form.
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = (d1 + "/" + d2 + "/" + d3)
        If SysDateFormate = "A" Then
            NewDt = (d2 + "/" + d1 + "/" + d3)
        End If
        dtpToDate.Value = DateValue(NewDt)

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        'Calculating Opening Stock
        strSQL = "Select * From Party_Mas Where Pr_Code='OS' Or Pr_Under='OS'"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            nOS = nOS + Val(CurrDr("Pr_OBalDr").ToString())
        End While
        CurrDr.Close()
        'Calculating Closing Stock
        Try
            ' Closing stock at load is weight times cost over every batch with positive pure
            ' weight. When no row matches, Sum yields a database null, the cast to Double throws,
            ' and the catch sets 0. Any other failure also ends at 0.
            CurrCmd = New OleDbCommand("SELECT Sum(Bt_PureWt*Bt_Cp) FROM Batch_Trn WHERE (Bt_PureWt>0)", CurrConn)
            nCS = CType(CurrCmd.ExecuteScalar(), Double)
        Catch ex As Exception
            nCS = 0.0
        End Try
        ' Both figures are rounded to two places for display. The calculations later read these
        ' rounded texts back with Val.
        txtOS.Text = Math.Round(nOS, 2).ToString()
        txtCS.Text = Math.Round(nCS, 2).ToString()
        txtFromDate.Focus()
        txtFromDate.SelectAll()
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' Keeps the text box in step with the picker in dd/MM/yyyy form, whether the user or the
        ' code changed the picker.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        ' Enter passes the typed text to ConvertDate, which leaves the normalised text in
        ' ReturnDate and the parsed value in xValidDate. On success the picker is updated and
        ' FromDate is set in MM/dd/yyyy, the form the stock queries paste into SQL. On failure
        ' focus stays here so the user can retype.
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = xValidDate
                FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    Private Sub txtFromDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromDate.Leave
        ' Opening stock is recomputed from item transactions only when the start date is later
        ' than the financial-year start. At the year start, the load-time figure from party
        ' opening balances stays. CalOpenStk reads FromDate, which only the Enter key or an
        ' earlier OK sets; picking a date alone does not set it.
        If DateValue(dtpFromDate.Value) > DateValue(FinStart) Then
            CalOpenStk()
        End If
    End Sub

    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        ' Follows the same flow as the from-date box. Success sets ToDate and moves focus to OK.
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = xValidDate
                ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    Private Sub txtToDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToDate.Leave
        ' Closing stock is recomputed from item transactions only for a period ending before
        ' today. Otherwise the batch-based figure from load stays.
        If DateValue(dtpToDate.Value) < DateValue(Now.Date) Then
            CalCloseStk()
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Tempfile is emptied here before any calculation. CalTradingAc relies on this, while
        ' Cal_PnL and Bal_Sh empty it again themselves.
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        ' The date strings are pasted straight into SQL BETWEEN and <= clauses. For SQL Server
        ' they are quoted MM/dd/yyyy literals; for other database types they are wrapped in a
        ' DateValue() call. BETWEEN includes both bounds.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            FromDateString = "'" + FromDate + "'"
            ToDateString = "'" + ToDate + "'"
        Else
            FromDate = DateValue(dtpFromDate.Value)
            ToDate = DateValue(dtpToDate.Value)
            FromDateString = "DateValue('" + FromDate + "')"
            ToDateString = "DateValue('" + ToDate + "')"
        End If
        ' The raw picker values are also left in the shared dFromDate and dToDate.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value
        ' One calculation runs, chosen by the report kind read at load, and ReportName is written
        ' back after it.
        If rName = "TRADING" Then
            Call CalTradingAc()
            ReportName = rName
        ElseIf rName = "PNL" Then
            Call Cal_PnL()
            ReportName = rName
        ElseIf rName = "BALSHEET" Then
            Call Bal_Sh()
            ReportName = rName
        End If
        ' The form closes before the viewer opens as a child of the main window. The viewer is
        ' shown even when the report name matched no branch and Tempfile was left empty.
        Me.Close()
        Dim rpt As New rptViewer
        rpt.MdiParent = MainForm
        rpt.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds opening stock as the value of item movements dated up to and including FromDate. A
    ''' company code other than 000 limits the items and transactions to that company. Code 000
    ''' takes items from all companies.
    ''' </summary>
    Private Sub CalOpenStk()
        Dim ItmCode As String
        Dim RecQty, IssQty As Double
        Dim Rate, Amt As Double
        Dim BalQty As Double
        Dim TotRecQty, TotIssQty As Double

        ' nOS restarts at 0, so the load-time figure is replaced rather than added to.
        nOS = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If CompCode <> "000" Then
            strSQL = "SELECT DISTINCT Itm_Code FROM ConsItem WHERE Company_Code=? Order By Itm_Code"
        Else
            strSQL = "SELECT DISTINCT Itm_Code FROM ConsItem Order By Itm_Code"
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        If CompCode <> "000" Then CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            ItmCode = CurrDr("Itm_Code").ToString
            RecQty = 0.0
            IssQty = 0.0
            TotRecQty = 0.0
            TotIssQty = 0.0
            Rate = 0.0
            Amt = 0.0
            BalQty = 0.0
            'calculating Op. Balance
            If CompCode <> "000" Then
                ' FromDate is pasted into the query as a quoted string, so it must already hold a
                ' date in a form the database accepts.
                CurrCmd = New OleDbCommand("Select * from Item_Trn WHERE Itm_Code=? And Company_Code=? And Trn_Date <= '" & FromDate & "' Order by Itm_Code,Trn_Date", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", ItmCode)
                CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
            Else
                CurrCmd = New OleDbCommand("Select * from ConsItem WHERE Itm_Code=? And Trn_Date <= '" & FromDate & "' Order by Itm_Code,Trn_Date", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", ItmCode)
            End If
            dr1 = CurrCmd.ExecuteReader
            While dr1.Read()
                ' Each row adds (in - out) x cost price, and blank columns count as 0. For rows
                ' with in 10, out 0, cost 50 and in 0, out 4, cost 50, the item adds 500 - 200 =
                ' 300.
                RecQty = Val(dr1("Trn_In").ToString)
                IssQty = Val(dr1("Trn_Out").ToString)
                Rate = Val(dr1("Trn_Cp").ToString)
                ' Item 9000 is carried at rate zero, so its movements never change opening stock.
                If ItmCode = "9000" Then
                    Rate = 0.0
                End If
                nOS = nOS + ((RecQty - IssQty) * Rate)
            End While
            ' The inner reader is closed before the next item's transaction query runs on the same
            ' connection.
            If Not dr1.IsClosed Then dr1.Close()
        End While
        CurrDr.Close()
        ' Only the text box is refreshed. The account calculations read this text, so it is the
        ' value that reaches Tempfile.
        txtOS.Text = Math.Round(nOS, 2).ToString
    End Sub

    ''' <summary>
    ''' Rebuilds closing stock as the value of item movements dated up to and including ToDate. It
    ''' uses pure received and issued weights rather than the in and out quantities that opening
    ''' stock uses.
    ''' </summary>
    Private Sub CalCloseStk()
        Dim ItmCode As String
        Dim RecQty, IssQty As Double
        Dim Rate, Amt As Double
        Dim BalQty As Double
        Dim TotRecQty, TotIssQty As Double

        nCS = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If CompCode <> "000" Then
            strSQL = "SELECT DISTINCT Itm_Code FROM ConsItem WHERE Company_Code=? Order By Itm_Code"
        Else
            strSQL = "SELECT DISTINCT Itm_Code FROM ConsItem Order By Itm_Code"
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        If CompCode <> "000" Then CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            ItmCode = CurrDr("Itm_Code").ToString
            RecQty = 0.0
            IssQty = 0.0
            TotRecQty = 0.0
            TotIssQty = 0.0
            Rate = 0.0
            Amt = 0.0
            BalQty = 0.0
            If CompCode <> "000" Then
                ' ToDate is pasted as a quoted string and must be set by the Enter key or an
                ' earlier OK before this runs.
                CurrCmd = New OleDbCommand("Select * from Item_Trn WHERE Itm_Code=? And Company_Code=? And Trn_Date <= '" & ToDate & "' Order by Itm_Code,Trn_Date", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", ItmCode)
                CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
            Else
                CurrCmd = New OleDbCommand("Select * from Item_Trn WHERE Itm_Code=? And Trn_Date <= '" & ToDate & "' Order by Itm_Code,Trn_Date", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", ItmCode)
            End If
            dr1 = CurrCmd.ExecuteReader
            While dr1.Read()
                ' Each row adds (received - issued) x cost price. Received 12, issued 2 and cost
                ' 40 add 400.
                RecQty = Val(dr1("Trn_PureWRec").ToString)
                IssQty = Val(dr1("Trn_PureWIss").ToString)
                Rate = Val(dr1("Trn_Cp").ToString)
                nCS = nCS + ((RecQty - IssQty) * Rate)
            End While
            If Not dr1.IsClosed Then dr1.Close()
        End While
        CurrDr.Close()
        txtCS.Text = Math.Round(nCS, 2).ToString
    End Sub

    ''' <summary>
    ''' Writes the trading account into Tempfile in this order: opening stock, one row per Trading
    ''' party with a non-zero net, closing stock, then a summary row. TN30 holds the running
    ''' position idx, and TFLD10 holds the group code, with 000 for opening and 999 for closing
    ''' stock. The method expects cmdOk_Click to have emptied Tempfile already.
    ''' </summary>
    Private Sub CalTradingAc()
        Dim Pr_Code, Gp_Code As String
        Dim TrdIncome, TrdCost, Diff As Double
        Dim idx As Integer

        idx = 1
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Opening stock goes into TFLD2, the same column that debit-heavy parties use below, with
        ' 0 in TFLD4.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD4,TFLD10,TN30) VALUES (?,'STOCK 1','OPENING STOCK',?,'0','000'," & idx & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", txtOS.Text)
        CurrCmd.ExecuteNonQuery()
        idx += 1
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Parties are walked in group order, then by name.
        CurrCmd = New OleDbCommand("Select * From Party_Detail Where Grp_Type='Trading' Order By Grp_Code,Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            Pr_Code = CurrDr("Pr_Code").ToString()
            Gp_Code = CurrDr("Grp_Code").ToString()
            'calculating Trading A/c data
            TrdIncome = 0.0
            TrdCost = 0.0
            Diff = 0.0
            If CompCode = "000" Then
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Pr_Code= ? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order by VchrDt", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Pr_Code)
            Else
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Pr_Code= ? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Company_Code=? Order by VchrDt", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Pr_Code)
                CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
            End If
            dr1 = CurrCmd.ExecuteReader
            While dr1.Read()
                ' A ledger row counts as cost when its debit is positive, otherwise as income when
                ' its credit is positive. A row with both positive counts only its debit.
                If Val(dr1("Ld_AmtDr").ToString()) > 0.0 Then
                    TrdCost += Val(dr1("Ld_AmtDr").ToString())
                ElseIf Val(dr1("Ld_AmtCr").ToString()) > 0.0 Then
                    TrdIncome += Val(dr1("Ld_AmtCr").ToString())
                End If
            End While
            ' Diff is cost minus income. For example, debits of 500 and credits of 800 give Diff
            ' -300, and a party whose Diff is 0 writes no row.
            Diff = TrdCost - TrdIncome
            dr1.Close()
            If Diff <> 0.0 Then
                ' Group 003 always uses the income columns, with TFLD4 = income - cost even when
                ' that is negative. Group 004 always uses the cost columns, with TFLD2 = Diff.
                ' Other groups pick a side by the sign of Diff, so the -300 example lands in TFLD4
                ' as 300.
                If Gp_Code = "003" Then
                    If TCn.State = ConnectionState.Closed Then TCn.Open()
                    CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,TFLD3,TFLD4,TFLD10,TN30) VALUES (?,?,'0',?,'" & (TrdIncome - TrdCost).ToString() & "',?," & idx & ")", TCn)
                    CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                    CurrCmd.Parameters.AddWithValue("?", CurrDr("Grp_Name").ToString())
                    CurrCmd.Parameters.AddWithValue("?", CurrDr("Pr_Name").ToString())
                    CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                    CurrCmd.ExecuteNonQuery()
                ElseIf Gp_Code = "004" Then
                    If TCn.State = ConnectionState.Closed Then TCn.Open()
                    CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD4,TFLD10,TN30) VALUES (?,?,?,'" & Diff.ToString() & "','0',?," & idx & ")", TCn)
                    CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                    CurrCmd.Parameters.AddWithValue("?", CurrDr("Grp_Name").ToString())
                    CurrCmd.Parameters.AddWithValue("?", CurrDr("Pr_Name").ToString())
                    CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                    CurrCmd.ExecuteNonQuery()
                Else
                    If Diff > 0.0 Then
                        If TCn.State = ConnectionState.Closed Then TCn.Open()
                        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD4,TFLD10,TN30) VALUES (?,?,?,'" & Diff.ToString() & "','0',?," & idx & ")", TCn)
                        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                        CurrCmd.Parameters.AddWithValue("?", CurrDr("Grp_Name").ToString())
                        CurrCmd.Parameters.AddWithValue("?", CurrDr("Pr_Name").ToString())
                        CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                        CurrCmd.ExecuteNonQuery()
                    ElseIf Diff < 0.0 Then
                        If TCn.State = ConnectionState.Closed Then TCn.Open()
                        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,TFLD3,TFLD4,TFLD10,TN30) VALUES (?,?,'0',?,'" & (TrdIncome - TrdCost).ToString() & "',?," & idx & ")", TCn)
                        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                        CurrCmd.Parameters.AddWithValue("?", CurrDr("Grp_Name").ToString())
                        CurrCmd.Parameters.AddWithValue("?", CurrDr("Pr_Name").ToString())
                        CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                        CurrCmd.ExecuteNonQuery()
                    End If
                End If
            End If
            ' idx advances for every party, whether or not a row was written, so positions can
            ' have gaps.
            idx += 1
        End While
        CurrDr.Close()
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Closing stock is written with group 999 and its amount in TFLD4, the column that the
        ' income-side rows use.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD3,TFLD4,TFLD10,TN30) VALUES (?,'STOCK 2','CLOSING STOCK',?,'999'," & idx & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", txtCS.Text)
        CurrCmd.ExecuteNonQuery()

        ' The summary totals TFLD4 over rows whose group code is 003. The stock rows carry 000 and
        ' 999, so they are left out. The total goes into TFLD6 of a row with TN30 100000.
        Dim Amt As Double = 0.0
        CurrCmd = New OleDbCommand("SELECT * FROM Tempfile ", TCn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            If CurrDr("TFLD10").ToString = "003" Then
                Amt += Val(CurrDr("TFLD4").ToString())
            End If
        End While
        CurrDr.Close()
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD6,TN30) VALUES (?,'" & Amt.ToString() & "','100000')", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Rebuilds Tempfile with the profit and loss account: a gross profit row first, then one row
    ''' per Income or Expenses group with a non-zero net for the period.
    ''' </summary>
    Public Sub Cal_PnL()
        Dim PLAmount As Double = 0.0
        Dim GrsProfit As Double = 0.0
        Dim PartyCr, PartyDr As Double
        Dim Grp_Name, Pr_Name, Gp_Code, Pr_Code As String
        Dim Profit As Double = 0.0
        Dim BalExpDr, BalExpCr, BalIncDr, BalIncCr As Double

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete From Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()
        'Calculate Gross Profit
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * From Party_Detail Where Grp_Type='Trading' Order By Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        ' Gross profit is credit minus debit over the period's ledger rows of every Trading party,
        ' plus closing stock minus opening stock. A party net of 1000, closing stock 400 and
        ' opening stock 250 give 1150. With no Trading party, the stock adjustment is skipped and
        ' gross profit stays 0.
        If CurrDr.HasRows Then
            While CurrDr.Read()
                Pr_Code = CurrDr("Pr_Code")
                PartyDr = 0.0
                PartyCr = 0.0
                Profit = 0.0
                If CompCode = "000" Then
                    CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", Pr_Code)
                Else
                    CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Company_Code=?", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", Pr_Code)
                    CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
                End If
                dr1 = CurrCmd.ExecuteReader
                While dr1.Read()
                    ' Both debit and credit are summed for every row, unlike CalTradingAc, which
                    ' counts only one side per row.
                    PartyDr += Val(dr1("Ld_AmtDr"))
                    PartyCr += Val(dr1("Ld_AmtCr"))
                End While
                dr1.Close()
                Profit = PartyCr - PartyDr
                GrsProfit += Profit
            End While
            GrsProfit = GrsProfit + Val(txtCS.Text) - Val(txtOS.Text)
        End If
        CurrDr.Close()
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' A profit goes into TFLD5 as it is. Zero or a loss goes into TFLD2 with its sign flipped,
        ' so -200 is written as 200.
        If GrsProfit > 0 Then
            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD4,TFLD5)Values(?,'GROSS PROFIT','" & GrsProfit.ToString & "')", TCn)
        Else
            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD4,TFLD2)Values(?,'GROSS PROFIT','" & CStr(-CDbl(GrsProfit.ToString)) & "')", TCn)
        End If
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        'Calculate P&L Amount
        Dim Group_Type, Pr_GrpName As String
        Dim ExpDr, ExpCr, IncDr, IncCr As Double
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_Type='Income' or Grp_Type='Expenses') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                IncDr = 0.0
                ExpDr = 0.0
                Group_Type = CurrDr("Grp_Type")
                Pr_GrpName = CurrDr("Grp_Name")
                Gp_Code = CurrDr("Grp_Code")
                IncCr = 0.0
                ' The group ledger query has no company filter, so it takes rows of every company.
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                dr1 = CurrCmd.ExecuteReader
                While dr1.Read()
                    ' Income nets credits less debits, and Expenses nets debits less credits; each
                    ' row uses its debit when that is positive, else its credit. Income rows with
                    ' debit 100 and credit 700 give 600. Expense rows with debit 300 and credit 50
                    ' give 250. The Bal totals collect the same amounts across all groups.
                    If Group_Type = "Income" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            IncDr = IncDr - dr1("Ld_Amtdr")
                            BalIncDr += dr1("Ld_Amtdr")
                        Else
                            IncDr = IncDr + dr1("Ld_Amtcr")
                            BalIncCr += dr1("Ld_Amtcr")
                        End If
                    ElseIf Group_Type = "Expenses" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            ExpDr = ExpDr + dr1("Ld_Amtdr")
                            BalExpDr += dr1("Ld_Amtdr")
                        Else
                            ExpDr = ExpDr - dr1("Ld_Amtcr")
                            BalExpCr += dr1("Ld_Amtcr")
                        End If
                    End If
                End While
                dr1.Close()
                If TCn.State = ConnectionState.Closed Then TCn.Open()
                ' Expense groups fill the left columns TFLD0-TFLD2 and income groups fill the
                ' right columns TFLD3-TFLD5, each with group type, group name and net amount.
                If Group_Type = "Expenses" And ExpDr <> 0.0 Then
                    CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2)Values(?,?,?,'" & ExpDr.ToString() & "')", TCn)
                    CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                    CurrCmd.Parameters.AddWithValue("?", Group_Type)
                    CurrCmd.Parameters.AddWithValue("?", Pr_GrpName)
                ElseIf Group_Type = "Income" And IncDr <> 0.0 Then
                    CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TFLD5)Values(?,?,?,'" & IncDr.ToString() & "')", TCn)
                    CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                    CurrCmd.Parameters.AddWithValue("?", Group_Type)
                    CurrCmd.Parameters.AddWithValue("?", Pr_GrpName)
                End If
                CurrCmd.ExecuteNonQuery()
            End While
            Dim BalExpenses As Double = (BalExpDr - BalExpCr) - (BalIncCr - BalIncDr)
            Dim PLDiff As Double = (GrsProfit - BalExpenses)
        End If
        CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds Tempfile with the balance sheet and clears the table itself first. Gross profit and
    ''' the income and expense totals are worked out the same way as in Cal_PnL. Here, though, gross
    ''' profit takes the ledger rows of every company, and the stock adjustment applies even when
    ''' there are no Trading parties.
    ''' </summary>
    Public Sub Bal_Sh()
        Dim PLAmount As Double = 0.0
        Dim GrsProfit As Double = 0.0
        Dim PLDiff As Double = 0.0
        Dim PartyCr, PartyDr As Double
        Dim Grp_Name, Pr_Name, Gp_Code, Pr_Code As String
        Dim Profit As Double = 0.0
        Dim BalExpDr, BalExpCr, BalIncDr, BalIncCr As Double
        Dim ObalDr, ObalCr, LdDr, LdCr As Double
        Dim GrpBal, GrpDr, GrpCr As Double
        Dim BalExpenses As Double
        Dim Group_Type, Pr_GrpName As String
        Dim ExpDr, ExpCr, IncDr, IncCr As Double

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete From Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()
        ' The gross profit pass matches Cal_PnL's. Its result only feeds the net profit figure
        ' below; it does not get a row of its own.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * From Party_Detail Where Grp_Type='Trading' Order By Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read()
                Pr_Code = CurrDr("Pr_Code")
                PartyDr = 0.0
                PartyCr = 0.0
                Profit = 0.0
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Pr_Code)
                dr1 = CurrCmd.ExecuteReader
                While dr1.Read()
                    PartyDr += Val(dr1("Ld_AmtDr"))
                    PartyCr += Val(dr1("Ld_AmtCr"))
                End While
                dr1.Close()
                Profit = PartyCr - PartyDr
                GrsProfit += Profit
            End While
        End If
        CurrDr.Close()
        GrsProfit = GrsProfit + Val(txtCS.Text) - Val(txtOS.Text)
        'Calculate P&L Amount
        IncDr = 0
        ExpDr = 0
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_Type='Income' or Grp_Type='Expenses') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                IncDr = 0
                ExpDr = 0
                Group_Type = CurrDr("Grp_Type")
                Pr_GrpName = CurrDr("Grp_Name")
                Gp_Code = CurrDr("Grp_Code")
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                dr1 = CurrCmd.ExecuteReader
                ' Uses the same per-row netting as Cal_PnL, but writes no group rows. Only the
                ' running Bal totals are used afterwards.
                While dr1.Read()
                    If Group_Type = "Income" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            IncDr = IncDr - dr1("Ld_Amtdr")
                            BalIncDr += dr1("Ld_Amtdr")
                        Else
                            IncDr = IncDr + dr1("Ld_Amtcr")
                            BalIncCr += dr1("Ld_Amtcr")
                        End If
                    ElseIf Group_Type = "Expenses" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            ExpDr = ExpDr + dr1("Ld_Amtdr")
                            BalExpDr += dr1("Ld_Amtdr")
                        Else
                            ExpDr = ExpDr - dr1("Ld_Amtcr")
                            BalExpCr += dr1("Ld_Amtcr")
                        End If
                    End If
                End While
                dr1.Close()
            End While
        End If
        CurrDr.Close()
        ' BalExpenses is expenses net debit minus income net credit. With the Cal_PnL example
        ' figures, (300 - 50) - (700 - 100) = -350, so PLDiff = 1150 + 350 = 1500 and a NET PROFIT
        ' row of 1500 is written. A zero or negative PLDiff is written as NET LOSS with its sign
        ' flipped.
        BalExpenses = (BalExpDr - BalExpCr) - (BalIncCr - BalIncDr)
        PLDiff = (GrsProfit - BalExpenses)
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        If PLDiff > 0 Then
            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD1,TFLD2)Values(?,'NET PROFIT','" & PLDiff.ToString & "')", TCn)
        Else
            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD1,TFLD2)Values(?,'NET LOSS','" & CStr(-CDbl(PLDiff.ToString)) & "')", TCn)
        End If
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        'Process for closing stock
        CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD4,TFLD5)Values(?,'CLOSING STOCK','" & Val(txtCS.Text) & "')", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        'Calculating Lib & Asset data
        Dim Op, Cl, Dr, Cr As Double
        Dim Bal, Bal1, Bal2, Bal3, Bal4 As Double
        ' Each Assets or Liabilities group gets one row holding its balance as at ToDate.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_Type='Assets' Or Grp_Type='Liabilities') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            Op = 0.0
            Cl = 0.0
            Group_Type = CurrDr("Grp_Type")
            Pr_GrpName = CurrDr("Grp_Name")
            Gp_Code = CurrDr("Grp_Code")
            Bal1 = 0.0
            Bal2 = 0.0
            Bal3 = 0.0
            Bal4 = 0.0
            Try
                ' A Sum over no rows returns a database null, which throws when cast to Double,
                ' and the catch treats that part as 0. Each of the four parts is guarded on its
                ' own, so one empty part does not zero the others.
                CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalDr) FROM Party_Detail WHERE Grp_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                Bal1 = CType(CurrCmd.ExecuteScalar(), Double)
            Catch ex As Exception
                Bal1 = 0.0
            End Try
            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalCr) FROM Party_Detail WHERE Grp_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                Bal2 = CType(CurrCmd.ExecuteScalar(), Double)
            Catch ex As Exception
                Bal2 = 0.0
            End Try
            Try
                ' Ledger movements count from the earliest entry up to ToDate, not just within the
                ' report period, and from every company.
                CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                Bal3 = CType(CurrCmd.ExecuteScalar(), Double)
            Catch ex As Exception
                Bal3 = 0.0
            End Try
            Try
                CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", Gp_Code)
                Bal4 = CType(CurrCmd.ExecuteScalar(), Double)
            Catch ex As Exception
                Bal4 = 0.0
            End Try
            ' The balance is opening debit - opening credit + ledger debit - ledger credit. For
            ' example, 1000 - 0 + 200 - 500 gives 700.
            Bal = Bal1 - Bal2 + Bal3 - Bal4
            If TCn.State = ConnectionState.Closed Then TCn.Open()
            ' For assets and liabilities alike, a positive (debit) balance goes right into
            ' TFLD3-TFLD5, and a negative one goes left into TFLD0-TFLD2 with its sign flipped.
            If Group_Type = "Assets" And Bal > 0 Then
                CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TFLD5)Values(?,?,?,'" & Bal.ToString() & "')", TCn)
                CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                CurrCmd.Parameters.AddWithValue("?", Group_Type)
                CurrCmd.Parameters.AddWithValue("?", Pr_GrpName)
            ElseIf Group_Type = "Assets" And Bal < 0 Then
                CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2)Values(?,?,?,'" & (-Bal).ToString() & "')", TCn)
                CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                CurrCmd.Parameters.AddWithValue("?", Group_Type)
                CurrCmd.Parameters.AddWithValue("?", Pr_GrpName)
            ElseIf Group_Type = "Liabilities" And Bal < 0 Then
                CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2)Values(?,?,?,'" & (-Bal).ToString() & "')", TCn)
                CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                CurrCmd.Parameters.AddWithValue("?", Group_Type)
                CurrCmd.Parameters.AddWithValue("?", Pr_GrpName)
            ElseIf Group_Type = "Liabilities" And Bal > 0 Then
                CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TFLD5)Values(?,?,?,'" & Bal.ToString() & "')", TCn)
                CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                CurrCmd.Parameters.AddWithValue("?", Group_Type)
                CurrCmd.Parameters.AddWithValue("?", Pr_GrpName)
            End If
            CurrCmd.ExecuteNonQuery()
        End While
        CurrDr.Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Closes the form without writing any report rows or opening the viewer.
        Me.Close()
    End Sub
End Class
