' Builds a two-sided profit and loss statement in dgvGrid from the group, party and ledger tables,
' with expenses on the left and income on the right. It then records the net result against group
' '009' and as a pair of journal rows in Ledger_Trn. cmdOk_Click does the building and posting.
' cmdPrint_Click copies the grid into Tempfile in row order and opens a report viewer over it.
' CalTradingAc, with CalOpenStk, CalCloseStk, CalSaleTrans and CalPurchaseTrans, works out gold
' and silver stock, sale and purchase figures and writes trading account rows to Tempfile, and
' CalculateExps writes indirect expense and income rows there. These routines pass results through
' class fields and the shared CurrConn, TCn, CurrCmd, CurrDr and strSQL, and they read the date
' strings that cmdOk_Click prepares.
Imports System.Data.OleDb
Public Class rptProfitNLoss
    ''' <summary>
    ''' xLeftSide and xRightSide are the next grid row to fill on the expense (left) and income
    ''' (right) sides, so both sides can grow independently while sharing rows. xRow holds RowCount
    ''' - 1 as a scratch value and is also overwritten by dgvGrid_CellEnter.
    ''' </summary>
    Dim xLeftSide, xRightSide, xRow As Integer
    ''' <summary>
    ''' Running totals of grid columns 2 (expense totals) and 7 (income totals), rounded to 2 places
    ''' after each addition, from which the net profit or loss is derived.
    ''' </summary>
    Dim totalExpsSide As Double
    Dim totalIncomeSide As Double
    ''' <summary>
    ''' In cmdOk_Click this collects the opening debit balances of the OS parties. CalOpenStk
    ''' replaces it with the gold plus silver opening stock value.
    ''' </summary>
    Dim nOS As Double
    Dim nCS As Double
    Dim LedSuperHead As String
    ''' <summary>
    ''' Passed as SLNO in both journal inserts at the end of cmdOk_Click. cmdPrint_Click declares
    ''' its own local I, which hides this field there.
    ''' </summary>
    Dim I As Integer
    Dim xGrpCode As String
    Dim GoldNrr As String
    Dim SilverNrr As String
    Dim xIncome As Double
    Dim xExpense As Double
    Dim xGrpType As String
    Dim xGrpName As String
    Dim xCheckExps As String
    Dim xExpSilver As Double
    Dim xExpGold As Double
    Dim xxBalance As Double
    Dim dr1, dr2 As OleDbDataReader
    Dim cmd1, cmd2 As OleDbCommand
    Dim d1, d2, d3, NewDt, rName As String
    ''' <summary>
    ''' Opening stock values and weights come from CalOpenStk. Closing weights come from
    ''' CalCloseStk, and CalTradingAc turns those weights into closing values at the average
    ''' purchase rate.
    ''' </summary>
    Dim nOSgold As Double
    Dim nOSsilver As Double
    Dim nCSgold As Double
    Dim nCSsilver As Double
    ''' <summary>
    ''' The Trans fields hold weights and the Val fields hold money. Sale figures are filled by
    ''' CalSaleTrans, and the GST and NonGST purchase figures by CalPurchaseTrans.
    ''' </summary>
    Dim nSaleTransGold As Double
    Dim nSaleValGold As Double
    Dim nPurcTransGoldGST As Double
    Dim nPurcValGoldGST As Double
    Dim nSaleTransSilver As Double
    Dim nSaleValSilver As Double
    Dim nPurcTransSilverGST As Double
    Dim nPurcValSilverGST As Double
    ''' <summary>
    ''' Net approval quantities (issued minus received) come from CalSaleTrans; the matching amounts
    ''' are set in CalTradingAc as quantity times the average purchase rate.
    ''' </summary>
    Dim nSampleGoldQty As Double
    Dim nSampleGoldAmt As Double
    Dim nSampleSilverQty As Double
    Dim nSampleSilverAmt As Double
    Dim nPurcTransGoldNonGST As Double
    Dim nPurcValGoldNonGST As Double
    Dim nPurcTransSilverNonGST As Double
    Dim nPurcValSilverNonGST As Double
    Dim nOsGoldWt As Double
    Dim nOsSilverWt As Double
    Dim nCsGoldWt As Double
    Dim nCsSilverWt As Double
    ''' <summary>
    ''' Average rates per unit of weight: sale rates are rounded to 2 places in CalSaleTrans,
    ''' purchase rates to 4 places in CalTradingAc.
    ''' </summary>
    Dim xGoldAvSaleRt As Double
    Dim xGoldAvPurcRt As Double
    Dim xSilverAvSaleRt As Double
    Dim xSilverAvPurcRt As Double
    Dim toDebit As Double
    Dim toCredit As Double
    ''' <summary>
    ''' xGp starts as the Grp_Np of group '009'. xGl is its negation when that value is zero or
    ''' below and stays 0 otherwise. CalculateExps moves both by each indirect income and expense
    ''' amount.
    ''' </summary>
    Dim xGp As Double
    Dim xGl As Double
    Dim x As Integer
    Dim xNp As Double

    ''' <summary>
    ''' On a screen that passes ScreenResOK, the form is maximised and its panel centred. Otherwise
    ''' the form scrolls and resizes to its contents.
    ''' </summary>
    Private Sub rptProfitNLoss_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' Both pickers show dd/MM/yyyy. The range defaults to FinStart through today, which gives
        ' a year-to-date statement unless the user changes it.
        dtpFromDate.Format = DateTimePickerFormat.Custom
        dtpFromDate.Value = FinStart
        dtpFromDate.CustomFormat = "dd/MM/yyyy"
        dtpToDate.Format = DateTimePickerFormat.Custom
        dtpToDate.Value = System.DateTime.Now
        dtpToDate.CustomFormat = "dd/MM/yyyy"
    End Sub
    Public Sub Center_Form()
        ' The usable height is cut by 17 % before centring Panel1. For example, a 1080-pixel
        ' working area gives 896 after conversion to Integer, so a 600-pixel panel is placed at
        ' Top 148.
        Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.width
        Dim screenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.17)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (screenWidth - Me.Panel1.Width) / 2
        Me.Panel1.Top = (screenHeight - Me.Panel1.Height) / 2
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub dtpFromDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dtpFromDate.KeyPress
        ' Enter moves from the from-date to the to-date, and the next handler moves it on to
        ' cmdOk, so the whole range can be keyed without the mouse.
        If e.KeyChar = Chr(13) Then
            dtpToDate.Focus()
        End If
    End Sub

    Private Sub dtpToDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dtpToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Exports whatever dgvGrid currently holds, so cmdOk must have been run first for the sheet to
    ''' contain the statement.
    ''' </summary>
    Private Sub btxExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btxExcel.Click
        Call ExportExcel(dgvGrid)
    End Sub

    ''' <summary>
    ''' Rebuilds Tempfile from the current grid contents and opens the report over it. The grid is
    ''' not recalculated here, so it prints whatever cmdOk_Click last produced.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click

        Dim I As Integer
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Tempfile is emptied first so the report sees only the rows written by this run.
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()
        Dim xPARTNAM, xPARTNAM0, xName, xName0, xLEDSHD As String
        Dim xTn1, xTn2, xTn3, xTn4 As Double
        I = 0
        Dim xTFld1, xTfld2, xTFld3, xTFld4 As String
        For I = 0 To dgvGrid.RowCount - 1 Step 1
            xTFld1 = dgvGrid.Item(0, I).Value
            xTfld2 = dgvGrid.Item(5, I).Value
            xTn1 = Val(dgvGrid.Item(1, I).Value)
            xTn2 = Val(dgvGrid.Item(2, I).Value)
            xTFld3 = dgvGrid.Item(3, I).Value
            xTn3 = Val(dgvGrid.Item(6, I).Value)
            xTn4 = Val(dgvGrid.Item(7, I).Value)
            xTFld4 = dgvGrid.Item(8, I).Value
            xName = dgvGrid.Item(3, I).Value
            xName0 = dgvGrid.Item(8, I).Value
            ' Rows with no label on either side are blank spacers and are skipped. In VB a Nothing
            ' cell value compares equal to "", so empty cells are skipped too.
            If xTFld1 = "" And xTfld2 = "" Then
                GoTo MovToNxtRec
            End If
            ' Amounts are built into the SQL text and text fields are passed as OleDb positional
            ' "?" parameters. The five AddWithValue calls must stay in the order Company_Name,
            ' TFLD1, TFLD2, TFld3, TFld4. TN10 stores the grid row index, so the report's ORDER BY
            ' TN10 reproduces the grid order, leaving gaps where rows were skipped.
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD1,TFLD2,tn1,tn2,tn3,tn4,TFld3,TFld4,TN10) VALUES (?,?,?," & xTn1 & "," & xTn2 & "," & xTn3 & "," & xTn4 & ",?,?," & I & ")", TCn)
            CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
            CurrCmd.Parameters.AddWithValue("?", If(xTFld1, ""))
            CurrCmd.Parameters.AddWithValue("?", If(xTfld2, ""))
            CurrCmd.Parameters.AddWithValue("?", If(xTFld3, ""))
            CurrCmd.Parameters.AddWithValue("?", If(xTFld4, ""))
            CurrCmd.ExecuteNonQuery()
