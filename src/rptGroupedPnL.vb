' Builds a grouped trading account for gold and silver over a chosen period and stages it as rows
' in Tempfile for a report viewer. The form fills two date pickers from the financial year bounds,
' and the OK handler clears Tempfile, turns the chosen dates into SQL date text held in shared
' variables, then calls CalTradingAc. CalTradingAc first runs the opening stock, closing weight,
' sale and purchase routines, which leave their totals in the class fields. It then derives
' average purchase rates from those fields, values closing stock and approvals at those rates,
' writes one Tempfile row per trading line in sr order, and stores the gross figure and stock
' values back in Group_Mas. CalculateExps and Cal_PnL write profit and loss rows from ledger
' totals into the same Tempfile.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Windows.Forms
Public Class rptGroupedPnL
    Dim dr1, dr2 As OleDbDataReader
    Dim cmd1, cmd2 As OleDbCommand
    ''' <summary>
    ''' Scratch pieces used to rebuild a date string in day-first or month-first order before
    ''' DateValue parses it.
    ''' </summary>
    Dim d1, d2, d3, NewDt As String
    Dim rName As String

    ''' <summary>
    ''' Opening stock values in money, filled by CalOpenStk as net weight times each row's Tr_TrdCp.
    ''' </summary>
    Dim nOSgold As Double
    Dim nOSsilver As Double

    ''' <summary>
    ''' Closing stock values, set only once the average purchase rates exist: closing weight times
    ''' that rate.
    ''' </summary>
    Dim nCSgold As Double
    Dim nCSsilver As Double

    ''' <summary>
    ''' Sale weight and value per metal come from CalSaleTrans. The GST purchase fields come from
    ''' CalPurchaseTrans and cover parties whose PR_GSTNO is exactly 15 characters.
    ''' </summary>
    Dim nSaleQtyGold As Double
    Dim nSaleValGold As Double
    Dim nPurcQtyGoldGST As Double
    Dim nPurcValGoldGST As Double

    Dim nSaleQtySilver As Double
    Dim nSaleValSilver As Double
    Dim nPurcQtySilverGST As Double
    Dim nPurcValSilverGST As Double

    ''' <summary>
    ''' Net approval weight per metal is issues minus receipts in the period. The amount is that
    ''' weight times the average purchase rate.
    ''' </summary>
    Dim nSampleGoldQty As Double
    Dim nSampleGoldAmt As Double
    Dim nSampleSilverQty As Double
    Dim nSampleSilverAmt As Double

    ''' <summary>
    ''' Purchases from parties whose PR_GSTNO is shorter than 15 characters.
    ''' </summary>
    Dim nPurcQtyGoldNonGST As Double
    Dim nPurcValGoldNonGST As Double
    Dim nPurcQtySilverNonGST As Double
    Dim nPurcValSilverNonGST As Double

    ''' <summary>
    ''' Net weights: opening from CalOpenStk, closing from CalCloseStk.
    ''' </summary>
    Dim nOsGoldWt As Double
    Dim nOsSilverWt As Double
    Dim nCsGoldWt As Double
    Dim nCsSilverWt As Double

    '===Average Sale Rate and Average Purchase rate of reporting period
    Dim xGoldAvSaleRt As Double
    Dim xGoldAvPurcRt As Double
    Dim xSilverAvSaleRt As Double
    Dim xSilverAvPurcRt As Double
    '===Values for Grouped Trading Account
    Dim toDebit As Double
    Dim toCredit As Double
    ''' <summary>
    ''' Running profit and loss accumulators changed by CalculateExps. They are never reset there,
    ''' so they carry whatever an earlier call left.
    ''' </summary>
    Dim xGp As Double
    Dim xGl As Double

    Dim x As Integer

    ''' <summary>
    ''' Starts the pickers at the financial year bounds and sets the header from the global report
    ''' name. Any other name leaves the header text as designed.
    ''' </summary>
    Private Sub rptGroupedPnL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rName = ReportName
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(FinEnd, "dd/MM/yyyy")
        ' The text is dd/MM/yyyy, so characters 1-2 hold the day, 4-5 the month and 7-10 the year.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        ' When the system date format flag is "A", the string is rebuilt month first before
        ' DateValue parses it; otherwise it stays day first.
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
        If rName = "PNL_GROUPED" Then
            lblHeader.Text = "Profit & Loss A/c"
        ElseIf rName = "TRADING_GROUPED" Then
            lblHeader.Text = "Trading Account"
        ElseIf rName = "BALSHEET_GROUPED" Then
            lblHeader.Text = "Balance Sheet"
        End If
        txtFromDate.Focus()
        txtFromDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Keeps the text box in dd/MM/yyyy whenever the picker changes, including when Load sets its
    ''' value.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Enter commits a typed date. ConvertDate receives the text, the box then shows ReturnDate,
    ''' and xValidDate decides whether the picker and the month-first FromDate are updated. On a bad
    ''' date, focus stays in this box.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = CDate(xValidDate)
                FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the from-date box. A valid date moves focus to the OK button.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = CDate(xValidDate)
                ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Tempfile is emptied before anything is written, so the report sees only this run's rows.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()
        ' The period bounds become text pasted into every BETWEEN clause: a quoted month-first
        ' literal for SQL Server, or a DateValue(...) call for other databases. Every Cal routine
        ' reads FromDateString and ToDateString, so they must be set before CalTradingAc runs.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            FromDateString = "'" & FromDate & "'"
            ToDateString = "'" & ToDate & "'"
        Else
            FromDate = DateValue(CStr(dtpFromDate.Value))
            ToDate = DateValue(CStr(dtpToDate.Value))
            FromDateString = "DateValue('" & FromDate & "')"
            ToDateString = "DateValue('" & ToDate & "')"
        End If
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        CalTradingAc()

        ' ReportName is set to TRADING_GROUPED whatever header was chosen on load, so the viewer
        ' always receives the trading rows built above.
        ReportName = "TRADING_GROUPED"

        Dim RV As New rptViewer
        RV.MdiParent = MainForm
        RV.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the trading account rows. The four Cal calls must come first, because the average
    ''' rates below divide totals they leave in the fields. sr numbers each inserted row in order
    ''' and is written to TN30.
    ''' </summary>
    Private Sub CalTradingAc()
        CalOpenStk()
        CalCloseStk()
        CalSaleTrans()
        CalPurchaseTrans()
        Dim sr As Integer
        Dim xGrpCode As String

        Dim incomeTotal As Double
        Dim expenseTotal As Double
        incomeTotal = 0
        expenseTotal = 0
        ' CurrConn serves the business tables and TCn serves Tempfile; each is opened here only if
        ' closed.
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' First pass over every Income and Expenses group. It only gathers metal-specific expense
        ' totals, which are folded into the average purchase rates.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_Type='Income' or Grp_Type='Expenses') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        ' SilverExps and GoldExps start at 0 and accumulate across all matching groups.
        Dim SilverExps, GoldExps As Double
        If CurrDr.HasRows Then
            Dim grptype, lgName, GrpOrLed As String
            Do While CurrDr.Read = True
                grptype = CStr(CurrDr("Grp_Type"))
                ' Quotes are doubled and the name is uppercased, so the GOLD/SILVER tests ignore
                ' case and the name can be pasted into SQL text later.
                lgName = Replace(CStr(CurrDr("Grp_Name")), "'", "''")
                lgName = UCase(lgName)
                xGrpCode = CStr(CurrDr("Grp_Code"))
                Dim GoldSilverExps As Double = 0
                GrpOrLed = "N"
                If lgName.Contains("GOLD") Then GrpOrLed = "Y"
                If lgName.Contains("SILVER") Then GrpOrLed = "Y"
                If GrpOrLed = "Y" Then
                    CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Grp_Code", xGrpCode)
                    dr1 = CurrCmd.ExecuteReader
                    Do While dr1.Read
                        ' Sign rule per ledger row: a positive debit counts as the amount;
                        ' otherwise the credit counts with the opposite sign. For an Expenses
                        ' group, debit 500 adds 500, and a row with debit 0 and credit 200
                        ' subtracts 200. Income groups use the reverse signs. incomeTotal is
                        ' accumulated here, but only expense totals feed the rates.
                        If grptype = "Income" Then
                            If dr1("Ld_Amtdr") > 0 Then
                                incomeTotal = incomeTotal - dr1("Ld_Amtdr")
                            Else
                                incomeTotal = incomeTotal + dr1("Ld_Amtcr")
                            End If
                        ElseIf grptype = "Expenses" Then
                            If dr1("Ld_Amtdr") > 0 Then
                                expenseTotal = expenseTotal + dr1("Ld_Amtdr")
                            Else
                                expenseTotal = expenseTotal - dr1("Ld_Amtcr")
                            End If
                        End If
                    Loop
                    dr1.Close()
                    ' The SILVER check runs before the GOLD check and resets expenseTotal. A group whose
                    ' name holds both words therefore adds its amount to SilverExps only.
                    If lgName.Contains("SILVER") Then
                        SilverExps = SilverExps + expenseTotal
                        expenseTotal = 0
                    End If
                    If lgName.Contains("GOLD") Then
                        GoldExps = GoldExps + expenseTotal
                        expenseTotal = 0
                    End If
                End If
            Loop
        End If

        CurrDr.Close()
        Dim xKey As String
        '=== Calculate Average Sale And Average Purchase Rate
        xGoldAvPurcRt = If((nPurcQtyGoldGST + nPurcQtyGoldNonGST + nOsGoldWt) <> 0, Math.Round((nPurcValGoldGST + nPurcValGoldNonGST + nOSgold + GoldExps) / (nPurcQtyGoldGST + nPurcQtyGoldNonGST + nOsGoldWt), 2), 0)
        xSilverAvPurcRt = If((nPurcQtySilverGST + nPurcQtySilverNonGST + nOsSilverWt) <> 0, Math.Round((nPurcValSilverGST + nPurcValSilverNonGST + nOSsilver + SilverExps) / (nPurcQtySilverGST + nPurcQtySilverNonGST + nOsSilverWt), 2), 0)
        ' The key text carries both average rates; Str puts a leading space before a non-negative
        ' number. Every row of a metal uses this text as TFLD0.
        xKey = "Gold - Sale " & Str(xGoldAvSaleRt) & ",    Purchase : " & Str(xGoldAvPurcRt)

        Dim xKeySilver As String
        xKeySilver = "Silver - Sale " & Str(xSilverAvSaleRt) & ",    Purchase : " & Str(xSilverAvPurcRt)

        ' Closing stock and approvals are valued at the average purchase rate; for example, 3
        ' units at 5000 give 15000.
        nCSgold = Math.Round(nCsGoldWt * xGoldAvPurcRt, 3)
        nCSsilver = Math.Round(nCsSilverWt * xSilverAvPurcRt, 3)

        nSampleGoldAmt = Math.Round(nSampleGoldQty * xGoldAvPurcRt, 2)
        nSampleSilverAmt = Math.Round(nSampleSilverQty * xSilverAvPurcRt, 2)

        sr = 1
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Column roles follow the sums at the end of this routine: TN5 holds debit-side amounts
        ' and TN6 credit-side ones. Opening stock rows put their label in TFLD1, value in Tn5 and
        ' weight in Tn1.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn5,Tn1,TN30) VALUES (?,'" & xKey & "','OPENING STOCK GOLD'," & CStr(nOSgold) & "," & CStr(nOsGoldWt) & "," & CStr(sr) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        sr += 1
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn5,Tn1,TN30) VALUES (?,'" & xKeySilver & "','OPENING STOCK SILVER'," & CStr(nOSsilver) & "," & CStr(nOsSilverWt) & "," & CStr(sr) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        sr += 1
        ' Sale rows use the other label column, TFLD2, with quantity in Tn3 and value in Tn6.
        ' TFLD30 marks them SG or SS, and Tn29 repeats the value.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30,TFLD30,Tn29) VALUES (?,'" & xKey & "','Sale Gold'," & CStr(nSaleQtyGold) & "," & CStr(nSaleValGold) & "," & CStr(sr) & ",'SG'," & CStr(nSaleValGold) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        sr += 1
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30,TFLD30,Tn29) VALUES (?,'" & xKeySilver & "','Sale Silver'," & CStr(nSaleQtySilver) & "," & CStr(nSaleValSilver) & "," & CStr(sr) & ",'SS'," & CStr(nSaleValSilver) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        sr += 1
        ' A failed approval insert is ignored. sr then does not advance, so the next row takes its
        ' number.
        Try
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,'" & xKey & "','Approval Gold'," & CStr(nSampleGoldQty) & "," & CStr(nSampleGoldAmt) & "," & CStr(sr) & ")", TCn)
            CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
            sr += 1
        Catch ex As Exception

        End Try
        Try
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,'" & xKeySilver & "','Approval Silver'," & CStr(nSampleSilverQty) & "," & CStr(nSampleSilverAmt) & "," & CStr(sr) & ")", TCn)
            CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
            sr += 1
        Catch ex As Exception

        End Try

        ' Purchase rows go on the debit side with weight in Tn1 and value in Tn5, both rounded to
        ' 4 places.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,'" & xKey & "','Purchase Gold Authorised Dealers'," & CStr(Math.Round(nPurcQtyGoldGST, 4)) & "," & CStr(Math.Round(nPurcValGoldGST, 4)) & "," & CStr(sr) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        sr += 1
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,'" & xKey & "','Purchase Gold UN Authorised Dealers'," & CStr(Math.Round(nPurcQtyGoldNonGST, 4)) & "," & CStr(Math.Round(nPurcValGoldNonGST, 4)) & "," & CStr(sr) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        sr += 1
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,'" & xKeySilver & "','Purchase Silver Authorised Dealers'," & CStr(Math.Round(nPurcQtySilverGST, 4)) & "," & CStr(Math.Round(nPurcValSilverGST, 4)) & "," & CStr(sr) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        sr += 1
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,'" & xKeySilver & "','Purchase Silver Un Authorised Dealers'," & CStr(Math.Round(nPurcQtySilverNonGST, 4)) & "," & CStr(Math.Round(nPurcValSilverNonGST, 4)) & "," & CStr(sr) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()

        sr += 1

        Dim xName As String
        xName = ""

        ' Second pass, over Direct Expenses groups only. incomeTotal and expenseTotal are reset per group so
        ' each inserted row holds one group's total. Groups without GOLD or SILVER in the name are
        ' skipped. When both words appear, the silver label wins because it is tested second.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_UName='Direct Expenses') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Dim grptype, lgName, GrpOrLed As String
            Dim GrpCode As String
            Do While CurrDr.Read = True
                incomeTotal = 0
                expenseTotal = 0
                grptype = CStr(CurrDr("Grp_Type"))
                lgName = Replace(CStr(CurrDr("Grp_Name")), "'", "''")
                lgName = UCase(lgName)
                GrpCode = CStr(CurrDr("Grp_Code"))
                Dim GoldSilverExps As Double = 0
                GrpOrLed = "N"
                If lgName.Contains("GOLD") Then
                    xName = xKey
                    GrpOrLed = "Y"
                End If
                If lgName.Contains("SILVER") Then
                    xName = xKeySilver
                    GrpOrLed = "Y"
                End If
                If GrpOrLed = "Y" Then
                    ' Ledger entries of this group within the period, with the group code bound as
                    ' a parameter.
                    CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Grp_Code", GrpCode)
                    dr1 = CurrCmd.ExecuteReader
                    Do While dr1.Read
                        If grptype = "Income" Then
                            If dr1("Ld_Amtdr") > 0 Then
                                incomeTotal = incomeTotal - dr1("Ld_Amtdr")
                            Else
                                incomeTotal = incomeTotal + dr1("Ld_Amtcr")
                            End If
                        ElseIf grptype = "Expenses" Then
                            If dr1("Ld_Amtdr") > 0 Then
                                expenseTotal = expenseTotal + dr1("Ld_Amtdr")
                            Else
                                expenseTotal = expenseTotal - dr1("Ld_Amtcr")
                            End If
                        End If
                    Loop
                    dr1.Close()

                    If TCn.State = ConnectionState.Closed Then
                        TCn.Open()
                    End If
                    ' Expense groups write on the debit side (TFLD0/TFLD1/TN5) and income groups
                    ' on the credit side (TFLD3/TFLD4/TN6). A group whose total is 0 gets no new
                    ' row but still advances sr.
                    If grptype = "Expenses" And expenseTotal <> 0 Then
                        CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TN5,TN30)Values(?,'" & xName & "','" & lgName & "'," & CStr(expenseTotal) & "," & CStr(sr) & ")", TCn)
                        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    ElseIf grptype = "Income" And incomeTotal <> 0 Then
                        CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TN6,TN30)Values(?,'" & xName & "','" & lgName & "'," & CStr(incomeTotal) & "," & CStr(sr) & ")", TCn)
                        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    End If
                    CurrCmd.ExecuteNonQuery()

                    sr = sr + 1
                End If
            Loop
        End If
        CurrDr.Close()
        If TCn.State = ConnectionState.Closed Then
            TCn.Open()
        End If
        Try
            ' Closing stock is credited: weight goes in Tn3, passed as quoted text, and value in
            ' Tn6. Both closing rows share one sr value, which advances once after them.
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,'" & xKey & "','CLOSING STOCK GOLD','" & CStr(nCsGoldWt) & "'," & CStr(nCSgold) & "," & CStr(sr) & ")", TCn)
            CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,'" & xKeySilver & "','CLOSING STOCK SILVER','" & CStr(nCsSilverWt) & "'," & CStr(nCSsilver) & "," & CStr(sr) & ")", TCn)
            CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        sr += 1
        Dim TCrAmount As Double
        Dim TdrAmount As Double
        Dim TnAmount As Double
        TCrAmount = 0
        TdrAmount = 0
        TnAmount = 0
        ' Gross figure: every TN5 in Tempfile is summed as debit and every TN6 as credit, rounding
        ' to 2 places at each step; credits minus debits goes to TnAmount. For instance, credits
        ' of 120000 and debits of 100000 give 20000.
        strSQL = "SELECT * FROM Tempfile"
        CurrCmd = New OleDbCommand(strSQL, TCn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            TdrAmount = Math.Round(TdrAmount + Val(CurrDr("TN5").ToString), 2)
            TCrAmount = Math.Round(TCrAmount + Val(CurrDr("TN6").ToString), 2)
        Loop
        CurrDr.Close()
        TnAmount = Math.Round(TCrAmount - TdrAmount, 2)

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' The results are stored on fixed Group_Mas rows. The gross figure goes to code 009, and
        ' the opening, closing and approval values go to 100, 101 and 777, with gold in Grp_NP and
        ' silver in Pre_Year.
        CurrCmd = New OleDbCommand("UPDATE GROUP_MAS SET Grp_Np=" & CStr(TnAmount) & " WHERE GRP_CODE='009' ", CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE GROUP_MAS SET Grp_NP=" & CStr(nOSgold) & ",Pre_Year=" & CStr(nOSsilver) & " WHERE GRP_CODE='100' ", CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE GROUP_MAS SET Grp_NP=" & CStr(nCSgold) & ",Pre_Year=" & CStr(nCSsilver) & " WHERE GRP_CODE='101' ", CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE GROUP_MAS SET Grp_NP=" & CStr(nSampleGoldAmt) & ",Pre_Year=" & CStr(nSampleSilverAmt) & " WHERE GRP_CODE='777' ", CurrConn)
        CurrCmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Opening stock comes from Item_Trn rows typed OPENING STOCK, with no date filter. Each row
    ''' adds its received minus issued weight, and that net weight times Tr_TrdCp. The weight total
    ''' is rounded to 4 places at each step; the value is not. Example: received 10 and issued 2 at
    ''' rate 5000 add 8 and 40000.
    ''' </summary>
    Private Sub CalOpenStk()
        nOSgold = 0
        nOSsilver = 0
        Dim WtRec As Double
        Dim WtIss As Double
        Dim Rate As Double
        nOsGoldWt = 0
        nOsSilverWt = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Item_Trn WHERE VType='OPENING STOCK' And Tr_Metal='GOLD' And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            ' Val of the field text turns a NULL or non-numeric field into 0.
            WtRec = Val(CurrDr("Tr_WRec").ToString)
            WtIss = Val(CurrDr("Tr_WIss").ToString)
            nOsGoldWt = Math.Round(nOsGoldWt + (WtRec - WtIss), 4)
            Rate = Val(CurrDr("Tr_TrdCp").ToString)
            nOSgold = nOSgold + ((WtRec - WtIss) * Rate)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        strSQL = "SELECT * FROM Item_Trn WHERE VType='OPENING STOCK' And Tr_Metal='SILVER' And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            WtRec = Val(CurrDr("Tr_WRec").ToString)
            WtIss = Val(CurrDr("Tr_WIss").ToString)
            nOsSilverWt = Math.Round(nOsSilverWt + (WtRec - WtIss), 4)
            Rate = Val(CurrDr("Tr_TrdCp").ToString)
            nOSsilver = nOSsilver + ((WtRec - WtIss) * Rate)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' The box shows the combined gold and silver opening value.
        txtOS.Text = CStr(Math.Round(nOSgold + nOSsilver, 4))
    End Sub

    ''' <summary>
    ''' Net weight per metal over all Item_Trn rows dated in the period, with each weight and the
    ''' running total rounded to 3 places. Only weights are found here; CalTradingAc later values
    ''' them and overwrites nCSgold and nCSsilver, which this routine zeroes. Depends on
    ''' FromDateString and ToDateString from cmdOk_Click.
    ''' </summary>
    Private Sub CalCloseStk()
        nCSgold = 0
        nCSsilver = 0
        Dim WtRec As Double
        Dim WtIss As Double
        nCsGoldWt = 0
        nCsSilverWt = 0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='GOLD' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            WtRec = Math.Round(Val(CurrDr("Tr_WRec").ToString), 3)
            WtIss = Math.Round(Val(CurrDr("Tr_WIss").ToString), 3)
            nCsGoldWt = Math.Round(nCsGoldWt + (WtRec - WtIss), 3)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='SILVER' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            WtRec = Math.Round(Val(CurrDr("Tr_WRec").ToString), 3)
            WtIss = Math.Round(Val(CurrDr("Tr_WIss").ToString), 3)
            nCsSilverWt = Math.Round(nCsSilverWt + (WtRec - WtIss), 3)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

    End Sub

    ''' <summary>
    ''' Fills sale weights and values, net approval weights per metal, and the average sale rates.
    ''' Its fields are zeroed first, so a repeated run starts from nothing.
    ''' </summary>
    Private Sub CalSaleTrans()
        Dim Wg As Double
        Dim TrdCp, Rate As Double
        Dim sBill As String
        Dim NetAmt As Double = 0
        Dim Adjustment As Double = 0
        Dim Tp As Double = 0
        nSaleQtyGold = 0
        nSaleValGold = 0
        nSaleQtySilver = 0
        nSaleValSilver = 0
        nSampleGoldAmt = 0
        nSampleGoldQty = 0
        nSampleSilverAmt = 0
        nSampleSilverQty = 0

        sBill = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Gold approvals come from Print_file and silver approvals from Item_Trn. Issues add
        ' weight and receipts subtract it, so 12 issued and 5 received leave 7.
        strSQL = "SELECT * FROM Print_file WHERE Tr_Metal='GOLD' And (VType='SAMPLE ISSUE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            Wg = Math.Round(Val(CurrDr("Tr_WIss").ToString), 3)
            TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
            Rate = Val(CurrDr("Tr_RatePer").ToString)
            nSampleGoldQty = Math.Round(nSampleGoldQty + Wg, 3)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        strSQL = "SELECT * FROM Print_file WHERE Tr_Metal='GOLD' And (VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            Wg = Math.Round(Val(CurrDr("Tr_WRec").ToString), 3)
            TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
            Rate = Val(CurrDr("Tr_RatePer").ToString)
            nSampleGoldQty = Math.Round(nSampleGoldQty - Wg, 3)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='SILVER' And (VType='SAMPLE ISSUE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            Wg = Math.Round(Val(CurrDr("Tr_WIss").ToString), 3)
            TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
            Rate = Val(CurrDr("Tr_RatePer").ToString)
            nSampleSilverQty = Math.Round(nSampleSilverQty + Wg, 3)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='SILVER' And (VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            Wg = Math.Round(Val(CurrDr("Tr_WRec").ToString), 3)
            TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
            Rate = Val(CurrDr("Tr_RatePer").ToString)
            nSampleSilverQty = Math.Round(nSampleSilverQty - Wg, 3)
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()


        ' Each distinct gold sale bill in the range is processed once. Its weight comes from its gold
        ' lines in Print_file and its value from Ledger_Trn rows with Grp_Code '003' posted for gold
        ' or for no metal, so a bill that also holds silver adds its silver only to the silver sale.
        strSQL = "SELECT Distinct Cno FROM Item_Trn WHERE Tr_Metal='GOLD' And (VType='SALE INVOICE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Cno"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Dim GSTAmt As Double
        Dim GSTAmtSilver As Double
        Do While CurrDr.Read
            sBill = CurrDr("Cno").ToString
            Dim CmdProc As OleDbCommand
            Dim DrProc As OleDbDataReader

            CmdProc = New OleDbCommand("SELECT * FROM Print_file WHERE Cno=? And Tr_Metal='GOLD' ", CurrConn)
            CmdProc.Parameters.AddWithValue("@Cno", sBill)
            DrProc = CmdProc.ExecuteReader
            Do While DrProc.Read
                Wg = Math.Round(Val(DrProc("Tr_WIss").ToString), 3)
                TrdCp = Val(DrProc("Tr_TrdCp").ToString)
                Rate = Val(DrProc("Tr_RatePer").ToString)
                nSaleQtyGold = Math.Round(nSaleQtyGold + Wg, 3)
            Loop
            DrProc.Close()

            ' Value per bill: credit minus debit on each matching ledger row, rounded to 2 places.
            ' For example, credit 100000 and debit 2000 add 98000.
            CmdProc = New OleDbCommand("SELECT * FROM Ledger_Trn WHERE Cno=? And Grp_Code='003' And (Ld_Metal='GOLD' Or Ld_Metal Is Null) ", CurrConn)
            CmdProc.Parameters.AddWithValue("@Cno", sBill)
            DrProc = CmdProc.ExecuteReader
            Do While DrProc.Read
                Adjustment = Val(DrProc("Ld_AmtDr").ToString)
                NetAmt = Val(DrProc("Ld_AmtCr").ToString)
                GSTAmt = Math.Round(GSTAmt + (NetAmt - Adjustment), 2)
            Loop
            DrProc.Close()

        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        nSaleValGold = GSTAmt
        ' Average sale rate = sale value / sale weight to 2 places, so 98000 over 20 gives 4900.
        ' It only appears in the row key text.
        xGoldAvSaleRt = Math.Round((nSaleValGold) / (nSaleQtyGold), 2)

        ' Silver repeats the gold method with silver lines and with ledger rows marked silver or
        ' unmarked. A bill holding both metals is read in both passes, and its unmarked ledger
        ' rows count in both.
        strSQL = "SELECT Distinct Cno FROM Item_Trn WHERE Tr_Metal='SILVER' And (VType='SALE INVOICE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By Cno"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            sBill = CurrDr("Cno").ToString
            Dim CmdProc As OleDbCommand
            Dim DrProc As OleDbDataReader

            CmdProc = New OleDbCommand("SELECT * FROM Print_file WHERE Cno=? And Tr_Metal='SILVER' ", CurrConn)
            CmdProc.Parameters.AddWithValue("@Cno", sBill)
            DrProc = CmdProc.ExecuteReader
            Do While DrProc.Read
                Wg = Math.Round(Val(DrProc("Tr_WIss").ToString), 3)
                TrdCp = Val(DrProc("Tr_TrdCp").ToString)
                Rate = Val(DrProc("Tr_RatePer").ToString)
                nSaleQtySilver = Math.Round(nSaleQtySilver + Wg, 3)
            Loop
            DrProc.Close()

            CmdProc = New OleDbCommand("SELECT * FROM Ledger_Trn WHERE Cno=? And Grp_Code='003' And (Ld_Metal='SILVER' Or Ld_Metal Is Null) ", CurrConn)
            CmdProc.Parameters.AddWithValue("@Cno", sBill)
            DrProc = CmdProc.ExecuteReader
            Do While DrProc.Read
                Adjustment = Val(DrProc("Ld_AmtDr").ToString)
                NetAmt = Val(DrProc("Ld_AmtCr").ToString)
                GSTAmtSilver = Math.Round(GSTAmtSilver + (NetAmt - Adjustment), 2)
            Loop
            DrProc.Close()

        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        nSaleValSilver = GSTAmtSilver
        xSilverAvSaleRt = Math.Round((nSaleValSilver) / (nSaleQtySilver), 2)

    End Sub

    ''' <summary>
    ''' Splits purchases by PR_GSTNO length: exactly 15 characters counts as authorised (GST),
    ''' shorter as unauthorised. Under SQL rules LEN of NULL is NULL, so rows without a PR_GSTNO
    ''' match neither query, and neither do rows longer than 15.
    ''' </summary>
    Private Sub CalPurchaseTrans()
        Dim Wg As Double
        Dim TrdCp As Double
        Dim NetAmount As Double
        Dim Adjustment, Tp, Cs As Integer
        Dim SrBH As Integer = 1
        Adjustment = 0
        Tp = 0
        Cs = 0
        nPurcQtyGoldGST = 0
        nPurcValGoldGST = 0
        nPurcQtySilverGST = 0
        nPurcValSilverGST = 0

        nPurcQtyGoldNonGST = 0
        nPurcValGoldNonGST = 0
        nPurcQtySilverNonGST = 0
        nPurcValSilverNonGST = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim sBill1, sBill2 As String
        sBill1 = ""

        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='GOLD' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)=15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By VchrDt,VchrNo"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Do While CurrDr.Read
                ' Weight is the pure weight received, Tr_PureWRec, added row by row and rounded to
                ' 3 places.
                Wg = Val(CurrDr("Tr_PureWRec").ToString)
                TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
                NetAmount = Val(CurrDr("Taxable3").ToString) + Val(CurrDr("Taxable0").ToString)
                sBill2 = CurrDr("Cno").ToString
                nPurcQtyGoldGST = Math.Round(nPurcQtyGoldGST + Wg, 3)
                sBill1 = sBill2
            Loop
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        sBill1 = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='SILVER' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)=15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By VchrDt,VchrNo"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Do While CurrDr.Read
                Wg = Val(CurrDr("Tr_PureWRec").ToString)
                TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
                NetAmount = Val(CurrDr("Taxable3").ToString) + Val(CurrDr("Taxable0").ToString)
                sBill2 = CurrDr("Cno").ToString
                nPurcQtySilverGST = Math.Round(nPurcQtySilverGST + Wg, 3)
                sBill1 = sBill2
            Loop
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        sBill1 = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='GOLD' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)<15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By VchrDt,VchrNo"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Do While CurrDr.Read
                Wg = Val(CurrDr("Tr_PureWRec").ToString)
                TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
                NetAmount = Val(CurrDr("Taxable3").ToString) + Val(CurrDr("Taxable0").ToString)
                sBill2 = CurrDr("Cno").ToString
                nPurcQtyGoldNonGST = Math.Round(nPurcQtyGoldNonGST + Wg, 3)
                sBill1 = sBill2
            Loop
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        sBill1 = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='SILVER' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)<15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Itm_Code<>'' Order By VchrDt,VchrNo"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Do While CurrDr.Read
                Wg = Val(CurrDr("Tr_PureWRec").ToString)
                TrdCp = Val(CurrDr("Tr_TrdCp").ToString)
                NetAmount = Val(CurrDr("Taxable3").ToString) + Val(CurrDr("Taxable0").ToString)
                sBill2 = CurrDr("Cno").ToString
                nPurcQtySilverNonGST = Math.Round(nPurcQtySilverNonGST + Wg, 3)
                ' Only a row whose Cno differs from the previous row's adds its taxable amount.
                ' This total is replaced by the ledger sum further down.
                If sBill2 <> sBill1 Then
                    nPurcValSilverNonGST = Math.Round(nPurcValSilverNonGST + NetAmount, 3)
                End If
                sBill1 = sBill2
            Loop
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Purchase values come from Party_Ledger as the sum of credit plus debit on matching rows.
        ' When nothing matches, SUM returns NULL and assigning it to a Double throws, so the catch
        ' sets 0; any other failure also gives 0.
        Try
            CurrCmd = New OleDbCommand("SELECT SUM(ld_amtCr+ld_AmtDr) As Amt FROM Party_Ledger WHERE LD_Metal='GOLD' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)=15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ", CurrConn)
            nPurcValGoldGST = CurrCmd.ExecuteScalar
        Catch ex As Exception
            nPurcValGoldGST = 0
        End Try

        Try
            CurrCmd = New OleDbCommand("SELECT SUM(ld_amtCr+ld_AmtDr) As Amt FROM Party_Ledger WHERE LD_Metal='GOLD' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)<15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ", CurrConn)
            nPurcValGoldNonGST = CurrCmd.ExecuteScalar
        Catch ex As Exception
            nPurcValGoldNonGST = 0
        End Try

        Try
            CurrCmd = New OleDbCommand("SELECT SUM(ld_amtCr+ld_AmtDr) As Amt FROM Party_Ledger WHERE LD_Metal='SILVER' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)=15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ", CurrConn)
            nPurcValSilverGST = CurrCmd.ExecuteScalar
        Catch ex As Exception
            nPurcValSilverGST = 0
        End Try

        Try
            CurrCmd = New OleDbCommand("SELECT SUM(ld_amtCr+ld_AmtDr) As Amt FROM Party_Ledger WHERE LD_Metal='SILVER' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)<15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ", CurrConn)
            nPurcValSilverNonGST = CurrCmd.ExecuteScalar
        Catch ex As Exception
            nPurcValSilverNonGST = 0
        End Try

    End Sub

    ''' <summary>
    ''' Writes one row per indirect expense or income group with a nonzero total, then a totals row
    ''' and a NET PROFIT or NET LOSS row keyed 'zz'. It reads through CurrConn without opening it,
    ''' so that connection must already be open. Each group's total is subtracted from xGp and added
    ''' to xGl.
    ''' </summary>
    Private Sub CalculateExps()
        Dim SrNo As Integer = 1
        Dim grptype, lgName As String
        Dim GrpCode As String
        Dim Item As String
        Dim Expenses As Double
        Dim Income As Double
        Dim TotalIncome As Double = 0
        Dim TotalExpense As Double = 0
        ' Direct Expenses groups are left out here; the second pass of CalTradingAc covers them.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where ((Grp_Type='Expenses' And Grp_UName<>'Direct Expenses') Or Grp_type='Income') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Do While CurrDr.Read = True
                Income = 0
                Expenses = 0
                grptype = CStr(CurrDr("Grp_Type"))
                lgName = Replace(CStr(CurrDr("Grp_Name")), "'", "''")
                lgName = UCase(lgName)
                GrpCode = CStr(CurrDr("Grp_Code"))
                Dim Opening As Double = 0
                Item = "Expenses"
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Grp_Code", GrpCode)
                dr1 = CurrCmd.ExecuteReader
                Do While dr1.Read
                    If grptype = "Income" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            Income = Income - dr1("Ld_Amtdr")
                        Else
                            Income = Income + dr1("Ld_Amtcr")
                        End If
                    ElseIf grptype = "Expenses" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            Expenses = Expenses + dr1("Ld_Amtdr")
                        Else
                            Expenses = Expenses - dr1("Ld_Amtcr")
                        End If
                    End If
                Loop
                dr1.Close()
                If TCn.State = ConnectionState.Closed Then
                    TCn.Open()
                End If
                If grptype = "Expenses" And Expenses <> 0 Then
                    ' Expenses put the label in TFLD1 and the amount in TN1; income uses TFLD2 and
                    ' TN2. SrNo goes to TN30 and advances for every group, even one without a row.
                    CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TN1,TN30)Values(?,'" & Item & "','" & lgName & "'," & CStr(Expenses) & "," & CStr(SrNo) & ")", TCn)
                    CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    xGp = xGp - Expenses
                    xGl = xGl + Expenses
                    TotalExpense = TotalExpense + Expenses

                ElseIf grptype = "Income" And Income <> 0 Then
                    CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD2,TN2,TN30)Values(?,'" & Item & "','" & lgName & "'," & CStr(Income) & "," & CStr(SrNo) & ")", TCn)
                    CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    xGp = xGp - Income
                    xGl = xGl + Income
                    TotalIncome = TotalIncome + Income
                End If
                CurrCmd.ExecuteNonQuery()
                SrNo = SrNo + 1

            Loop
            CurrDr.Close()
        End If
        CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2,TN1,TN2,TN30)Values(?,'zz','Total of Expenses','Total of Income'," & CStr(TotalExpense) & "," & CStr(TotalIncome) & "," & CStr(SrNo) & ")", TCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        SrNo += 1
        ' A row is written for each of xGp and xGl that is positive, so both, one or neither can
        ' appear.
        If xGp > 0 Then

            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TN1,TN30)Values(?,'zz','NET PROFIT'," & CStr(xGp) & "," & CStr(SrNo) & ")", TCn)
            CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
            SrNo += 1
        End If
        If xGl > 0 Then

            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD2,TN2,TN30)Values(?,'zz','NET LOSS'," & CStr(xGl) & "," & CStr(SrNo) & ")", TCn)
            CurrCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
            SrNo += 1
        End If
    End Sub
    ''' <summary>
    ''' Writes a detailed profit and loss listing. For each indirect expense or income group it
    ''' writes a header row marked 'H' in Tfld10, then one row per party with that party's debit and
    ''' credit sums, and finally stores the group total on the header. Row order goes in TN10 via
    ''' SrNo. CurrConn must already be open.
    ''' </summary>
    Public Sub Cal_PnL()
        Dim Expenses As Double
        Dim Total_Income As Double = 0
        Dim Total_Exps As Double = 0
        Dim grptype, lgName As String
        Dim GrpCode As String
        Dim lgPrName, PrevName As String
        Dim iPrevAmt, oPrevAmt As Double
        Dim GrandTotExp, BokTotExp, PvGrandTotExp, PvBokTotExp As Double
        Dim PnlTotal As Double
        Dim Total_GP As Double
        Dim PrevYr As Double
        Dim SrNo As Integer = 1
        If TCn.State = ConnectionState.Closed Then
            TCn.Open()
        End If
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where ((Grp_Type='Expenses' And Grp_UName<>'Direct Expenses') Or Grp_type='Income') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Do While CurrDr.Read = True
                Total_Income = 0
                Total_Exps = 0
                grptype = CStr(CurrDr("Grp_Type"))
                lgName = Replace(CStr(CurrDr("Grp_Name")), "'", "''")
                GrpCode = CStr(CurrDr("Grp_Code"))
                Dim PrevPnlAmt As Double = 0
                PrevYr = Val(CurrDr("Pre_Year").ToString)
                PrevName = ""
                iPrevAmt = 0.0
                oPrevAmt = 0.0
                If grptype = "Expenses" Then
                    TCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2,tfld7,Tfld10,TN10) Values (?,'" & grptype & "','" & lgName & "','-','" & lgName & "','H'," & CStr(SrNo) & ")", TCn)
                    TCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    TCmd.ExecuteNonQuery()
                ElseIf grptype = "Income" Then
                    TCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TFLD5,tfld8,Tfld10,TN10) Values (?,'" & grptype & "','" & lgName & "','-','" & lgName & "','H'," & CStr(SrNo) & ")", TCn)
                    TCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    TCmd.ExecuteNonQuery()
                End If
                SrNo = SrNo + 1
                ' Ledger rows are sorted by Pr_Name, so each party's rows are consecutive. A
                ' change of name flushes the previous party's sums.
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Pr_Name,Vchrdt", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Grp_Code", GrpCode)
                dr1 = CurrCmd.ExecuteReader
                Do While dr1.Read()
                    lgPrName = CStr(dr1("Pr_Name"))
                    If lgPrName <> PrevName Then
                        If TCn.State = ConnectionState.Closed Then
                            TCn.Open()
                        End If
                        Dim Pgrans As String = "    " & AlignLeft(PrevName, 25) & Str(iPrevAmt + oPrevAmt)
                        ' A party row is written only when the group's running total is nonzero.
                        ' On the first ledger row PrevName is empty and the total is still 0, so
                        ' no blank party row results.
                        If grptype = "Expenses" And Total_Exps <> 0 Then
                            ' Tn1 is the party's debits plus credits, Tn2 its debits and Tn3 its
                            ' credits; income rows use Tn4, TN5 and Tn6. For example, debits of
                            ' 700 and credits of 300 give Tn1 = 1000.
                            TCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2,Tn1,Tn2,Tn3,tfld7,TN10) Values (?,'" & grptype & "','-',?," & CStr(iPrevAmt + oPrevAmt) & "," & CStr(iPrevAmt) & "," & CStr(oPrevAmt) & ",'" & lgName & "'," & CStr(SrNo) & ")", TCn)
                            TCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                            TCmd.Parameters.AddWithValue("@Pr_Name", "          " & PrevName)
                            TCmd.ExecuteNonQuery()
                            SrNo = SrNo + 1

                        ElseIf grptype = "Income" And Total_Income <> 0 Then
                            TCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TFLD2,Tn4,TN5,Tn6,tfld8,TN10) Values (?,'" & grptype & "','-',?," & CStr(iPrevAmt + oPrevAmt) & "," & CStr(iPrevAmt) & "," & CStr(oPrevAmt) & ",'" & lgName & "'," & CStr(SrNo) & ")", TCn)
                            TCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                            TCmd.Parameters.AddWithValue("@Pr_Name", "          " & PrevName)
                            TCmd.ExecuteNonQuery()
                            SrNo = SrNo + 1
                        End If
                        iPrevAmt = 0.0
                        oPrevAmt = 0.0
                    End If

                    ' Income: a positive debit lowers the group total and is kept in iPrevAmt;
                    ' otherwise the credit raises the total and goes to oPrevAmt. Expenses use the
                    ' reverse signs. The Grand, Bok and Pv totals add the raw amounts across all
                    ' groups.
                    If grptype = "Income" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            Total_Income = Total_Income - dr1("Ld_Amtdr")
                            PvGrandTotExp = PvGrandTotExp + dr1("Ld_Amtdr")
                            iPrevAmt = iPrevAmt + dr1("Ld_Amtdr")
                        Else
                            Total_Income = Total_Income + dr1("Ld_Amtcr")
                            PvBokTotExp = PvBokTotExp + dr1("Ld_Amtcr")
                            oPrevAmt = oPrevAmt + dr1("Ld_AmtCr")
                        End If
                    ElseIf grptype = "Expenses" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            Total_Exps = Total_Exps + dr1("Ld_Amtdr")
                            GrandTotExp = GrandTotExp + dr1("Ld_Amtdr")
                            iPrevAmt = iPrevAmt + dr1("Ld_Amtdr")
                        Else
                            Total_Exps = Total_Exps - dr1("Ld_Amtcr")
                            BokTotExp = BokTotExp + dr1("Ld_Amtcr")
                            oPrevAmt = oPrevAmt + dr1("Ld_AmtCr")
                        End If
                    End If
                    PrevName = lgPrName

                Loop
                dr1.Close()
                ' The last party of the group is flushed after the reader ends.
                If grptype = "Expenses" And Total_Exps <> 0 Then
                    TCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2,Tn1,Tn2,Tn3,tfld7,TN10) Values (?,'" & grptype & "','-',?," & CStr(iPrevAmt + oPrevAmt) & "," & CStr(iPrevAmt) & "," & CStr(oPrevAmt) & ",'" & lgName & "'," & CStr(SrNo) & ")", TCn)
                    TCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    TCmd.Parameters.AddWithValue("@Pr_Name", "          " & PrevName)
                    TCmd.ExecuteNonQuery()
                    SrNo = SrNo + 1
                ElseIf grptype = "Income" And Total_Income <> 0 Then
                    TCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TFLD2,Tn4,TN5,Tn6,tfld8,TN10) Values (?,'" & grptype & "','-',?," & CStr(iPrevAmt + oPrevAmt) & "," & CStr(iPrevAmt) & "," & CStr(oPrevAmt) & ",'" & lgName & "'," & CStr(SrNo) & ")", TCn)
                    TCmd.Parameters.AddWithValue("@Company_Name", If(CompName, ""))
                    TCmd.Parameters.AddWithValue("@Pr_Name", "          " & PrevName)
                    TCmd.ExecuteNonQuery()
                    SrNo = SrNo + 1
                End If
                ' The group total goes to Tn8 of rows whose TFLD1 (expense) or TFLD4 (income)
                ' equals the group name. Party rows hold '-' there, so only the header matches.
                If grptype = "Expenses" Then
                    TCmd = New OleDbCommand("UPDATE TempFile SET Tn8=" & CStr(Total_Exps) & " WHERE TFLD1='" & lgName & "' ", TCn)
                    TCmd.ExecuteNonQuery()
                ElseIf grptype = "Income" Then
                    TCmd = New OleDbCommand("UPDATE TempFile SET Tn8=" & CStr(Total_Income) & " WHERE TFLD4='" & lgName & "' ", TCn)
                    TCmd.ExecuteNonQuery()
                End If

            Loop
            CurrDr.Close()
            PnlTotal = GrandTotExp - BokTotExp - (PvBokTotExp - PvGrandTotExp)
            Total_GP = Expenses - PnlTotal
        End If
        ' Under SQL rules a NULL in any of TN1, TN4 or TN8 makes the sum NULL. Only rows whose
        ' three columns are all filled and add to 0 are removed.
        TCmd = New OleDbCommand("DELETE FROM TempFile WHERE TN1+TN4+TN8=0", TCn)
        TCmd.ExecuteNonQuery()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