MovToNxtRec:
        Next I
        ' TCn is closed before the viewer opens. ReportName and strSQL are shared values set here
        ' just before the new rptViewer is shown as an MDI child.
        TCn.Close()
        ReportName = "PROFITNLOSSNEW"
        strSQL = "SELECT * FROM TempFile Order By TN10"
        Dim Rpt As New rptViewer
        Rpt.MdiParent = Me.MdiParent
        Rpt.Show()
    End Sub

  
    ''' <summary>
    ''' Builds the statement in dgvGrid. The order of work is: the gross result from group '009',
    ''' then each indirect expense or income group with its parties, then side totals and the net
    ''' result. Finally the net result is written back to Group_Mas and Ledger_Trn. Running it again
    ''' clears the grid and Tempfile and replaces the earlier journal pair, because those rows are
    ''' deleted by their voucher key first.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        dgvGrid.Rows.Clear()

        xIncome = 0
        xExpense = 0

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Clears Tempfile on TCn so stale report rows from an earlier run are gone.
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        ' For SQL Server the bounds become quoted MM/dd/yyyy literals. For any other database type
        ' they are wrapped in DateValue('...'). FromDateString and ToDateString are spliced into
        ' later queries here and in the Cal routines, so they must be set before any of those run.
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

        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Adds up Pr_OBalDr for the party coded OS and every party under it. Val on the text form
        ' treats an empty or null balance as 0.
        strSQL = "Select * From Party_Mas Where Pr_Code='OS' Or Pr_Under='OS'"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            nOS = nOS + Val(CurrDr("Pr_OBalDr").ToString)
        End While
        CurrDr.Close()

        toDebit = 0
        toCredit = 0
        xGp = 0
        xGl = 0
        x = 0


        'Find out Net Profit or Net Loss
        strSQL = "Select Grp_Np From Group_Mas Where Grp_Code='009' "
        ' Reads the stored result of group '009'. If several rows match, the last one read wins,
        ' and with no row xGp stays 0.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xGp = Val(CurrDr("Grp_Np").ToString)
        End While
        CurrDr.Close()

        ' A zero or negative stored value is treated as a gross loss of its absolute size. For
        ' example, Grp_Np of -1500 gives xGl 1500 and a GROSS LOSS row on the left, while 2000
        ' gives a GROSS PROFIT row on the right. A value of exactly 0 produces neither row.
        If xGp <= 0 Then xGl = -xGp

        ' Both sides start at grid row 0, so the first expense and first income line share a row.
        xLeftSide = 0
        xRightSide = 0
        xRow = dgvGrid.RowCount - 1

        'Net Loss
        If xGl > 0 Then
            ' A new grid row is added only when this side's index has reached RowCount - 1.
            ' Otherwise the side writes into a row the other side already created, which keeps the
            ' two columns aligned row by row. The same pattern repeats for every line written
            ' below. Column 3 (left) and column 8 (right) carry a row kind: N for gross lines, H
            ' for headings, S for party lines, T for totals.
            xRow = dgvGrid.RowCount - 1
            If xLeftSide >= xRow Then
                dgvGrid.Rows.Add()
                dgvGrid.Item(0, xLeftSide).Value = "GROSS LOSS"
                dgvGrid.Item(2, xLeftSide).Value = xGl
                dgvGrid.Item(3, xLeftSide).Value = "N"
                xLeftSide = xLeftSide + 1
            Else
                dgvGrid.Item(0, xLeftSide).Value = "GROSS LOSS"
                dgvGrid.Item(2, xLeftSide).Value = xGl
                dgvGrid.Item(3, xLeftSide).Value = "N"
                xLeftSide = xLeftSide + 1
            End If
        End If

        'Net Profit 

        If xGp > 0 Then
            ' Mirrors the gross loss block on the income side, using columns 5, 7 and 8.
            If xRightSide >= xRow Then
                dgvGrid.Rows.Add()
                dgvGrid.Item(5, xRightSide).Value = "GROSS PROFIT"
                dgvGrid.Item(7, xRightSide).Value = xGp
                dgvGrid.Item(8, xRightSide).Value = "N"
                xRightSide = xRightSide + 1
            Else
                dgvGrid.Item(5, xRightSide).Value = "GROSS PROFIT"
                dgvGrid.Item(7, xRightSide).Value = xGp
                dgvGrid.Item(8, xRightSide).Value = "N"
                xRightSide = xRightSide + 1
            End If
        End If

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Selects indirect expense groups (those not under Direct Expenses) and all income groups,
        ' alphabetically. The reader stays open on CurrConn while the inner party and ledger
        ' queries run on the same connection.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where ((Grp_Type='Expenses' And Grp_UName<>'Direct Expenses') Or Grp_type='Income') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read()

                ' Reset for each group. The values set by CalculateExps play no part in this loop.
                xIncome = 0
                xExpense = 0

                Dim result, GrpType, GrpName, GrpCode, SubGrpCode, PartyCode As String
                Dim CrAmt, DrAmt, GPrevious_Year, sPreYear, pLast_Cramt, pLast_DrAmt As Double
                Dim pPreYear, pGrpNp, pCur_year, pOpeningCr, pOpeningDr, pClosingCr, pClosingDr As Double
                Dim SubTotal, SubTot, Pre_year, GrpNp, Cur_year, OpeningCr, OpeningDr, ClosingCr, ClosingDr As Double
                Dim Ledtype, NrrtDB, Purstype, CalcType As String
                Dim xTotal, PTotal As Double
                Dim Opening_Credit, Opening_Debit As Double

                ' These casts assume the three columns are not null; a null would throw here.
                GrpType = CurrDr("Grp_Type")
                GrpName = CurrDr("Grp_Name")
                GrpCode = CurrDr("Grp_Code")

                DrAmt = 0
                Pre_year = Val(CurrDr("Pre_Year").ToString)

                xTotal = 0
                PTotal = 0

                ' SubTotal is only used to decide whether the group has any ledger activity at
                ' all, on any date, so it can be given a heading. When no ledger rows match,
                ' ExecuteScalar returns DBNull, the conversion to Double throws, and the Catch
                ' treats it as 0, so no heading is written.
                Try
                    'Add Ledger 
                    CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtDr+Ld_AmtCr) FROM Party_Ledger WHERE Grp_Code=?", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", GrpCode)
                    SubTotal = CurrCmd.ExecuteScalar
                Catch ex As Exception
                    SubTotal = 0
                End Try

                ' The heading row carries only the group name and kind H. Its total is written
                ' later, into the group's last party row, not into the heading.
                If GrpType = "Expenses" Then
                    If SubTotal <> 0 Then
                        xRow = dgvGrid.RowCount - 1
                        If xLeftSide >= xRow Then
                            dgvGrid.Rows.Add()
                            dgvGrid.Item(0, xLeftSide).Value = GrpName
                            dgvGrid.Item(3, xLeftSide).Value = "H"
                            xLeftSide = xLeftSide + 1
                        Else
                            dgvGrid.Item(0, xLeftSide).Value = GrpName
                            dgvGrid.Item(3, xLeftSide).Value = "H"
                            xLeftSide = xLeftSide + 1
                        End If
                    End If
                ElseIf GrpType = "Income" Then
                    If SubTotal <> 0 Then
                        xRow = dgvGrid.RowCount - 1
                        If xRightSide >= xRow Then
                            dgvGrid.Rows.Add()
                            dgvGrid.Item(5, xRightSide).Value = GrpName
                            dgvGrid.Item(8, xRightSide).Value = "H"
                            xRightSide = xRightSide + 1
                        Else
                            dgvGrid.Item(5, xRightSide).Value = GrpName
                            dgvGrid.Item(8, xRightSide).Value = "H"
                            xRightSide = xRightSide + 1
                        End If
                    End If
                End If

                ' SubTotal is cleared because it is not used again in this group's iteration.
                CrAmt = 0
                DrAmt = 0
                Ledtype = ""
                SubTotal = 0

                ' Picks parties whose own group is this group as well as parties whose Pr_Under is
                ' this group code, in name order.
                cmd1 = New OleDbCommand("SELECT * FROM PARTY_MAS WHERE GRP_CODE=? OR PR_UNDER=?  ORDER BY PR_NAME", CurrConn)
                cmd1.Parameters.AddWithValue("?", GrpCode)
                cmd1.Parameters.AddWithValue("?", GrpCode)
                dr1 = cmd1.ExecuteReader
                While dr1.Read
                    Dim Debit, Credit, Cdata, NewVal, NewData As Double
                    Dim PDebit, PCredit, PCdata, PNewVal As Double
                    Dim Pre_Debit, Pre_Credit, Pre_Cdata, Pre_NewVal, Pre_NewData As Double
                    Dim OBalDr, OBalCr, NpDr, NpCr, NLiabCr, NLiabDr, CLiabCr, CLiabDr As Double
                    Dim PartyName, Ldtype As String
                    OBalDr = 0
                    OBalCr = 0
                    CLiabDr = 0
                    CLiabCr = 0
                    NLiabDr = 0
                    PartyName = dr1("Pr_Name")
                    PartyCode = dr1("Pr_Code")

                    ' Debits and credits are summed up to ToDate with no lower bound, so a party's
                    ' figure is its cumulative balance to that date, not just activity inside the
                    ' chosen range. A party with no ledger rows hits the DBNull conversion and
                    ' falls back to 0.
                    Try
                        'Add Ledger
                        CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Pr_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                        CurrCmd.Parameters.AddWithValue("?", PartyCode)
                        CLiabDr = CurrCmd.ExecuteScalar
                    Catch ex As Exception
                        CLiabDr = 0
                    End Try

                    Try
                        'Add Ledger 
                        CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Pr_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                        CurrCmd.Parameters.AddWithValue("?", PartyCode)
                        CLiabCr = CurrCmd.ExecuteScalar
                    Catch ex As Exception
                        CLiabCr = 0
                    End Try

                    ' OBalDr and OBalCr are always 0 here, so NewVal is simply debits minus
                    ' credits rounded to 2 places. For example, debits 5000 and credits 1200 give
                    ' 3800.
                    NewVal = System.Math.Round((OBalDr - OBalCr) + CLiabDr - CLiabCr, 2)


                    ' Parties with a zero balance are left out entirely, so a group with activity
                    ' may show a heading with no party lines under it.
                    If GrpType = "Expenses" Then

                        If NewVal <> 0 Then

                            xRow = dgvGrid.RowCount - 1
                            If xLeftSide >= xRow Then
                                dgvGrid.Rows.Add()
                                dgvGrid.Item(0, xLeftSide).Value = Space(10) & PartyName
                                dgvGrid.Item(1, xLeftSide).Value = NewVal
                                dgvGrid.Item(3, xLeftSide).Value = "S"
                                xLeftSide = xLeftSide + 1
                            Else
                                dgvGrid.Item(0, xLeftSide).Value = Space(10) & PartyName
                                dgvGrid.Item(1, xLeftSide).Value = NewVal
                                dgvGrid.Item(3, xLeftSide).Value = "S"
                                xLeftSide = xLeftSide + 1
                            End If
                            ' xTotal collects the shown expense amounts for the group total
                            ' written after the party loop.
                            xTotal = xTotal + NewVal

                        End If

                    ElseIf GrpType = "Income" Then 'For Income Side

                        If NewVal <> 0 Then

                            xRow = dgvGrid.RowCount - 1
                            If xRightSide >= xRow Then
                                dgvGrid.Rows.Add()
                                dgvGrid.Item(5, xRightSide).Value = Space(10) & PartyName
                                ' Income balances are normally credits, so NewVal is negative and
                                ' is negated for display. For example, debits 200 and credits 9200
                                ' give NewVal -9000, shown as 9000 in column 6 and added to PTotal
                                ' as 9000.
                                dgvGrid.Item(6, xRightSide).Value = -NewVal
                                dgvGrid.Item(8, xRightSide).Value = "S"
                                xRightSide = xRightSide + 1
                            Else
                                dgvGrid.Item(5, xRightSide).Value = Space(10) & PartyName
                                dgvGrid.Item(6, xRightSide).Value = -NewVal
                                dgvGrid.Item(8, xRightSide).Value = "S"
                                xRightSide = xRightSide + 1
                            End If
                            PTotal = PTotal + (-NewVal)

                        End If

                    End If

                End While

                ' dr1 must be closed before the next group's commands run on CurrConn.
                dr1.Close()

                If GrpType = "Expenses" Then

                    If xTotal <> 0 Then
                        ' The group total goes into column 2 of the last row this side wrote,
                        ' which is the group's last party line, and that row keeps kind S. For
                        ' example, parties of 3800 and 1200 put 5000 beside the 1200 line.
                        dgvGrid.Item(2, xLeftSide - 1).Value = xTotal
                        dgvGrid.Item(3, xLeftSide - 1).Value = "S"
                    End If

                ElseIf GrpType = "Income" Then 'For Income Side

                    If PTotal <> 0 Then
                        ' Same placement on the income side, using column 7 of the last income row
                        ' written.
                        dgvGrid.Item(7, xRightSide - 1).Value = PTotal
                        dgvGrid.Item(8, xRightSide - 1).Value = "S"
                    End If

                End If

            End While
            ' Only closed when the reader had rows. An empty result leaves it open until CurrDr is
            ' replaced by a later command.
            CurrDr.Close()
        End If


        totalExpsSide = 0
        totalIncomeSide = 0
        Dim xRowIndex As Integer
        Dim xGridRow As Integer
        Dim xp As Integer
        Dim xFirstField, xSecondField, xf, xs As String
        Dim xNp As Double
        xRowIndex = 0
        xGridRow = 0
        ' Only the Total columns (2 and 7) are summed, so gross lines and group totals count once
        ' and per-party amounts in columns 1 and 6 are not added again. Rounding to 2 places
        ' happens at each step.
        For xGridRow = 0 To dgvGrid.RowCount - 1
            ' A failure reading a row is shown in a message box and the loop moves on, so totals
            ' may still be written after an error.
            Try
                xFirstField = dgvGrid.Item(3, xGridRow).Value
                xSecondField = dgvGrid.Item(8, xGridRow).Value
                totalExpsSide = System.Math.Round(totalExpsSide + Val(dgvGrid.Item(2, xGridRow).Value), 2)
                totalIncomeSide = System.Math.Round(totalIncomeSide + Val(dgvGrid.Item(7, xGridRow).Value), 2)
                xf = dgvGrid.Item(0, xGridRow).Value
                xs = dgvGrid.Item(5, xGridRow).Value
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next

        ' The totals row uses the index RowCount - 1 taken before Rows.Add. The second Rows.Add
        ' supplies the row one below for the net result.
        xRowIndex = dgvGrid.RowCount - 1
        dgvGrid.Rows.Add()
        dgvGrid.Item(0, xRowIndex).Value = "          Total of Expenses "
        dgvGrid.Item(2, xRowIndex).Value = totalExpsSide
        dgvGrid.Item(3, xRowIndex).Value = "T"

        dgvGrid.Item(5, xRowIndex).Value = "          Total of Incone "
        dgvGrid.Item(7, xRowIndex).Value = totalIncomeSide
        dgvGrid.Item(8, xRowIndex).Value = "T"

        dgvGrid.Rows.Add()

        xRowIndex = xRowIndex + 1
        xRow = dgvGrid.RowCount + 1
        ' Net result is income total minus expense total. For example, income 52000 and expenses
        ' 47000 give 5000.
        xNp = totalIncomeSide - totalExpsSide
        'Net Profit 
        If xNp > 0 Then
            ' A profit is placed on the expense side as the balancing figure, in dark green, with
            ' both kind columns set to T.
            dgvGrid.Item(0, xRowIndex).Value = "Net Profit"
            dgvGrid.Item(2, xRowIndex).Value = xNp
            dgvGrid.Item(3, xRowIndex).Value = "T"
            dgvGrid.Item(8, xRowIndex).Value = "T"
            Me.dgvGrid.Rows(xRowIndex).Cells(2).Style.ForeColor = Color.DarkGreen

        Else
            ' This branch also catches a result of exactly 0, which is shown as a Net Loss of 0. A
            ' loss goes on the income side as a positive figure in dark red; for example, xNp -700
            ' shows 700.
            dgvGrid.Item(5, xRowIndex).Value = "Net Loss"
            dgvGrid.Item(7, xRowIndex).Value = -xNp
            dgvGrid.Item(3, xRowIndex).Value = "T"
            dgvGrid.Item(8, xRowIndex).Value = "T"
            Me.dgvGrid.Rows(xRowIndex).Cells(7).Style.ForeColor = Color.DarkRed

        End If

        Dim xCnt As Integer = 1
        ' Only the net result row is made bold, through its DefaultCellStyle.
        Dim newFont As New Font("Arial", 12, FontStyle.Bold)
        Me.dgvGrid.Rows(xRowIndex).DefaultCellStyle.Font = newFont

        'Update Nrr for Group Profit and Loss A/c
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Overwrites Pre_Year of group '009' with the signed net result, so a loss is stored as a
        ' negative number. The value is built into the SQL text.
        CurrCmd = New OleDbCommand("UPDATE GROUP_MAS SET Pre_Year=" & xNp & " WHERE GRP_CODE='009' ", CurrConn)
        CurrCmd.ExecuteNonQuery()

        'Update Ledger Trn for Profit and Loss A/c           
        Dim PNLVno As String
        ' The voucher key combines company code, financial year and PNLV. Deleting by it first
        ' means each run replaces the previous transfer instead of adding a second one.
        PNLVno = CompCode & FinYear & "PNLV"
        CurrCmd = New OleDbCommand("DELETE FROM Ledger_Trn WHERE CNO=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", PNLVno)
        CurrCmd.ExecuteNonQuery()

        ' Credit leg: group '009', party PNLC, amount xNp in LD_AMTCR. The four "?" parameters
        ' must follow the column order COMPANY_CODE, CNO, FIN_YR, User_id. The voucher and
        ' reconciliation dates come from the to-date picker, and CDT is today's date.
        CurrCmd = New OleDbCommand("INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,User_id,Entry_Type) VALUES (?, ?, '" & System.DateTime.Now.Date & "', 'JOURNAL VOUCHER', '009', 'PNLC', 'PNLV', '" & dtpToDate.Value & "', " & 0 & ", " & xNp & " ,'-', ?,'-','TRANSFER FROM PROFIT AND LOSS'," & I & ",'0','" & dtpToDate.Value & "','N',?,'STAG')", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
        CurrCmd.Parameters.AddWithValue("?", PNLVno)
        CurrCmd.Parameters.AddWithValue("?", If(FinYear, ""))
        CurrCmd.Parameters.AddWithValue("?", If(UserName, ""))
        CurrCmd.ExecuteNonQuery()

        ' Debit leg: group '102', party PNL, the same xNp in LD_AMTDR, so the pair balances. For a
        ' loss both legs carry the negative xNp.
        CurrCmd = New OleDbCommand("INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,User_id,Entry_Type) VALUES (?, ?, '" & System.DateTime.Now.Date & "', 'JOURNAL VOUCHER', '102', 'PNL', 'PNLV', '" & dtpToDate.Value & "', " & xNp & ", " & 0 & " ,'-', ?,'-','TRANSFER FROM PROFIT AND LOSS'," & I & ",'0','" & dtpToDate.Value & "','N',?,'STAG')", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
        CurrCmd.Parameters.AddWithValue("?", PNLVno)
        CurrCmd.Parameters.AddWithValue("?", If(FinYear, ""))
        CurrCmd.Parameters.AddWithValue("?", If(UserName, ""))
        CurrCmd.ExecuteNonQuery()
        ' CurrConn is closed here, so later routines that need it reopen it first.
        CurrConn.Close()

    End Sub


    ''' <summary>
    ''' Produces the trading account rows in Tempfile. The four calls must run first and in this
    ''' order, because the rate and value formulas below read the fields they fill. Rows are
    ''' numbered in TN30 by xTn0 so the report can keep their order.
    ''' </summary>
    Private Sub CalTradingAc()
        CalOpenStk()
        CalCloseStk()
        CalSaleTrans()
        CalPurchaseTrans()

        Dim xMetalLabel, xPARTNAM, xPARTNAM0, xName, xName0 As String
        Dim xTn1 As Double = 0
        Dim xTn2 As Double = 0

        Dim CreditBal, Debit, ODebit, SDebit, Credit, ODebitS, SDebitS, CreditBalS As Double

        ' This loop only gathers direct metal expenses into ODebit and SDebit for the average
        ' purchase rates. It writes no rows.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_Type='Income' or Grp_Type='Expenses') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read()
                Dim Grptype As String = CurrDr("Grp_Type")
                Dim GrpName As String = CurrDr("Grp_Name")
                GrpName = Replace(GrpName, "'", "''")
                GrpName = UCase(GrpName)
                Dim GrpCode As String = CurrDr("Grp_Code")
                CreditBalS = 0
                Dim BeginWith As String = "N"
                ' Only groups whose upper-cased name contains GOLD or SILVER are read. Doubling
                ' the quote characters does not affect those Contains checks.
                If GrpName.Contains("GOLD") Then BeginWith = "Y"
                If GrpName.Contains("SILVER") Then BeginWith = "Y"

                If BeginWith = "Y" Then

                    CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", GrpCode)
                    dr1 = CurrCmd.ExecuteReader
                    While dr1.Read
                        If Grptype = "Income" Then
                            ' Each ledger row counts either its debit (when positive) or its
                            ' credit, never both. On the expense side a debit of 500 adds 500, and
                            ' a row with debit 0 and credit 200 subtracts 200. On the income side
                            ' the signs are reversed.
                            If dr1("Ld_Amtdr") > 0 Then
                                xTn1 = xTn1 - dr1("Ld_Amtdr")
                            Else
                                xTn1 = xTn1 + dr1("Ld_Amtcr")
                            End If
                        ElseIf Grptype = "Expenses" Then
                            If dr1("Ld_Amtdr") > 0 Then
                                xTn2 = xTn2 + dr1("Ld_Amtdr")
                            Else
                                xTn2 = xTn2 - dr1("Ld_Amtcr")
                            End If
                        End If
                    End While
                    dr1.Close()
                    ' Silver is checked first and resets xTn2. A group whose name holds both words
                    ' therefore credits its expenses to silver only.
                    If GrpName.Contains("SILVER") Then
                        SDebit = SDebit + xTn2
                        xTn2 = 0
                    End If
                    If GrpName.Contains("GOLD") Then
                        ODebit = ODebit + xTn2
                        xTn2 = 0
                    End If
                End If
            End While
        End If
        CurrDr.Close()

        ' Average purchase rate is total cost (purchase values, opening stock value and direct
        ' metal expenses) over total weight (purchases plus opening stock), rounded to 4 places.
        ' For example, (100000 + 0 + 50000 + 2000) / (30 + 0 + 10) gives 3800. With a total weight
        ' of 0, Double division yields NaN or infinity rather than raising an error.
        xGoldAvPurcRt = System.Math.Round((nPurcValGoldGST + nPurcValGoldNonGST + nOSgold + ODebit) / (nPurcTransGoldGST + nPurcTransGoldNonGST + nOsGoldWt), 4)
        xSilverAvPurcRt = System.Math.Round((nPurcValSilverGST + nPurcValSilverNonGST + nOSsilver + SDebit) / (nPurcTransSilverGST + nPurcTransSilverNonGST + nOsSilverWt), 4)
        ' These labels go into TFLD0 of every gold or silver row to group them in the report. Str
        ' puts a leading space before non-negative numbers.
        xPARTNAM = "Gold - Sale " & Str(xGoldAvSaleRt) & ", Purchase : " & Str(xGoldAvPurcRt)
        xPARTNAM0 = "Silver - Sale " & Str(xSilverAvSaleRt) & ", Purchase : " & Str(xSilverAvPurcRt)

        ' Closing stock and approval quantities are valued at the average purchase rate just
        ' computed. For example, 12.5 of closing gold at 3800 gives 47500.
        nCSgold = System.Math.Round(nCsGoldWt * xGoldAvPurcRt, 4)
        nCSsilver = System.Math.Round(nCsSilverWt * xSilverAvPurcRt, 4)
        nSampleGoldAmt = System.Math.Round(nSampleGoldQty * xGoldAvPurcRt, 4)
        nSampleSilverAmt = System.Math.Round(nSampleSilverQty * xSilverAvPurcRt, 4)

        Dim xTn0 As Integer = 1

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Opening stock rows use the left-side fields: TFLD1 for the caption, Tn1 for weight, Tn5
        ' for value.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn5,Tn1,TN30) VALUES (?,?,'OPENING STOCK GOLD'," & nOSgold & "," & nOsGoldWt & "," & xTn0 & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM)
        CurrCmd.ExecuteNonQuery()
        xTn0 = xTn0 + 1

        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn5,Tn1,TN30) VALUES (?,?,'OPENING STOCK SILVER'," & nOSsilver & "," & nOsSilverWt & "," & xTn0 & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM0)
        CurrCmd.ExecuteNonQuery()
        xTn0 = xTn0 + 1

        'Sale Voucher
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30,TFLD30,Tn29) VALUES (?,?,'Sale Gold'," & nSaleTransGold & "," & nSaleValGold & "," & xTn0 & ",'SG'," & nSaleValGold & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM)
        CurrCmd.ExecuteNonQuery()
        xTn0 = xTn0 + 1
        ' Sale rows use the right-side fields: TFLD2 for the caption, Tn3 for weight, Tn6 for
        ' value. They also carry a code (SG or SS) in TFLD30 and repeat the value in Tn29.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30,TFLD30,Tn29) VALUES (?,?,'Sale Silver'," & nSaleTransSilver & "," & nSaleValSilver & "," & xTn0 & ",'SS'," & nSaleValSilver & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM0)
        CurrCmd.ExecuteNonQuery()
        xTn0 = xTn0 + 1
        ' A failing approval insert is ignored, and xTn0 is then not advanced, so the next row
        ' takes its number.
        Try
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,?,'Approval Gold'," & nSampleGoldQty & "," & nSampleGoldAmt & "," & xTn0 & ")", TCn)
            CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
            CurrCmd.Parameters.AddWithValue("?", xPARTNAM)
            CurrCmd.ExecuteNonQuery()
            xTn0 = xTn0 + 1
        Catch ex As Exception
        End Try
        Try
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,?,'Approval Silver'," & nSampleSilverQty & "," & nSampleSilverAmt & "," & xTn0 & ")", TCn)
            CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
            CurrCmd.Parameters.AddWithValue("?", xPARTNAM0)
            CurrCmd.ExecuteNonQuery()
            xTn0 = xTn0 + 1
        Catch ex As Exception
        End Try
        ' Purchase rows are split into authorised dealers (GST figures) and unauthorised dealers
        ' (non-GST figures), using Tn1 for weight and Tn5 for value on the left.
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,?,'Purchase Gold Authorised Dealers'," & nPurcTransGoldGST & "," & nPurcValGoldGST & "," & xTn0 & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM)
        CurrCmd.ExecuteNonQuery()

        xTn0 = xTn0 + 1

        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,?,'Purchase Gold UN Authorised Dealers'," & nPurcTransGoldNonGST & "," & nPurcValGoldNonGST & "," & xTn0 & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM)
        CurrCmd.ExecuteNonQuery()

        xTn0 = xTn0 + 1

        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,?,'Purchase Silver Authorised Dealers'," & nPurcTransSilverGST & "," & nPurcValSilverGST & "," & xTn0 & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM0)
        CurrCmd.ExecuteNonQuery()
        xTn0 = xTn0 + 1
        CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,Tn1,Tn5,TN30) VALUES (?,?,'Purchase Silver Un Authorised Dealers'," & nPurcTransSilverNonGST & "," & nPurcValSilverNonGST & "," & xTn0 & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.Parameters.AddWithValue("?", xPARTNAM0)
        CurrCmd.ExecuteNonQuery()
        xTn0 = xTn0 + 1


        ' Direct Expenses groups are turned into their own trading account rows, one per gold or
        ' silver group with a non-zero total.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_UName='Direct Expenses') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read()
                xTn1 = 0
                xTn2 = 0
                Dim Grptype As String = CurrDr("Grp_Type")
                Dim GrpName As String = CurrDr("Grp_Name")
                GrpName = UCase(GrpName)
                Dim GrpCode As String = CurrDr("Grp_Code")
                CreditBalS = 0
                Dim BeginWith As String = "N"
                If GrpName.Contains("GOLD") Then
                    xMetalLabel = xPARTNAM
                    BeginWith = "Y"
                End If
                If GrpName.Contains("SILVER") Then
                    xMetalLabel = xPARTNAM0
                    BeginWith = "Y"
                End If

                ' Groups without GOLD or SILVER in the name are skipped. xMetalLabel picks the gold or
                ' silver label, with silver winning when both words appear.
                If BeginWith = "Y" Then

                    CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", GrpCode)
                    dr1 = CurrCmd.ExecuteReader
                    While dr1.Read
                        If Grptype = "Income" Then
                            If dr1("Ld_Amtdr") > 0 Then
                                xTn1 = xTn1 - dr1("Ld_Amtdr")
                            Else
                                xTn1 = xTn1 + dr1("Ld_Amtcr")
                            End If
                        ElseIf Grptype = "Expenses" Then
                            If dr1("Ld_Amtdr") > 0 Then
                                xTn2 = xTn2 + dr1("Ld_Amtdr")
                            Else
                                xTn2 = xTn2 - dr1("Ld_Amtcr")
                            End If
                        End If
                    End While
                    dr1.Close()
                    If TCn.State = ConnectionState.Closed Then TCn.Open()
                    ' Expense groups go to the left fields (TFLD0 label, TFLD1 name, TN5 amount)
                    ' and income groups to the right fields (TFLD3, TFLD4, TN6).
                    If Grptype = "Expenses" And xTn2 <> 0 Then
                        CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TN5,TN30)Values(?,?,?," & xTn2 & "," & xTn0 & ")", TCn)
                        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                        CurrCmd.Parameters.AddWithValue("?", xMetalLabel)
                        CurrCmd.Parameters.AddWithValue("?", GrpName)
                    ElseIf Grptype = "Income" And xTn1 <> 0 Then
                        CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD3,TFLD4,TN6,TN30)Values(?,?,?," & xTn1 & "," & xTn0 & ")", TCn)
                        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                        CurrCmd.Parameters.AddWithValue("?", xMetalLabel)
                        CurrCmd.Parameters.AddWithValue("?", GrpName)
                    End If
                    CurrCmd.ExecuteNonQuery()
                    xTn0 = xTn0 + 1
                End If
            End While

        End If

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        Try
            ' Both closing stock rows use the same xTn0 and fill the right-side fields TFLD2, Tn3
            ' and Tn6. Each insert failure is ignored on its own.
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,?,'CLOSING STOCK GOLD','" & nCsGoldWt & "'," & nCSgold & "," & xTn0 & ")", TCn)
            CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
            CurrCmd.Parameters.AddWithValue("?", xPARTNAM)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD2,Tn3,Tn6,TN30) VALUES (?,?,'CLOSING STOCK SILVER','" & nCsSilverWt & "'," & nCSsilver & "," & xTn0 & ")", TCn)
            CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
            CurrCmd.Parameters.AddWithValue("?", xPARTNAM0)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        xTn0 = xTn0 + 1
    End Sub

    ''' <summary>
    ''' Values opening stock per metal from OPENING STOCK rows in Item_Trn, with no date filter.
    ''' Each row adds its net weight (received minus issued) and net weight times Tr_TrdCp. Totals
    ''' are reset first, so calling it again does not double them.
    ''' </summary>
    Private Sub CalOpenStk()
        Dim xPreWt, xRecWt, xIssWt, xCurWt, xCurRate, xPreR, xPreAmt As Double
        nOSgold = 0
        nOSsilver = 0
        nOsGoldWt = 0
        nOsSilverWt = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Item_Trn WHERE VType='OPENING STOCK' And Tr_Metal='GOLD' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xRecWt = Val(CurrDr("Tr_WRec").ToString)
            xIssWt = Val(CurrDr("Tr_WIss").ToString)
            ' Weight is rounded to 3 places at each step but value is not rounded. For example,
            ' received 50, issued 0, rate 5200 adds 50 to the weight and 260000 to the value.
            nOsGoldWt = System.Math.Round(nOsGoldWt + (xRecWt - xIssWt), 3)
            xCurRate = Val(CurrDr("Tr_TrdCp").ToString)
            nOSgold = nOSgold + ((xRecWt - xIssWt) * xCurRate)
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        strSQL = "SELECT * FROM Item_Trn WHERE VType='OPENING STOCK' And Tr_Metal='SILVER' Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xRecWt = Val(CurrDr("Tr_WRec").ToString)
            xIssWt = Val(CurrDr("Tr_WIss").ToString)
            nOsSilverWt = System.Math.Round(nOsSilverWt + (xRecWt - xIssWt), 3)
            xCurRate = Val(CurrDr("Tr_TrdCp").ToString)
            nOSsilver = nOSsilver + ((xRecWt - xIssWt) * xCurRate)
        End While

        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' nOS becomes the combined opening stock value, replacing whatever cmdOk_Click summed into
        ' it.
        nOS = System.Math.Round(nOSgold + nOSsilver, 4)

    End Sub

    ''' <summary>
    ''' Finds closing weights per metal as received minus issued over every Item_Trn row in the
    ''' chosen date range, whatever its voucher type. No value is computed here; CalTradingAc values
    ''' these weights at the average purchase rate.
    ''' </summary>
    Private Sub CalCloseStk()
        Dim xPreWt, xRecWt, xIssWt, xCurWt, xCurRate, xPreR, xPreAmt As Double
        nCSgold = 0
        nCSsilver = 0
        nCsGoldWt = 0
        nCsSilverWt = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Relies on FromDateString and ToDateString having been set in cmdOk_Click.
        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='GOLD' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xRecWt = Val(CurrDr("Tr_WRec").ToString)
            xIssWt = Val(CurrDr("Tr_WIss").ToString)
            nCsGoldWt = System.Math.Round(nCsGoldWt + (xRecWt - xIssWt), 3)
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='SILVER' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xRecWt = Val(CurrDr("Tr_WRec").ToString)
            xIssWt = Val(CurrDr("Tr_WIss").ToString)
            nCsSilverWt = System.Math.Round(nCsSilverWt + (xRecWt - xIssWt), 3)
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()
    End Sub

    ''' <summary>
    ''' Collects gold and silver sale values from ledger balances of group '003' parties, net
    ''' approval quantities, and sale weights from invoices. It then derives average sale rates. All
    ''' totals are reset at the start.
    ''' </summary>
    Private Sub CalSaleTrans()
        Dim xPreWt, xRecWt, xIssWt, xCurWt, xCurRate, xPreR, xPreAmt As Double
        Dim xPartyCode As String
        Dim xDebit As Double = 0
        Dim xCredit As Double = 0
        Dim xBalance As Double = 0
        nSaleTransGold = 0
        nSaleValGold = 0
        nSaleTransSilver = 0
        nSaleValSilver = 0
        nSampleGoldAmt = 0
        nSampleGoldQty = 0
        nSampleSilverAmt = 0
        nSampleSilverQty = 0
        Dim xCno As String = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        'Gold Sale Value & Silver Sale Value

        Dim xPName, xPCode, xPMetal, xPGrpCode As String
        CurrCmd = New OleDbCommand("Select * From Party_Detail Where Grp_Code='003' Order By Grp_Code,Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Dim SaleGold, SaleSilver As Double
        While CurrDr.Read()
            xPMetal = ""
            xPCode = CurrDr("Pr_Code").ToString
            xPName = CurrDr("Pr_Name").ToString
            ' A party's metal comes from its name in either Title or upper case. Silver is tested
            ' last, so a name containing both words counts as silver, and a name with neither adds
            ' nothing.
            If xPName.Contains("Gold") Then xPMetal = "GOLD"
            If xPName.Contains("GOLD") Then xPMetal = "GOLD"
            If xPName.Contains("Silver") Then xPMetal = "SILVER"
            If xPName.Contains("SILVER") Then xPMetal = "SILVER"
            xPGrpCode = CurrDr("Grp_Code").ToString
            xDebit = 0
            xCredit = 0
            xBalance = 0

            CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Pr_Code= ? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order by VchrDt", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", xPCode)
            dr1 = CurrCmd.ExecuteReader
            While dr1.Read
                ' Each ledger row adds its debit if positive, otherwise its credit if positive, so
                ' a row with both counts only the debit.
                If Val(dr1("Ld_AmtDr").ToString) > 0 Then
                    xDebit = xDebit + Val(dr1("Ld_AmtDr").ToString)
                ElseIf Val(dr1("Ld_AmtCr").ToString) > 0 Then
                    xCredit = xCredit + Val(dr1("Ld_AmtCr").ToString)
                End If
            End While
            dr1.Close()
            xBalance = xDebit - xCredit
            ' Added across parties: every gold or silver party in the group contributes to the
            ' value. Sales sit as credits, so the value is credit minus debit.
            If xPMetal = "GOLD" Then SaleGold = System.Math.Round(SaleGold + xCredit - xDebit, 2)
            If xPMetal = "SILVER" Then SaleSilver = System.Math.Round(SaleSilver + xCredit - xDebit, 2)
        End While

        CurrDr.Close()

        ' Sample Issue GOLD
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Approval quantity is issued weight minus received weight over the range. For example,
        ' issues of 12.5 and receipts of 4 leave 8.5. Gold reads Print_file while silver reads
        ' Item_Trn.
        strSQL = "SELECT * FROM Print_file WHERE Tr_Metal='GOLD' And (VType='SAMPLE ISSUE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xIssWt = Val(CurrDr("Tr_WIss").ToString)
            xCurRate = Val(CurrDr("Tr_TrdCp").ToString)
            xRecWt = Val(CurrDr("Tr_RatePer").ToString)
            nSampleGoldQty = System.Math.Round(nSampleGoldQty + xIssWt, 3)
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Sample Receive GOLD
        strSQL = "SELECT * FROM Print_file WHERE Tr_Metal='GOLD' And (VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xRecWt = Val(CurrDr("Tr_WRec").ToString)
            xCurRate = Val(CurrDr("Tr_TrdCp").ToString)
            xIssWt = Val(CurrDr("Tr_RatePer").ToString)
            nSampleGoldQty = System.Math.Round(nSampleGoldQty - xRecWt, 3)
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Sample Issue SILVER
        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='SILVER' And (VType='SAMPLE ISSUE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xIssWt = Val(CurrDr("Tr_WIss").ToString)
            xCurRate = Val(CurrDr("Tr_TrdCp").ToString)
            xRecWt = Val(CurrDr("Tr_RatePer").ToString)
            nSampleSilverQty = System.Math.Round(nSampleSilverQty + xIssWt, 3)
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Sample Receive SILVER
        strSQL = "SELECT * FROM Item_Trn WHERE Tr_Metal='SILVER' And (VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xRecWt = Val(CurrDr("Tr_WRec").ToString)
            xCurRate = Val(CurrDr("Tr_TrdCp").ToString)
            xIssWt = Val(CurrDr("Tr_RatePer").ToString)
            nSampleSilverQty = System.Math.Round(nSampleSilverQty - xRecWt, 3)
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Gold Sale Trans
        strSQL = "SELECT Distinct Cno FROM Item_Trn WHERE Tr_Metal='GOLD' And (VType='SALE INVOICE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Cno"
        ' Each distinct gold sale invoice number is looked up in Print_file, and every row there
        ' with that Cno adds its issued weight, whatever its metal. The inner reader runs on
        ' CurrConn while CurrDr is still open.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xCno = CurrDr("Cno").ToString
            Dim cmd As OleDb.OleDbCommand
            Dim dr As OleDb.OleDbDataReader
            cmd = New OleDb.OleDbCommand("SELECT * FROM Print_file WHERE Cno=? ", CurrConn)
            cmd.Parameters.AddWithValue("?", xCno)
            dr = cmd.ExecuteReader
            While dr.Read
                xIssWt = Val(dr("Tr_WIss").ToString)
                xCurRate = Val(dr("Tr_TrdCp").ToString)
                xCurWt = Val(dr("Tr_RatePer").ToString)
                nSaleTransGold = System.Math.Round(nSaleTransGold + xIssWt, 3)
            End While
            dr.Close()
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()
        nSaleValGold = SaleGold
        ' Average sale rate is sale value over sold weight, rounded to 2 places. For example,
        ' 75000 over 15 gives 5000. A sold weight of 0 gives NaN or infinity rather than an error.
        xGoldAvSaleRt = System.Math.Round(nSaleValGold / nSaleTransGold, 2)

        ' Silver Sale Trans
        strSQL = "SELECT Distinct Cno FROM Item_Trn WHERE Tr_Metal='SILVER' And (VType='SALE INVOICE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Cno"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xCno = CurrDr("Cno").ToString
            Dim cmd As OleDb.OleDbCommand
            Dim dr As OleDb.OleDbDataReader
            cmd = New OleDb.OleDbCommand("SELECT * FROM Print_file WHERE Cno=? ", CurrConn)
            cmd.Parameters.AddWithValue("?", xCno)
            dr = cmd.ExecuteReader
            While dr.Read
                xIssWt = Val(dr("Tr_WIss").ToString)
                xCurRate = Val(dr("Tr_TrdCp").ToString)
                xCurWt = Val(dr("Tr_RatePer").ToString)
                nSaleTransSilver = System.Math.Round(nSaleTransSilver + xIssWt, 3)
            End While
            dr.Close()
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()

        nSaleValSilver = SaleSilver
        xSilverAvSaleRt = System.Math.Round(nSaleValSilver / nSaleTransSilver, 2)
    End Sub

    ''' <summary>
    ''' Splits purchases by metal and by whether the supplier has a 15-character GST number. Values
    ''' come from ledger balances of group '004' parties and weights from PURCHASE INVOICE rows in
    ''' Print_File. All eight totals are reset first.
    ''' </summary>
    Private Sub CalPurchaseTrans()

        Dim xVType, xPartyCode, xPName, xPCode, xPMetal, xPGrpCode, xPAcc, xLedCode, xGstNo As String
        Dim xRecWt, xIssWt, xAmt, xRate As Double
        Dim xDebit, xCredit, xBalance, xAmtDr, xAmtCr As Double
        Dim xid As Integer = 1
        xDebit = 0
        xCredit = 0
        xBalance = 0
        nPurcTransGoldGST = 0
        nPurcValGoldGST = 0
        nPurcTransSilverGST = 0
        nPurcValSilverGST = 0
        nPurcTransGoldNonGST = 0
        nPurcValGoldNonGST = 0
        nPurcTransSilverNonGST = 0
        nPurcValSilverNonGST = 0

        'Purchase Value start here

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Metal is taken from the party name by the same case-sensitive rules as in CalSaleTrans.
        CurrCmd = New OleDbCommand("Select * From Party_Detail Where Grp_Code='004' Order By Grp_Code,Pr_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            xPMetal = ""
            xPCode = CurrDr("Pr_Code").ToString
            xPName = CurrDr("Pr_Name").ToString
            If xPName.Contains("Gold") Then xPMetal = "GOLD"
            If xPName.Contains("GOLD") Then xPMetal = "GOLD"
            If xPName.Contains("Silver") Then xPMetal = "SILVER"
            If xPName.Contains("SILVER") Then xPMetal = "SILVER"
            xPGrpCode = CurrDr("Grp_Code").ToString
            xDebit = 0
            xCredit = 0
            xBalance = 0
            CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Pr_Code= ? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order by VchrDt", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", xPCode)
            dr1 = CurrCmd.ExecuteReader
            While dr1.Read
                xPAcc = dr1("ld_from")
                xGstNo = dr1("Pr_GSTNo").ToString
                xAmtDr = Val(dr1("Ld_AmtDr").ToString)
                xAmtCr = Val(dr1("Ld_AmtCr").ToString)

                If xPMetal = "GOLD" Then
                    ' A GST number shorter than 15 characters, including an empty one, puts the
                    ' row in the non-GST bucket. Otherwise it goes to the GST bucket. Each row
                    ' adds debit minus credit, so purchases on the debit side raise the value.
                    If Len(xGstNo) < 15 Then
                        nPurcValGoldNonGST = System.Math.Round(nPurcValGoldNonGST + (xAmtDr - xAmtCr), 2)
                    Else
                        nPurcValGoldGST = System.Math.Round(nPurcValGoldGST + (xAmtDr - xAmtCr), 2)
                    End If
                End If
                If xPMetal = "SILVER" Then
                    If Len(xGstNo) < 15 Then
                        nPurcValSilverNonGST = System.Math.Round(nPurcValSilverNonGST + xAmtDr - xAmtCr, 2)
                    Else
                        nPurcValSilverGST = System.Math.Round(nPurcValSilverGST + xAmtDr - xAmtCr, 2)
                    End If
                End If
            End While
            dr1.Close()
        End While
        CurrDr.Close()

        ' Gold Purchase Trans With GST
        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='GOLD' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)=15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        ' The weight queries apply the same split in SQL, LEN(PR_GSTNO)=15 against
        ' LEN(PR_GSTNO)<15, summing received weight rounded to 3 places.
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                xRecWt = Val(CurrDr("Tr_WRec").ToString)
                xRate = Val(CurrDr("Tr_TrdCp").ToString)
                nPurcTransGoldGST = System.Math.Round(nPurcTransGoldGST + xRecWt, 3)
            End While
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Silver Purchase Trans With GST
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='SILVER' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)=15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                xRecWt = Val(CurrDr("Tr_WRec").ToString)
                xRate = Val(CurrDr("Tr_TrdCp").ToString)
                nPurcTransSilverGST = System.Math.Round(nPurcTransSilverGST + xRecWt, 3)
            End While
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Gold Purchase Trans WitHOUT GST
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='GOLD' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)<15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                xRecWt = Val(CurrDr("Tr_WRec").ToString)
                xRate = Val(CurrDr("Tr_TrdCp").ToString)
                nPurcTransGoldNonGST = System.Math.Round(nPurcTransGoldNonGST + xRecWt, 3)
            End While
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Silver Purchase Trans WitHOUT GST
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Print_File WHERE Tr_Metal='SILVER' And VType='PURCHASE INVOICE' And LEN(PR_GSTNO)<15 And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Itm_Code"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                xRecWt = Val(CurrDr("Tr_WRec").ToString)
                xRate = Val(CurrDr("Tr_TrdCp").ToString)
                nPurcTransSilverNonGST = System.Math.Round(nPurcTransSilverNonGST + xRecWt, 3)
            End While
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

    End Sub

    ''' <summary>
    ''' Writes indirect expense and income groups, their totals and the net result into Tempfile. It
    ''' uses the same group filter as cmdOk_Click but only counts ledger rows inside the date range.
    ''' It starts from the gross figures in xGp and xGl and adjusts them group by group.
    ''' </summary>
    Private Sub CalculateExps()
        Dim xTn0 As Integer = 1
        Dim xGrpType As String
        Dim xExpense As Double
        Dim xIncome As Double
        Dim xGrpName As String
        Dim xGrpCode As String
        Dim xNewGrpCode As String
        Dim xCheckExps As String
        Dim xExps As Double = 0
        Dim xInc As Double = 0

        'Expenses & Income
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where ((Grp_Type='Expenses' And Grp_UName<>'Direct Expenses') Or Grp_type='Income') Order By Grp_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read()
                xIncome = 0
                xExpense = 0
                xGrpType = CurrDr("Grp_Type")
                Dim xGrpName1 As String = CurrDr("Grp_Name")
                xGrpName1 = UCase(xGrpName1)
                xGrpCode = CurrDr("Grp_Code")
                Dim xCheckBal As Double = 0
                xCheckExps = "Expenses"

                'ADD LEDGER 
                CurrCmd = New OleDbCommand("Select * From Party_Ledger Where Grp_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order By Vchrdt", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", xGrpCode)
                dr1 = CurrCmd.ExecuteReader
                While dr1.Read
                    ' Same sign rules as the trading account: an income debit reduces income and
                    ' an expense credit reduces expense.
                    If xGrpType = "Income" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            xIncome = xIncome - dr1("Ld_Amtdr")
                        Else
                            xIncome = xIncome + dr1("Ld_Amtcr")
                        End If
                    ElseIf xGrpType = "Expenses" Then
                        If dr1("Ld_Amtdr") > 0 Then
                            xExpense = xExpense + dr1("Ld_Amtdr")
                        Else
                            xExpense = xExpense - dr1("Ld_Amtcr")
                        End If
                    End If
                End While
                dr1.Close()

                'END LEDGER

                If TCn.State = ConnectionState.Closed Then TCn.Open()
                ' Expense groups fill the left fields (TFLD1, TN1) and income groups the right
                ' fields (TFLD2, TN2). Both are labelled Expenses in TFLD0.
                If xGrpType = "Expenses" And xExpense <> 0 Then
                    CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TN1,TN30)Values(?,?,?," & xExpense & "," & xTn0 & ")", TCn)
                    CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                    CurrCmd.Parameters.AddWithValue("?", xCheckExps)
                    CurrCmd.Parameters.AddWithValue("?", xGrpName1)
                    ' Each expense lowers xGp and raises xGl, and income does the reverse. For
                    ' example, a gross loss of 2000 (xGp -2000, xGl 2000) followed by expenses of
                    ' 3000 ends at xGp -5000 and xGl 5000.
                    xGp = xGp - xExpense
                    xGl = xGl + xExpense
                    xExps = xExps + xExpense
                ElseIf xGrpType = "Income" And xIncome <> 0 Then
                    CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD2,TN2,TN30)Values(?,?,?," & xIncome & "," & xTn0 & ")", TCn)
                    CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
                    CurrCmd.Parameters.AddWithValue("?", xCheckExps)
                    CurrCmd.Parameters.AddWithValue("?", xGrpName1)
                    xGp = xGp + xIncome
                    xGl = xGl - xIncome
                    xInc = xInc + xIncome
                End If
                CurrCmd.ExecuteNonQuery()
                xTn0 = xTn0 + 1
            End While
            CurrDr.Close()
        End If

        ' The totals row and the net rows use TFLD0 'zz'. Their TN30 numbers continue after the
        ' group rows, so they come last.
        CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2,TN1,TN2,TN30)Values(?,'zz','Total of Expenses','Total of Income'," & xExps & "," & xInc & "," & xTn0 & ")", TCn)
        CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
        CurrCmd.ExecuteNonQuery()
        xTn0 = xTn0 + 1

        ' A net profit row is written when xGp ends above zero, and a net loss row when xGl ends
        ' above zero.
        If xGp > 0 Then
            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TN1,TN30)Values(?,'zz','NET PROFIT'," & xGp & "," & xTn0 & ")", TCn)
            CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
            xTn0 = xTn0 + 1
        End If

        If xGl > 0 Then
            CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD2,TN2,TN30)Values(?,'zz','NET LOSS'," & xGl & "," & xTn0 & ")", TCn)
            CurrCmd.Parameters.AddWithValue("?", If(CompName, ""))
            CurrCmd.ExecuteNonQuery()
            xTn0 = xTn0 + 1
        End If
    End Sub

    Private Sub dgvGrid_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGrid.CellEnter
        ' Records the row the user enters in the shared xRow field. cmdOk_Click reuses the same
        ' field as scratch while building the grid.
        xRow = dgvGrid.CurrentRow.Index
    End Sub

End Class
